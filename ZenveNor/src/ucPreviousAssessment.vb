''' <summary>
''' This usercontrol is here to remind an estimator that there is possibly a previous
''' assessment on this structure. Broke down the data to display, the computed value, 
''' the computed cost, the tax assessment, the appraisal value where applicable. 
''' Also displays all fields related to the previous assessment.
''' </summary>
''' <remarks>This usercontrol does not affect the Substantial Damage Estimator in any way shape 
''' or form. It is just a display control.
''' </remarks>
Public Class ucPreviousAssessment

#Region "Class Level Variables"

    ''' <summary>
    ''' Every public field is a plain string that the hosting code must set before the control
    ''' loads, because the Load handler copies them into the text boxes only once; later changes to
    ''' a field are not shown.
    ''' </summary>
    Public PercentDamaged As String

    Public ComputedValue As String
    Public TaxValue As String
    Public AppValue As String

    ''' <summary>
    ''' Each of the three cost fields goes through the same "{0:C}" format call in Load as the three
    ''' value fields above.
    ''' </summary>
    Public ComputedCost As String
    Public ContractorCost As String
    Public CommunityCost As String 
    
    ''' <summary>
    ''' Shown unformatted in tbValueUsed and tbCostUsed.
    ''' </summary>
    Public ValueDetermination As String
    Public CostDetermination As String

    ''' <summary>
    ''' These four fields and the three inspector fields below are copied to their text boxes
    ''' verbatim, with no parsing or formatting.
    ''' </summary>
    Public DateOfDamage As String
    Public CauseOfDamage As String
    Public Duration As String
    Public Elevation As String

    Public InspectorName As String
    Public InspectorPhone As String
    Public InspectionDate As String

    Public AssessmentID As String
    Public TheType As String

    ''' <summary>
    ''' Holds only the dialog from the most recent ChangeFocus call; each call replaces it with a
    ''' new frmMessage.
    ''' </summary>
    Private theMessage As frmMessage
#End Region

    ''' <summary>
    ''' Runs once when the control first loads, so the fields must already hold their values by
    ''' then; a field left as Nothing shows as an empty box.
    ''' </summary>
    Private Sub ucPreviousAssessment_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.tbPercentDamaged.Text = Me.PercentDamaged

        Me.tbPercentDamaged.TextAlign = HorizontalAlignment.Center

        ' String.Format turns a Nothing argument into an empty string, so an unset value yields an
        ' empty box rather than an error.
        Me.tbComputedValue.Text = String.Format("{0:C}", Me.ComputedValue)
        Me.tbTaxValue.Text = String.Format("{0:C}", Me.TaxValue)
        Me.tbAppraisalValue.Text = String.Format("{0:C}", Me.AppValue)

        Me.tbComputedCost.Text = String.Format("{0:C}", Me.ComputedCost)
        Me.tbContractorCost.Text = String.Format("{0:C}", Me.ContractorCost)
        Me.tbCommunityCost.Text = String.Format("{0:C}", Me.CommunityCost)

        Me.tbValueUsed.Text = Me.ValueDetermination
        Me.tbCostUsed.Text = Me.CostDetermination

        Me.tbDateOfDamage.Text = Me.DateOfDamage
        Me.tbDamage.Text = Me.CauseOfDamage
        Me.tbDurationOfFlood.Text = Me.Duration
        Me.tbDepthOfFloodAboveFloor.Text = Me.Elevation

        Me.tbInspectorName.Text = Me.InspectorName
        Me.tbInspectorPhoneNumber.Text = Me.InspectorPhone
        Me.tbDateOfInspection.Text = Me.InspectionDate

        Me.tbValueUsed.Text = Me.ValueDetermination
        Me.tbCostUsed.Text = Me.CostDetermination

    End Sub

#Region "Suppress Text"

    ''' <summary>
    ''' Each box has both a Click and an Enter handler so that reaching it by mouse or by keyboard
    ''' focus, such as tabbing, leads to the same ChangeFocus response.
    ''' </summary>
    Private Sub tbAppraisalValue_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAppraisalValue.Click
        Me.ChangeFocus()
    End Sub

    Private Sub tbAppraisalValue_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAppraisalValue.Enter
        Me.ChangeFocus()
    End Sub

    ''' <summary>
    ''' The handlers in this region are identical and differ only in the text box they watch; a new
    ''' display box needs its own Click and Enter pair to behave the same way.
    ''' </summary>
    Private Sub tbCommunityCost_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCommunityCost.Click
        Me.ChangeFocus()
    End Sub

    Private Sub tbCommunityCost_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCommunityCost.Enter
        Me.ChangeFocus()
    End Sub

    Private Sub tbComputedCost_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbComputedCost.Click
        Me.ChangeFocus()
    End Sub

    Private Sub tbComputedCost_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbComputedCost.Enter
        Me.ChangeFocus()
    End Sub

    Private Sub tbComputedValue_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbComputedValue.Click
        Me.ChangeFocus()
    End Sub

    Private Sub tbComputedValue_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbComputedValue.Enter
        Me.ChangeFocus()
    End Sub

    Private Sub tbContractorCost_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbContractorCost.Click
        Me.ChangeFocus()
    End Sub

    Private Sub tbContractorCost_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbContractorCost.Enter
        Me.ChangeFocus()
    End Sub

    Private Sub tbCostUsed_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCostUsed.Click
        Me.ChangeFocus()
    End Sub

    Private Sub tbCostUsed_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCostUsed.Enter
        Me.ChangeFocus()
    End Sub

    Private Sub tbDamage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDamage.Click
        Me.ChangeFocus()
    End Sub

    Private Sub tbDamage_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDamage.Enter
        Me.ChangeFocus()
    End Sub

    Private Sub tbDateOfDamage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDateOfDamage.Click
        Me.ChangeFocus()
    End Sub

    Private Sub tbDateOfDamage_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDateOfDamage.Enter
        Me.ChangeFocus()
    End Sub

    Private Sub tbDateOfInspection_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDateOfInspection.Click
        Me.ChangeFocus()
    End Sub

    Private Sub tbDateOfInspection_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDateOfInspection.Enter
        Me.ChangeFocus()
    End Sub

    ''' <summary>
    ''' The flood depth box is filled from the Elevation field.
    ''' </summary>
    Private Sub tbDepthOfFloodAboveFloor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDepthOfFloodAboveFloor.Click
        Me.ChangeFocus()
    End Sub

    Private Sub tbDepthOfFloodAboveFloor_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDepthOfFloodAboveFloor.Enter
        Me.ChangeFocus()
    End Sub

    Private Sub tbDurationOfFlood_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDurationOfFlood.Click
        Me.ChangeFocus()
    End Sub

    Private Sub tbDurationOfFlood_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDurationOfFlood.Enter
        Me.ChangeFocus()
    End Sub

    Private Sub tbInspectorName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbInspectorName.Click
        Me.ChangeFocus()
    End Sub

    Private Sub tbInspectorName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbInspectorName.Enter
        Me.ChangeFocus()
    End Sub

    Private Sub tbInspectorPhoneNumber_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbInspectorPhoneNumber.Click
        Me.ChangeFocus()
    End Sub

    Private Sub tbInspectorPhoneNumber_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbInspectorPhoneNumber.Enter
        Me.ChangeFocus()
    End Sub

    Private Sub tbPercentDamaged_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPercentDamaged.Click
        Me.ChangeFocus()
    End Sub

    Private Sub tbPercentDamaged_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPercentDamaged.Enter
        Me.ChangeFocus()
    End Sub

    Private Sub tbTaxValue_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbTaxValue.Click
        Me.ChangeFocus()
    End Sub

    Private Sub tbTaxValue_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbTaxValue.Enter
        Me.ChangeFocus()
    End Sub

    ''' <summary>
    ''' Last pair of handlers, for the box that shows ValueDetermination.
    ''' </summary>
    Private Sub tbValueUsed_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbValueUsed.Click
        Me.ChangeFocus()
    End Sub

    Private Sub tbValueUsed_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbValueUsed.Enter
        Me.ChangeFocus()
    End Sub


#End Region

#Region "Change Focus"
    ''' <summary>
    ''' So fields do not get altered send focus to another textbox and let the user know that changes should be made at
    ''' the point of the answers.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ChangeFocus()

        ' Focus moves to tbHidden before the dialog opens, so the box the user clicked or tabbed
        ' into no longer holds focus and cannot receive typing.
        Me.tbHidden.Focus()
        Me.theMessage = New frmMessage
        Me.theMessage.theMessage = "To make changes to this assessment please open the assessment."
        Me.theMessage.BannerText = "Previous Assessment"


        Dim tlP As System.Drawing.Point
        Dim tlPX As Integer
        Dim tlPY As Integer

        ' The point (0, 0) in the parent form's client coordinates is converted to screen
        ' coordinates, giving the screen position of the client area's top-left corner.
        Dim tBarPoint As New Point(0, 0)
        ' ParentForm must not be Nothing here, so this only works while the control sits on a
        ' form.
        tlP = Me.ParentForm.PointToScreen(tBarPoint)

        ' The "/" operator yields a Double, and CInt then rounds half to even. For example, with
        ' the client corner at (100, 200), a width of 801 and a height of 600, X is 100 + 400.5 −
        ' 150 = 350.5, which rounds to 350, and Y is 200 + 300 − 150 = 350.
        tlPX = CInt(tlP.X + (Me.ParentForm.Width / 2) - 150)
        ' The centre uses the form's outer Height but adds it to the client-area origin, and
        ' subtracts 150 on this axis just as on X.
        tlPY = CInt(tlP.Y + (Me.ParentForm.Height / 2) - 150)

        Dim tlPoint As New Point(tlPX, tlPY)
        ' Manual start position is required; otherwise the Location set next would be ignored when
        ' the form is shown.
        Me.theMessage.StartPosition = FormStartPosition.Manual
        Me.theMessage.Location = tlPoint

        ' ShowDialog is modal, so this call and the handler that invoked it block until the user
        ' closes the message.
        Me.theMessage.ShowDialog()

    End Sub

#End Region

End Class
