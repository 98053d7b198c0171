' Writes the form's custom fields, refinements and damage percentages back to storage, and
' supports the rest of the residential assessment screen. That includes carry-over of address and
' inspector values between forms, help icons, the three custom-field slots, tabs for earlier
' assessments, report windows and the no-physical-damage switch. Each Update method first deletes
' the stored rows and then writes one row per entry read from the screen, so a call replaces rows
' rather than merging them. The custom-field slots edit the in-memory WorkCustomFields list, which
' UpdateCustomFields later persists. SetCarryOver and btnGetCarryOver_Click share values through
' frmMDIParent.CarryOverHash, one writing and the other reading the same keys.
Imports System.Math
Imports System.Data.SqlClient
Imports System.Resources
Imports Microsoft.ApplicationBlocks.ExceptionManagement
Imports Infragistics.Excel
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinExplorerBar
Imports BELMETEC
Imports BELMETEC.CALMEVIO
Imports BELMETEC.CALMEVIO.BELMETEC
Imports gCALMEVIO = BELMETEC.CALMEVIO.BELMETEC
Imports Microsoft.Reporting.WinForms

Partial Public Class frmNewResidential
    Inherits System.Windows.Forms.Form

#Region "Essentially Property Set and Get"

    ''' <summary>
    ''' Replaces every stored custom field for the current property and assessment with the entries
    ''' in WorkCustomFields. Rows attached to the historic assessment and historic property are
    ''' deleted too, when those objects exist, but nothing is written back to them. With an empty
    ''' WorkCustomFields the call only deletes.
    ''' </summary>
    Private Sub UpdateCustomFields()


        Dim aCustPair As CustomField


        If HistoricAssessment IsNot Nothing Then
            gCALMEVIO.CustomField.DeleteCustomFieldForAssessment(HistoricAssessment.AssessmentID)
        End If

        gCALMEVIO.CustomField.DeleteCustomFieldForAssessment(ThisAssessment.AssessmentID)

        If HistoricProperty IsNot Nothing Then
            gCALMEVIO.CustomField.DeleteCustomFieldForProperty(HistoricProperty.ThePropertyID)
        End If

        gCALMEVIO.CustomField.DeleteCustomFieldForProperty(ThisProperty.ThePropertyID)

        ' Each pair is written twice, once against the property and once against the assessment,
        ' so both end up with the same set.
        For Each aCustPair In WorkCustomFields

            gCALMEVIO.CustomField.AddCustomFieldForProperty(aCustPair, ThisProperty.ThePropertyID)
            gCALMEVIO.CustomField.AddCustomFieldForAssessment(aCustPair, ThisAssessment.AssessmentID)

        Next



    End Sub

    ''' <summary>
    ''' Rewrites the refinement rows for AssessmentID from the refinement rows on screen. Six rows
    ''' are read by default, and a seventh only while lbRefinement7Name is visible.
    ''' </summary>
    Private Sub UpdateRefinements()

        'Update the Refinement Table
        gCALMEVIO.Refinement.deleteAssessment_Refinement(AssessmentID)

        Dim UnitCost As Double
        Dim Qty As Double
        Dim RefControlName As String = "lbRefinement"
        Dim QtyControlName As String = "tbRefinement"
        Dim UnitCostControlName As String = "tbRefinement"
        Dim refCount As Integer

        refCount = 6
        If lbRefinement7Name.Visible = True Then refCount = 7

        ' Control names are built by appending the row number. For i = 3 the lookups are
        ' lbRefinement3Name, tbRefinement3Qty and tbRefinement3UnitCost. Controls.Find with True
        ' also searches nested containers, and element 0 of each result is read directly, so every
        ' named control must exist for each row counted.
        For i = 1 To refCount

            RefControlName &= i
            RefControlName &= "Name"
            QtyControlName &= i
            QtyControlName &= "Qty"
            UnitCostControlName &= i
            UnitCostControlName &= "UnitCost"

            Dim theLbControl() As Control = Me.Controls.Find(RefControlName, True)
            Dim RefText As String = theLbControl(0).Text

            Dim theQtyTxtBox() As Control = Me.Controls.Find(QtyControlName, True)
            Dim QtyText As String = theQtyTxtBox(0).Text

            Dim theUnitCostTxtBox() As Control = Me.Controls.Find(UnitCostControlName, True)
            Dim UnitCostText As String = theUnitCostTxtBox(0).Text

            RefText = RefText.Trim

            ' Rows whose trimmed name is empty or a single character are skipped, and no row is
            ' stored for them.
            If RefText.Length > 1 Then

                Dim RefID As Integer = gCALMEVIO.Refinement.getRefinementID(RefText)

                ' Text that IsNumeric rejects, including an empty box, is stored as 0 instead of
                ' stopping the update. For example, Qty "abc" with unit cost "12.5" stores 0 and
                ' 12.5.
                If IsNumeric(QtyText) Then Qty = CType(QtyText, Double) Else Qty = 0

                If IsNumeric(UnitCostText) Then UnitCost = CType(UnitCostText, Double) Else UnitCost = 0

                gCALMEVIO.Refinement.udpAssessment_Refinement(AssessmentID, RefID, Qty, UnitCost)

            End If

            ' The names must be reset here because &= appends. Without the reset, the second pass
            ' would look for lbRefinement1Name2Name.
            RefControlName = "lbRefinement"
            QtyControlName = "tbRefinement"
            UnitCostControlName = "tbRefinement"

            RefText = ""
            QtyText = ""
            UnitCostText = ""


        Next

    End Sub

    ''' <summary>
    ''' Damage rows for this assessment are deleted first, then written back one per item. Each row
    ''' is read from "lbItemNName" and "tbPercentDamagedN", for N from 1 to the item count. Nothing
    ''' is written back when there are no items.
    ''' </summary>
    Private Sub UpdateDamageItem()

        gCALMEVIO.DamageItem.deleteAssessment_Damage(AssessmentID)

        If TheDamageItems.Count > 0 Then

            Dim damNameControl As String = "lbItem"
            Dim damPercentControl As String = "tbPercentDamaged"
            Dim damID As Integer
            Dim percent As Double

            ' TheDamageItems only sets how many rows are read; the names saved come from the
            ' lbItemNName labels, not from the collection. The percentage boxes on this form run
            ' from tbPercentDamaged1 to tbPercentDamaged12, and element 0 of each Find result is
            ' read directly, so every counted row needs both controls.
            For i = 1 To TheDamageItems.Count
                damNameControl &= i
                damNameControl &= "Name"
                damPercentControl &= i

                Dim theDamPercent() As Control = Me.Controls.Find(damPercentControl, True)

                Dim theDamItems() As Control = Me.Controls.Find(damNameControl, True)
                Dim theDamText As String = theDamItems(0).Text
                ' CDbl throws on an empty or non-numeric box, and the Catch stores 0 for that item
                ' instead. For example, "" and "n/a" both give 0.
                Try
                    percent = CDbl(theDamPercent(0).Text)
                Catch ex As Exception
                    percent = 0
                End Try

                ' The displayed item name is looked up to get its DamageID, and the stored row is
                ' keyed by that ID, not by the name.
                damID = gCALMEVIO.DamageItem.getDamageID_DamageName(theDamText).DamageID
                gCALMEVIO.DamageItem.updAssessment_Damage(AssessmentID, damID, percent)
                ' Resetting the base names keeps &= from stacking suffixes on the next pass, the
                ' same way as in UpdateRefinements.
                damNameControl = "lbItem"
                damPercentControl = "tbPercentDamaged"
                percent = 0

            Next

        End If

    End Sub

#End Region

    'here's some helper functions
    Private Sub SetCarryOver()

        'build carry over hash table
        frmMDIParent.CarryOverHash("Subdivision") = tbSubdivision.Text
        ' Stores values in the parent form's shared CarryOverHash so btnGetCarryOver_Click on
        ' another assessment form can fill them back in. The CommunityID key is taken from
        ' tbCommunityNFIPID, and the reader copies it into both tbCommunityNameID and
        ' tbCommunityNFIPID.
        frmMDIParent.CarryOverHash("CommunityID") = tbCommunityNFIPID.Text
        frmMDIParent.CarryOverHash("CommunityName") = tbCommunityName.Text
        frmMDIParent.CarryOverHash("StreetName") = tbAddressLine2.Text
        ' Combo boxes are stored by SelectedValue, their ID, not by index, and the reader restores
        ' them through SelectedValue under the same keys.
        frmMDIParent.CarryOverHash("StreetSuffixID") = cbStreetSuffix.SelectedValue
        frmMDIParent.CarryOverHash("City") = tbCity.Text
        frmMDIParent.CarryOverHash("StateID") = cbState.SelectedValue
        frmMDIParent.CarryOverHash("Zip") = tbZip.Text
        frmMDIParent.CarryOverHash("CountyID") = cbCounty.SelectedValue
        frmMDIParent.CarryOverHash("InspectorName") = tbInspectorName.Text
        frmMDIParent.CarryOverHash("InspectorPhone") = tbInspectorPhoneNumber.Text
        ' The date is stored as the picker's Value; if reading it back fails, the reader puts
        ' today's date in instead.
        frmMDIParent.CarryOverHash("DateOfInspection") = cbDateOfInspection.Value


    End Sub

    ''' <summary>
    ''' On disposal the form's name is cleared, the help popup is closed if still shown, and the
    ''' parent's status bar is reloaded. Any exception from checking or closing the popup is
    ''' swallowed, so the status bar reload still runs.
    ''' </summary>
    Private Sub frmNewResidential_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Me.Name = Nothing
        Try
            If popup.Visible Then
                popup.Close()
            End If
        Catch ex As Exception

        End Try
        frmMDIParent.loadStatusBar()
    End Sub

#Region "Help Pics-Pressed"

    ''' <summary>
    ''' Each help icon calls openPDF with the document key "UM" and a page number, and several icons
    ''' share the same page.
    ''' </summary>
    Private Sub pbHelpFoundation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbHelpFoundation.Click
        openPDF("UM", 44)
    End Sub

    Private Sub pbHelpSuperstructure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbHelpSuperstructure.Click
        openPDF("UM", 44)
    End Sub

    Private Sub pbHelpRoof_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbHelpRoof.Click
        openPDF("UM", 44)
    End Sub

    Private Sub pbHelpExteriorFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbHelpExteriorFinish.Click
        openPDF("UM", 44)
    End Sub

    Private Sub pbHelpHVAC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbHelpHVAC.Click
        openPDF("UM", 45)
    End Sub

    Private Sub pbHelpStories_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbHelpStories.Click
        openPDF("UM", 35)
    End Sub

    Private Sub pbHelpQuality_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbHelpQuality.Click
        openPDF("UM", 36)
    End Sub

    Private Sub pbCostPerSFHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbCostPerSFHelp.Click
        openPDF("UM", 41)
    End Sub

    Private Sub pbGeoAdjHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbGeoAdjHelp.Click
        openPDF("UM", 41)
    End Sub

    Private Sub pbAdjustmentHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbAdjustmentHelp.Click
        openPDF("UM", 41)
    End Sub

    Private Sub pbAdditionalHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbAdditionalHelp.Click
        openPDF("UM", 42)
    End Sub

    Private Sub pbHelpCACV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbHelpCACV.Click
        openPDF("UM", 38)
    End Sub

    Private Sub pbPercentageHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbPercentageHelp.Click
        openPDF("UM", 43)
    End Sub

    Private Sub pbElement1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbElement1.Click
        openPDF("UM", 43)
    End Sub

    Private Sub pbHelpTax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbHelpTax.Click
        openPDF("UM", 47)
    End Sub

    Private Sub pbHelpDepreciation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbHelpDepreciation.Click
        openPDF("UM", 42)
    End Sub

    ''' <summary>
    ''' Opens nothing itself. The page is converted to text with CStr and passed on through the
    ''' ShowHelp event, so whatever handles that event decides how the document is shown. With no
    ''' subscriber, the click does nothing.
    ''' </summary>
    Private Sub openPDF(ByVal theDoc As String, ByVal thePage As Integer)

        RaiseEvent ShowHelp(theDoc, CStr(thePage))

    End Sub

#End Region

#Region "Custom Fields"

    ''' <summary>
    ''' Finds the position of the first WorkCustomFields entry whose CustomField equals slot 1's
    ''' group box caption, removes it and rebuilds the panel. If no entry matches, the index ends
    ''' equal to the list count, so the caption must always name an entry in the list.
    ''' </summary>
    Private Sub btCF1Remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCF1Remove.Click

        Dim iRemover As Integer = 0

        For Each aCustomPair As CustomField In WorkCustomFields
            If aCustomPair.CustomField = gbCF1.Text Then Exit For
            iRemover += 1
        Next

        WorkCustomFields.RemoveAt(iRemover)

        ReLoadCustomFieldPanel("")

    End Sub

    ''' <summary>
    ''' Works the same way as the slot 1 remove button, matched against gbCF2's caption.
    ''' </summary>
    Private Sub btCF2Remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCF2Remove.Click

        Dim iRemover As Integer = 0

        For Each aCustomPair As CustomField In WorkCustomFields
            If aCustomPair.CustomField = gbCF2.Text Then Exit For
            iRemover += 1
        Next

        WorkCustomFields.RemoveAt(iRemover)
        ReLoadCustomFieldPanel("")

    End Sub

    ''' <summary>
    ''' Works the same way as the slot 1 remove button, matched against gbCF3's caption.
    ''' </summary>
    Private Sub btCF3Remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCF3Remove.Click

        Dim iRemover As Integer = 0

        For Each aCustomPair As CustomField In WorkCustomFields
            If aCustomPair.CustomField = gbCF3.Text Then Exit For
            iRemover += 1
        Next

        WorkCustomFields.RemoveAt(iRemover)
        ReLoadCustomFieldPanel("")

    End Sub

    ''' <summary>
    ''' When focus leaves the slot 1 box, its trimmed text becomes the value of the matching
    ''' WorkCustomFields entry. The match uses the group box caption, as the remove buttons do.
    ''' </summary>
    Private Sub tbCustomField1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCustomField1.Leave

        Dim iRemover As Integer = 0

        For Each aCustomPair As CustomField In WorkCustomFields
            If aCustomPair.CustomField = gbCF1.Text Then Exit For
            iRemover += 1
        Next

        WorkCustomFields.item(iRemover).theValue = tbCustomField1.Text.Trim

    End Sub

    ''' <summary>
    ''' Works the same way as slot 1, for the entry named by gbCF2's caption.
    ''' </summary>
    Private Sub tbCustomField2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCustomField2.Leave


        Dim iRemover As Integer = 0

        For Each aCustomPair As CustomField In WorkCustomFields
            If aCustomPair.CustomField = gbCF2.Text Then Exit For
            iRemover += 1
        Next

        WorkCustomFields.item(iRemover).theValue = tbCustomField2.Text.Trim

    End Sub

    ''' <summary>
    ''' Works the same way as slot 1, for the entry named by gbCF3's caption.
    ''' </summary>
    Private Sub tbCustomField3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCustomField3.Leave

        Dim iRemover As Integer = 0

        For Each aCustomPair As CustomField In WorkCustomFields
            If aCustomPair.CustomField = gbCF3.Text Then Exit For
            iRemover += 1
        Next

        WorkCustomFields.item(iRemover).theValue = tbCustomField3.Text.Trim

    End Sub

    ''' <summary>
    ''' Adds the chosen field only when an entry past the first list item is selected and fewer than
    ''' three fields are held, matching the three slots gbCF1 to gbCF3. With three fields already
    ''' held, a selection at index 2 adds nothing.
    ''' </summary>
    Private Sub btAddField_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAddField.Click

        If cbCustomeFields.SelectedIndex > 0 And WorkCustomFields.Count < 3 Then

            WorkCustomFields.add(cbCustomeFields.SelectedItem)

            ReLoadCustomFieldPanel("")

        End If

    End Sub

#End Region

    ''' <summary>
    ''' Adds one tab per stored assessment of PropertyID other than the current AssessmentID, each
    ''' holding a ucPreviousAssessment filled from the preview. The tabs are appended after the
    ''' existing ones, in the order the collection returns them.
    ''' </summary>
    Private Sub CheckForPreviousAssessments()

        'get previous inspections
        Dim theApcs As New AssessmentPreviewCollection  'holder collection
        ' The empty collection created above is replaced by the result of this call.
        theApcs = AssessmentPreview.getAssessmentPreviewsForProperty(PropertyID) 'load the assessments

        'build the tab pages
        For Each apc As AssessmentPreview In theApcs

            If apc.AssessmentID <> AssessmentID Then
                Dim myTabPage As New TabPage
                Dim ucPA As New ucPreviousAssessment

                ' Some values change name on the way. FloodDepth goes to Elevation, ComputedDamage
                ' to ComputedCost, AppraisalValue to AppValue, CommunityValue to CommunityCost and
                ' ContractorValue to ContractorCost.
                ucPA.InspectorName = apc.InspectorName
                ucPA.CauseOfDamage = apc.CauseOfDamage
                ucPA.DateOfDamage = apc.DateOfDamage
                ucPA.InspectionDate = apc.InspectionDate
                ucPA.Elevation = apc.FloodDepth
                ucPA.Duration = apc.Duration
                ucPA.InspectorPhone = apc.InspectorPhone

                ucPA.TaxValue = apc.TaxValue
                ucPA.ComputedCost = apc.ComputedDamage
                ucPA.ComputedValue = apc.ComputedValue
                ucPA.PercentDamaged = apc.PercentDamaged
                ucPA.ValueDetermination = apc.ValueDetermination
                ucPA.CostDetermination = apc.CostDetermination
                ucPA.AppValue = apc.AppraisalValue
                ucPA.CommunityCost = apc.CommunityValue
                ucPA.ContractorCost = apc.ContractorValue

                myTabPage.Controls.Add(ucPA)
                ' CDate must succeed on InspectionDate. The caption shows that date in the current
                ' culture's short format after "Assessment of ".
                myTabPage.Text = "Assessment of " & CDate(apc.InspectionDate).ToShortDateString

                'add the record to the collection
                tabControlMain.TabPages.Add(myTabPage)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Fills the address and inspector fields from CarryOverHash. If any field already holds data,
    ''' the user is asked first, and Cancel leaves the screen unchanged.
    ''' </summary>
    Private Sub btnGetCarryOver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetCarryOver.Click

        Dim bHasScreenData As Boolean = False

        ' Text fields count as filled when their trimmed text is non-empty, and combo boxes count
        ' when an entry past index 0 is selected.
        If Len(Trim(tbSubdivision.Text)) > 0 Then bHasScreenData = True
        If Len(Trim(tbCommunityNameID.Text)) > 0 Then bHasScreenData = True
        If Len(Trim(tbCommunityName.Text)) > 0 Then bHasScreenData = True
        If Len(Trim(tbAddressLine2.Text)) > 0 Then bHasScreenData = True
        If cbStreetSuffix.SelectedIndex > 0 Then bHasScreenData = True
        If Len(Trim(tbCity.Text)) > 0 Then bHasScreenData = True
        If cbState.SelectedIndex > 0 Then bHasScreenData = True
        If Len(Trim(tbZip.Text)) > 0 Then bHasScreenData = True
        If cbCounty.SelectedIndex > 0 Then bHasScreenData = True
        If Len(Trim(tbInspectorName.Text)) > 0 Then bHasScreenData = True
        ' The phone counts only when more than four characters remain after stripping parentheses,
        ' dashes and spaces. For example, "(12) 3-45" leaves "12345" (5, counts), but "(12) 3"
        ' leaves "123" (3, does not).
        If Len(Trim(tbInspectorPhoneNumber.Text).Replace("(", "").Replace(")", "").Replace("-", "").Replace(" ", "")) > 4 Then bHasScreenData = True
        If Len(Trim(cbDateOfInspection.Text)) > 0 Then bHasScreenData = True


        If bHasScreenData Then

            Dim msg As MsgBoxResult

            msg = MsgBox("This record has existing data." & vbCrLf & "Would you like to over write it?", MsgBoxStyle.OkCancel, "New Residential Assessment")

            ' OK clears the flag so the fill below runs; Cancel keeps it set, and the method ends
            ' without changes.
            If msg = MsgBoxResult.Ok Then bHasScreenData = False

        End If

        If bHasScreenData = False Then

            tbSubdivision.Text = frmMDIParent.CarryOverHash("Subdivision")
            tbCommunityNameID.Text = frmMDIParent.CarryOverHash("CommunityID")
            tbCommunityNFIPID.Text = frmMDIParent.CarryOverHash("CommunityID")
            tbCommunityName.Text = frmMDIParent.CarryOverHash("CommunityName")
            tbAddressLine2.Text = frmMDIParent.CarryOverHash("StreetName")

            Try
                ' The stored suffix ID is first tried as a list index. Any failure is ignored, and
                ' the SelectedValue assignment further down sets it again by ID.
                cbStreetSuffix.SelectedIndex = CType(frmMDIParent.CarryOverHash("StreetSuffixID"), Integer)
            Catch ex As Exception

            End Try

            tbCity.Text = frmMDIParent.CarryOverHash("City")
            tbZip.Text = frmMDIParent.CarryOverHash("Zip")
            tbInspectorName.Text = frmMDIParent.CarryOverHash("InspectorName")
            tbInspectorPhoneNumber.Text = frmMDIParent.CarryOverHash("InspectorPhone")
            Try
                ' If the stored value cannot be assigned to the picker, today's date is used.
                cbDateOfInspection.Value = frmMDIParent.CarryOverHash("DateOfInspection")
            Catch ex As Exception
                cbDateOfInspection.Value = Now.ToShortDateString
            End Try

            ' State is assigned before county, and county only when a state ended up selected at an
            ' index above 0.
            StopEvents = False
            ' An exception at any of these three assignments skips the ones after it and is
            ' ignored. For example, a failed state assignment leaves the county unset.
            Try
                cbStreetSuffix.SelectedValue = CType(frmMDIParent.CarryOverHash("StreetSuffixID"), Integer)
                cbState.SelectedValue = CType(frmMDIParent.CarryOverHash("StateID"), Integer)
                If cbState.SelectedIndex > 0 Then cbCounty.SelectedValue = CType(frmMDIParent.CarryOverHash("CountyID"), Integer)
            Catch ex As Exception

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Opens a non-modal report window for this assessment as a child of the same MDI parent,
    ''' titled for the summary report. The wait cursor covers only creating and showing the window,
    ''' since Show returns at once.
    ''' </summary>
    Private Sub btSummaryReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSummaryReport.Click

        Me.Cursor = Cursors.WaitCursor
        Dim frm As New frmReport
        frm.MdiParent = MdiParent
        frm.ReportTitle = "All Residences (Summary Report)"
        frm.AssessmentID = AssessmentID
        frm.Show()
        Me.Cursor = Cursors.Default


    End Sub

    ''' <summary>
    ''' When HardClose is set, the form closes itself on any change of visibility, including when it
    ''' is first shown.
    ''' </summary>
    Private Sub frmNewResidential_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        If HardClose Then Me.Close()

    End Sub

    ''' <summary>
    ''' Opens the link in the system's default handler through Process.Start, and any failure to
    ''' start it is ignored.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        Try
            System.Diagnostics.Process.Start("http://www.fema.gov/library")
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Works the same way as the summary report button except for the title passed to frmReport.
    ''' </summary>
    Private Sub btDetailedReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDetailedReport.Click

        Me.Cursor = Cursors.WaitCursor
        Dim frm As New frmReport
        frm.MdiParent = MdiParent
        frm.ReportTitle = "All Residences (Detailed Report)"
        frm.AssessmentID = AssessmentID
        frm.Show()
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Disables every control placed directly on each tab page, and controls nested inside those
    ''' appear disabled through their parent. The tab at index 5, the sixth, is then removed, so at
    ''' least six tabs must exist, and which page goes depends on the tab order when this runs.
    ''' </summary>
    Private Sub TurnOffControls()

        Dim tpg As TabPage
        Dim ctrl As Control

        For Each tpg In tabControlMain.TabPages
            For Each ctrl In tpg.Controls
                ctrl.Enabled = False
            Next
        Next

        tabControlMain.TabPages.RemoveAt(5)

    End Sub

    ''' <summary>
    ''' Checking the box disables the structure group boxes and fills the cost section with fixed
    ''' values. These are zero quantities and damage percentages, "1" for base cost and local
    ''' multiplier (both made read-only), a fixed explanation, and hidden help icons. Unchecking
    ''' re-enables the section but blanks these fields, so values typed before checking are not
    ''' restored.
    ''' </summary>
    Private Sub cbNoPyhsicalDamage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbNoPyhsicalDamage.CheckedChanged

        If cbNoPyhsicalDamage.Checked = True Then

            'the structure section is disabled
            UltraGroupBox8.Enabled = False
            UltraGroupBox9.Enabled = False
            UltraGroupBox10.Enabled = False
            UltraGroupBox11.Enabled = False

            cbDepreciationRating.Enabled = False

            ' Index 7 requires at least eight entries in cbDepreciationRating.
            cbDepreciationRating.SelectedIndex = 7
            tbDepreciationPercent.Text = "0 %"
            rtbExplanation.Text = "No physical damage for this structure."
            tbRefinement1Qty.Text = "0"
            tbRefinement2Qty.Text = "0"
            tbRefinement3Qty.Text = "0"
            tbRefinement4Qty.Text = "0"
            tbRefinement5Qty.Text = "0"
            tbRefinement6Qty.Text = "0"
            tbRefinement7Qty.Text = "0"

            tbPercentDamaged1.Text = "0"
            tbPercentDamaged2.Text = "0"
            tbPercentDamaged3.Text = "0"
            tbPercentDamaged4.Text = "0"
            tbPercentDamaged5.Text = "0"
            tbPercentDamaged6.Text = "0"
            tbPercentDamaged7.Text = "0"
            tbPercentDamaged8.Text = "0"
            tbPercentDamaged9.Text = "0"
            tbPercentDamaged10.Text = "0"
            tbPercentDamaged11.Text = "0"
            tbPercentDamaged12.Text = "0"

            tbBaseCostPerSF.Text = "1"
            tbBaseCostPerSF.ReadOnly = True
            tbLocalMultiplier.Text = "1"
            tbLocalMultiplier.ReadOnly = True

            pbCostPerSFHelp.Hide()
            pbGeoAdjHelp.Hide()
            pbAdjustmentHelp.Hide()
            pbAdditionalHelp.Hide()
            pbHelpDepreciation.Hide()
            pbHelpCACV.Hide()
            pbPercentageHelp.Hide()
            pbElement1.Hide()

        Else

            'reset the appropriate controls
            cbDepreciationRating.Enabled = True
            lblDepreciationDesc.Text = "Depreciation Rating"
            ' Both depreciation combos are moved to fixed positions, and only cbDepreciationRating
            ' is left visible. cbDepreciation ends enabled but hidden, because it is enabled again
            ' a few lines further down.
            cbDepreciationRating.Location = New Point(446, 155)
            cbDepreciation.Location = New Point(74, 241)

            cbDepreciationRating.Visible = True
            cbDepreciation.Visible = False
            cbDepreciation.Enabled = False
            ' Both depreciation combos return to their first entry when the box is cleared.
            cbDepreciationRating.SelectedIndex = 0
            UltraGroupBox8.Enabled = True
            UltraGroupBox9.Enabled = True
            UltraGroupBox10.Enabled = True
            UltraGroupBox11.Enabled = True

            cbDepreciation.Enabled = True
            tbDepreciationPercent.Enabled = True

            cbDepreciation.SelectedIndex = 0
            tbDepreciationPercent.Text = String.Empty
            lbExplanation.Visible = False
            rtbExplanation.Visible = False
            rtbExplanation.Text = String.Empty
            tbRefinement1Qty.Text = String.Empty
            tbRefinement2Qty.Text = String.Empty
            tbRefinement3Qty.Text = String.Empty
            tbRefinement4Qty.Text = String.Empty
            tbRefinement5Qty.Text = String.Empty
            tbRefinement6Qty.Text = String.Empty
            tbRefinement7Qty.Text = String.Empty
            tbPercentDamaged1.Text = String.Empty
            tbPercentDamaged2.Text = String.Empty
            tbPercentDamaged3.Text = String.Empty
            tbPercentDamaged4.Text = String.Empty
            tbPercentDamaged5.Text = String.Empty
            tbPercentDamaged6.Text = String.Empty
            tbPercentDamaged7.Text = String.Empty
            tbPercentDamaged8.Text = String.Empty
            tbPercentDamaged9.Text = String.Empty
            tbPercentDamaged10.Text = String.Empty
            tbPercentDamaged11.Text = String.Empty
            tbPercentDamaged12.Text = String.Empty

            tbBaseCostPerSF.Text = String.Empty
            tbBaseCostPerSF.ReadOnly = False
            tbLocalMultiplier.Text = String.Empty
            tbLocalMultiplier.ReadOnly = False

            pbCostPerSFHelp.Show()
            pbGeoAdjHelp.Show()
            pbAdjustmentHelp.Show()
            pbAdditionalHelp.Show()
            pbHelpDepreciation.Show()
            pbHelpCACV.Show()
            pbPercentageHelp.Show()
            pbElement1.Show()


        End If


    End Sub


    ''' <summary>
    ''' Passes the wheel event to the form's OnMouseWheel, then marks it handled so the combo box
    ''' does not change its selection when the wheel turns over it. WinForms delivers MouseWheel
    ''' arguments as HandledMouseEventArgs, which makes the cast valid.
    ''' </summary>
    Public Sub cbSuffix_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbSuffix.MouseWheel
        MyBase.OnMouseWheel(m)

        Dim handledMouseEvent As HandledMouseEventArgs = CType(m, HandledMouseEventArgs)
        handledMouseEvent.Handled = True
    End Sub

End Class
