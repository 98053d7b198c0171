' Handles events for the residential form's inspection, flood-depth and cost fields. Leaving a
' field hands it to validationCheck with either the property or the assessment record, and depth
' text is checked for range, for the floor depth not exceeding the flood depth, and (for the flood
' depth only) for a digit-dot-digit form. The square-foot button opens frmSquareFootCalculator;
' when it returns a square foot, the stored square foot is deleted and re-added for the
' assessment, and also for the property if that record is overwritable. For refinement rows 1 to
' 3, a quantity or unit cost change recomputes the row's item cost and replaces the matching entry
' in TheRefinements, and the shared StopEvents flag lets a handler reset its box to 0 without
' re-running itself.
Imports System.Text.RegularExpressions

Partial Public Class frmNewResidential
    Inherits System.Windows.Forms.Form

#Region "Set Field Focus"
    ''' <summary>
    ''' Each Leave handler passes the form, the control's own name as a string, and one record with
    ''' the other as Nothing: the inspection date and community use go with ThisAssessment, while
    ''' the panel, suffix, panel date, zone, BFE and floodway fields go with ThisProperty.
    ''' </summary>
    Private Sub cbDateOfInspection_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbDateOfInspection.Leave
        validationCheck(Me, "cbDateOfInspection", Nothing, ThisAssessment)
    End Sub
    Private Sub tbFirmPanelNumber_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbFirmPanelNumber.Leave
        validationCheck(Me, "tbFirmPanelNumber", ThisProperty, Nothing)
    End Sub
    Private Sub cbSuffix_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSuffix.Leave
        validationCheck(Me, "cbSuffix", ThisProperty, Nothing)
    End Sub
    Private Sub cbDateOfFirmPanel_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbDateOfFirmPanel.Leave
        validationCheck(Me, "cbDateOfFirmPanel", ThisProperty, Nothing)
    End Sub
    Private Sub cbFirmZone_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbFirmZone.Leave
        validationCheck(Me, "cbFirmZone", ThisProperty, Nothing)
    End Sub

    Private Sub tbBFE_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbBFE.Leave
        validationCheck(Me, "tbBFE", ThisProperty, Nothing)
    End Sub
    Private Sub cbFloodWay_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbFloodWay.Leave
        validationCheck(Me, "cbFloodWay", ThisProperty, Nothing)
    End Sub
    Private Sub rtbCommunityUse_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbCommunityUse.Leave
        validationCheck(Me, "rtbCommunityUse", Nothing, ThisAssessment)
    End Sub
#End Region

    ''' <summary>
    ''' Accepts the flood depth only if it parses as a number, lies in range, passes CompareDepths
    ''' against the floor depth, and, once normalized, contains a digit, a dot and a digit.
    ''' </summary>
    Public Function CheckDepthOfFlood(ByVal Value As String) As Boolean
        Try
            ' Round-tripping through CDbl and CStr makes empty or non-numeric text such as "abc"
            ' throw, which returns False. It also drops trailing zeros, so "3.50" becomes "3.5"
            ' and "4.0" becomes "4".
            Value = CStr(CDbl(Value))
        Catch ex As Exception
            Return False
        End Try

        ' Zero and negatives fall below 0.000001 and are rejected; 1000 itself passes and 1000.1
        ' does not.
        If CDbl(Value) < 0.000001 Or CDbl(Value) > 1000 Then

            Return False
        End If

        If CompareDepths("flood") = False Then
            Return False
        End If

        ' The pattern is unanchored and is tested on the normalized text. For example, "4" and
        ' "4.0" (now "4") have no dot and return False, while "4.5" and "12.75" match at some
        ' position and pass.
        Dim tPattern As String = "[0-9]\.\d{1}"
        ' See if the user input is in the correct form
        Dim r As Regex = New Regex(tPattern)
        If Not r.IsMatch(Value) Then
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Same parse, range and CompareDepths steps as CheckDepthOfFlood but with no format check, so
    ''' a whole number such as "4" is accepted for the depth above floor.
    ''' </summary>
    Public Function CheckDepthOfFloodFloor(ByVal Value As String) As Boolean

        Try
            Value = CStr(CDbl(Value))
        Catch ex As Exception
            Return False
        End Try

        If CDbl(Value) < 0.000001 Or CDbl(Value) > 1000 Then

            Return False
        End If

        If CompareDepths("floor") = False Then
            Return False
        End If


        Return True
    End Function

    ''' <summary>
    ''' theTB names the box being validated, "floor" or "flood". The rule in both branches is that
    ''' the depth above floor must not exceed the flood depth. If either depth is zero or below, or
    ''' theTB is neither word, no Return is reached and the function yields False, the Boolean
    ''' default; for example, flood 3.5 with floor 0 gives False.
    ''' </summary>
    Public Function CompareDepths(ByVal theTB As String) As Boolean
        If theTB = "floor" Then

            Dim theFloor As Double
            Try
                ' The box under validation must parse; failure returns False at once.
                theFloor = CDbl(tbDepthOfFloodAboveFloor.Text)
            Catch ex As Exception
                Return False
            End Try

            Dim theFlood As Double
            Try
                ' An empty or non-numeric flood box means there is nothing to compare against yet,
                ' so the floor value is allowed.
                theFlood = CDbl(tbDepthOfFlood.Text)
            Catch ex As Exception
                Return True
            End Try

            'compare the floor and the flood, and assign blame if error is thrown
            If theFloor > 0 And theFlood > 0 Then

                ' For example, floor 4 with flood 3.5 returns False, while floor 2 with flood 3.5
                ' returns True.
                If theFloor > theFlood Then
                    Return False
                Else
                    ' Because the pair now satisfies the rule, any error still shown on the flood
                    ' box is cleared as well.
                    ErrorProvider1.SetError(tbDepthOfFlood, "")
                    Return True
                End If

            End If
        End If

        ' Mirror of the floor branch with the roles swapped: the flood box must parse, and an
        ' unparseable floor box allows the value.
        If theTB = "flood" Then

            Dim theFlood As Double
            Try
                theFlood = CDbl(tbDepthOfFlood.Text)
            Catch ex As Exception
                Return False
            End Try

            Dim theFloor As Double
            Try
                theFloor = CDbl(tbDepthOfFloodAboveFloor.Text)
            Catch ex As Exception
                Return True
            End Try


            'compare the floor and the flood, and assign blame if error is thrown
            If theFlood > 0 And theFloor > 0 Then

                If theFloor > theFlood Then
                    Return False
                Else
                    ' Clears any error left on the floor box now that the pair is consistent.
                    ErrorProvider1.SetError(tbDepthOfFloodAboveFloor, "")
                    Return True
                End If

            End If
        End If

    End Function


    ''' <summary>
    ''' SelectedIndex is -1 when nothing is chosen and 0 for the first entry; both disable
    ''' refinements. Totals are then recomputed for whichever state results.
    ''' </summary>
    Private Sub TabCost_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabCost.Enter

        ' The user can add refinements only if residence is not vacant land
        If cbResidenceType.SelectedIndex <= 0 Then

            ' turn off all fields where refinements can be added
            turnOffRefinements()
        Else
            ' turn on all fields where refinements can be added
            turnOnRefinements()

        End If

        doCalculations()
    End Sub

    ''' <summary>
    ''' Only looks two levels deep: containers placed directly on tabCost and their children. Any
    ''' child whose name contains "Refine" (case-sensitive), such as tbRefinement1Qty inside a group
    ''' on the tab, is disabled; controls placed directly on the tab or nested deeper are untouched.
    ''' </summary>
    Private Sub turnOffRefinements()
        Dim contrl As System.Windows.Forms.Control
        Dim subControl As System.Windows.Forms.Control

        For Each contrl In tabCost.Controls

            For Each subControl In contrl.Controls

                If subControl.Name.Contains("Refine") Then
                    subControl.Enabled = False

                End If
            Next
        Next


    End Sub

    ''' <summary>
    ''' Same two-level walk as turnOffRefinements, enabling the same set of controls.
    ''' </summary>
    Private Sub turnOnRefinements()
        Dim contrl As System.Windows.Forms.Control
        Dim subControl As System.Windows.Forms.Control

        For Each contrl In tabCost.Controls

            For Each subControl In contrl.Controls

                If subControl.Name.Contains("Refine") Then
                    subControl.Enabled = True

                End If
            Next
        Next


    End Sub

    ''' <summary>
    ''' Runs the square-foot calculator, then replaces the stored square foot for the assessment
    ''' (and for the property when it is overwritable) with the calculator's result, refreshes the
    ''' total box, and tells the user when the total changed.
    ''' </summary>
    Private Sub btCalculator_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btCalculator.Click
        Dim theNumStories As Integer
        ' The index is copied as the story count; any other index, including -1, leaves the
        ' Integer default of 0.
        Select Case cbStory.SelectedIndex
            Case 0
                theNumStories = 0
            Case 1
                theNumStories = 1
            Case 2
                theNumStories = 2

        End Select

        Dim aSquareFootCalc As frmSquareFootCalculator

        aSquareFootCalc = New frmSquareFootCalculator

        Dim initialSquareFoot As Integer
        ' Taken before the calculator runs, for the change check after saving. CInt rounds, e.g.
        ' "1250.6" gives 1251. Text that is not numeric leaves it at 0.
        If IsNumeric(tbTotalSquareFoot.Text) Then initialSquareFoot = CInt(tbTotalSquareFoot.Text)

        ' The calculator receives the story count, both record IDs and the assessment's current
        ' working square foot as its starting point.
        aSquareFootCalc.NumberOfStories = theNumStories
        aSquareFootCalc.StructureType = "Residential"
        aSquareFootCalc.PropertyID = PropertyID
        aSquareFootCalc.AssessmentID = AssessmentID
        aSquareFootCalc.TheType = "Assessment"
        aSquareFootCalc.PassInSquareFoot = WorkingAssessmentSquareFoot

        ' The dialog result is not used: whether anything is saved depends only on whether
        ' PassOutSquareFoot was set.
        If aSquareFootCalc.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then


        End If


        If aSquareFootCalc.PassOutSquareFoot IsNot Nothing Then
            ' Deletion must come before TheSquareFoot is reassigned, because the old record's
            ' SquareFootID is read from the object about to be replaced.
            If ThisProperty.IsOverwritable = True Then

                'delete old square foot from property
                BELMETEC.CALMEVIO.BELMETEC.SquareFoot.delSquareFoot(ThisProperty.TheSquareFoot.SquareFootID, "Property")

                'now add new square foot to this property
                ThisProperty.TheSquareFoot = CloneSquareFoot(aSquareFootCalc.PassOutSquareFoot)
                ' The new record is tagged with the owning property ID before it is added under
                ' that ID.
                ThisProperty.TheSquareFoot.PropertyID = ThisProperty.ThePropertyID
                BELMETEC.CALMEVIO.BELMETEC.SquareFoot.AddSquareFootForProperty(ThisProperty.TheSquareFoot, ThisProperty.ThePropertyID, _
                    "Property")


                ' now the legacy property (from autopopulate menu) must be updated
                ' update base square foot
                WorkingPropertySquareFoot = Nothing
                ' WorkingPropertySquareFoot is rebuilt from the stored property square foot rather
                ' than from the dialog's object.
                WorkingPropertySquareFoot = CloneSquareFoot(ThisProperty.TheSquareFoot)
                ' Setting this text fires tbTotalSquareFoot_TextChanged, so totals are
                ' recalculated here and again when the same text is set for the assessment.
                tbTotalSquareFoot.Text = aSquareFootCalc.PassOutSquareFoot.TotalSquareFoot

            End If

            ' delete current square foot from this assessment
            BELMETEC.CALMEVIO.BELMETEC.SquareFoot.delSquareFoot(ThisAssessment.TheSquareFoot.SquareFootID, "Assessment")

            ' insert this square foot into the database for this assessment

            ThisAssessment.TheSquareFoot = CloneSquareFoot(aSquareFootCalc.PassOutSquareFoot)
            ' As with the property, the old assessment square foot was deleted by ID before this
            ' reassignment, and the new one takes the assessment's ID before it is added.
            ThisAssessment.TheSquareFoot.AssessmentID = ThisAssessment.AssessmentID
            BELMETEC.CALMEVIO.BELMETEC.SquareFoot.AddSquareFootForAssessment(ThisAssessment.TheSquareFoot, ThisAssessment.AssessmentID, _
                "Assessment")

            ' now the legacy assessment (from autopopulate menu) must be updated
            ' update base square foot
            WorkingAssessmentSquareFoot = Nothing
            ' This working copy is what the next calculator run receives as PassInSquareFoot.
            WorkingAssessmentSquareFoot = CloneSquareFoot(ThisAssessment.TheSquareFoot)

            'show new square footage
            tbTotalSquareFoot.Text = aSquareFootCalc.PassOutSquareFoot.TotalSquareFoot

            ' initialSquareFoot holds the rounded value from before the dialog. For example, 1200
            ' before and 1350 after shows the message, while 1200 after shows nothing.
            If initialSquareFoot <> CDbl(tbTotalSquareFoot.Text) Then
                theMessage = New frmMessage
                theMessage.BannerText = "Add / Edit Residential Structure"
                theMessage.theMessage = "Your data has been saved / updated."

                theMessage.ShowDialog()

            End If

        End If
        ' Reached whether or not anything was saved, so the dialog is released on every path.
        aSquareFootCalc.Dispose()

    End Sub

    ''' <summary>
    ''' Fires for typing and for assignments made in code, such as the calculator updates, so the
    ''' totals always follow the displayed square footage.
    ''' </summary>
    Private Sub tbTotalSquareFoot_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbTotalSquareFoot.TextChanged
        doCalculations()
    End Sub

    ''' <summary>
    ''' Selecting all text on click and on entry lets a new value replace the old one as the user
    ''' types; the same pattern repeats for each cost box below.
    ''' </summary>
    Private Sub tbBaseCostPerSF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbBaseCostPerSF.Click
        tbBaseCostPerSF.SelectAll()
    End Sub
    Private Sub tbBaseCostPerSF_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbBaseCostPerSF.Enter
        tbBaseCostPerSF.SelectAll()
    End Sub
    ''' <summary>
    ''' Totals are recomputed on every keystroke, before any validation.
    ''' </summary>
    Private Sub tbBaseCostPerSF_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbBaseCostPerSF.TextChanged
        doCalculations()
    End Sub
    ''' <summary>
    ''' This box is validated on LostFocus, while the other fields in this file use Leave.
    ''' </summary>
    Private Sub tbBaseCostPerSF_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbBaseCostPerSF.LostFocus
        validationCheck(Me, "tbBaseCostPerSF", Nothing, ThisAssessment)
    End Sub
    Private Sub tbLocalMultiplier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLocalMultiplier.Click
        tbLocalMultiplier.SelectAll()
    End Sub
    Private Sub tbLocalMultiplier_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLocalMultiplier.Enter
        tbLocalMultiplier.SelectAll()
    End Sub
    Private Sub tbLocalMultiplier_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLocalMultiplier.TextChanged
        doCalculations()
    End Sub
    ''' <summary>
    ''' Validates on leaving, then recomputes so the totals reflect the final text.
    ''' </summary>
    Private Sub tbLocalMultiplier_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLocalMultiplier.Leave
        validationCheck(Me, "tbLocalMultiplier", Nothing, ThisAssessment)
        doCalculations()
    End Sub
    Private Sub tbRefinement1Qty_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement1Qty.Click
        tbRefinement1Qty.SelectAll()
    End Sub
    Private Sub tbRefinement1Qty_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement1Qty.Enter
        tbRefinement1Qty.SelectAll()
    End Sub
    ''' <summary>
    ''' StopEvents is set by the catch blocks below while they reset a box, so that reset does not
    ''' run this handler again.
    ''' </summary>
    Private Sub tbRefinement1Qty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement1Qty.TextChanged
        If StopEvents = True Then
            Return
        End If
        ' A lone "." is what the text looks like while a decimal is being typed; parsing is
        ' skipped, but totals are still recomputed.
        If tbRefinement1Qty.Text.Trim <> "." Then
            Try
                Dim QtyTemp As Double = CDbl(tbRefinement1Qty.Text)
                ' Item cost is quantity times the unit cost control's Value, rounded to cents and
                ' shown as currency; for example, 3 × 12.50 gives 37.50.
                lbRefinement1ItemCost.Text = String.Format("{0:C}", Math.Round(QtyTemp * tbRefinement1UnitCost.Value, 2))

                Dim aRefinement As New BELMETEC.CALMEVIO.BELMETEC.Refinement
                ' The refinement whose name matches this row's label is fetched, and its ID,
                ' quantity and unit cost are then overwritten from the row.
                aRefinement = getRefinementFromOldRefinements(lbRefinement1Name.Text)

                aRefinement.RefinementID = BELMETEC.CALMEVIO.BELMETEC.Refinement.getRefinementID_RefinementName(lbRefinement1Name.Text)
                aRefinement.Quantity = CDbl(tbRefinement1Qty.Text)
                aRefinement.UnitCost = CDbl(tbRefinement1UnitCost.Text)

                Dim Cnt As Integer = 0
                ' Finds the entry with the same RefinementID, removes it and appends the updated
                ' one, so the changed entry moves to the end. If no entry has that ID, nothing is
                ' added.
                For Each abc As BELMETEC.CALMEVIO.BELMETEC.Refinement In TheRefinements
                    If abc.RefinementID = aRefinement.RefinementID Then
                        TheRefinements.RemoveAt(Cnt)
                        TheRefinements.Add(aRefinement)
                        ' Leaving the loop right after the change stops iteration over a
                        ' collection that was just modified.
                        Exit For
                    End If
                    Cnt += 1
                Next

                ' The item cost is shown only after a successful parse and update.
                lbRefinement1ItemCost.Visible = True
            Catch Ex As Exception
                ' Any failure, such as "abc" or an empty box, resets the quantity to "0" with
                ' events suppressed, so the item cost label and TheRefinements keep their previous
                ' values.
                StopEvents = True
                tbRefinement1Qty.Text = "0"
                StopEvents = False
            End Try
        End If
        ' Runs on every path, including the "." case and after a reset.
        doCalculations()
    End Sub
    Private Sub tbRefinement1UnitCost_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement1UnitCost.Click
        tbRefinement1UnitCost.SelectAll()
    End Sub
    Private Sub tbRefinement1UnitCost_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement1UnitCost.Enter
        tbRefinement1UnitCost.SelectAll()
    End Sub
    ''' <summary>
    ''' Same steps as the quantity handler, triggered by the unit cost control.
    ''' </summary>
    Private Sub tbRefinement1UnitCost_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement1UnitCost.ValueChanged
        If StopEvents = True Then
            Return
        End If
        ' Unlike the quantity handler, the quantity text here is compared without Trim.
        If tbRefinement1Qty.Text <> "." Then
            Try
                Dim UnitCostTemp As Double = CDbl(tbRefinement1UnitCost.Value)
                lbRefinement1ItemCost.Text = String.Format("{0:C}", Math.Round(CDbl(tbRefinement1Qty.Text) * CDbl(tbRefinement1UnitCost.Value), 2))

                Dim aRefinement As New BELMETEC.CALMEVIO.BELMETEC.Refinement
                aRefinement = getRefinementFromOldRefinements(lbRefinement1Name.Text)

                aRefinement.RefinementID = BELMETEC.CALMEVIO.BELMETEC.Refinement.getRefinementID_RefinementName(lbRefinement1Name.Text)
                aRefinement.Quantity = CDbl(tbRefinement1Qty.Text)
                ' The displayed text may carry a dollar sign, which is removed before parsing.
                aRefinement.UnitCost = CDbl(tbRefinement1UnitCost.Text.Replace("$", ""))

                Dim _cnt As Integer = 0
                For Each _Refinement As BELMETEC.CALMEVIO.BELMETEC.Refinement In TheRefinements
                    If _Refinement.RefinementID = aRefinement.RefinementID Then
                        TheRefinements.RemoveAt(_cnt)
                        TheRefinements.Add(aRefinement)
                        Exit For
                    End If
                    _cnt += 1
                Next
            Catch Ex As Exception
                ' On failure the unit cost Value is set to 0 with StopEvents raised, so this
                ' handler does not re-enter.
                StopEvents = True
                tbRefinement1UnitCost.Value = 0
                StopEvents = False
            End Try
        End If
        doCalculations()
    End Sub
    Private Sub tbRefinement2Qty_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement2Qty.Click
        tbRefinement2Qty.SelectAll()
    End Sub
    Private Sub tbRefinement2Qty_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement2Qty.Enter
        tbRefinement2Qty.SelectAll()
    End Sub
    ''' <summary>
    ''' Row 2 quantity: same steps as row 1, using row 2's controls and label name.
    ''' </summary>
    Private Sub tbRefinement2Qty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement2Qty.TextChanged
        If StopEvents = True Then
            Return
        End If
        If tbRefinement2Qty.Text.Trim <> "." Then
            Try
                Dim QtyTemp As Double = CDbl(tbRefinement2Qty.Text)
                lbRefinement2ItemCost.Text = String.Format("{0:C}", Math.Round(QtyTemp * tbRefinement2UnitCost.Value, 2))

                Dim aRefinement As New BELMETEC.CALMEVIO.BELMETEC.Refinement
                aRefinement = getRefinementFromOldRefinements(lbRefinement2Name.Text)

                aRefinement.RefinementID = BELMETEC.CALMEVIO.BELMETEC.Refinement.getRefinementID_RefinementName(lbRefinement2Name.Text)
                aRefinement.Quantity = CDbl(tbRefinement2Qty.Text)
                aRefinement.UnitCost = CDbl(tbRefinement2UnitCost.Text)

                Dim Cnt As Integer = 0
                For Each abc As BELMETEC.CALMEVIO.BELMETEC.Refinement In TheRefinements
                    If abc.RefinementID = aRefinement.RefinementID Then
                        TheRefinements.RemoveAt(Cnt)
                        TheRefinements.Add(aRefinement)
                        Exit For
                    End If
                    Cnt += 1
                Next

                lbRefinement2ItemCost.Visible = True
            Catch Ex As Exception
                StopEvents = True
                tbRefinement2Qty.Text = "0"
                StopEvents = False
            End Try
        End If
        doCalculations()
    End Sub
    Private Sub tbRefinement2UnitCost_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement2UnitCost.Click
        tbRefinement2UnitCost.SelectAll()
    End Sub
    Private Sub tbRefinement2UnitCost_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement2UnitCost.Enter
        tbRefinement2UnitCost.SelectAll()
    End Sub
    ''' <summary>
    ''' Row 2 unit cost: same steps as row 1's unit cost handler, on row 2's controls.
    ''' </summary>
    Private Sub tbRefinement2UnitCost_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement2UnitCost.ValueChanged
        If StopEvents = True Then
            Return
        End If
        If tbRefinement2Qty.Text <> "." Then
            Try
                Dim UnitCostTemp As Double = CDbl(tbRefinement2UnitCost.Value)
                lbRefinement2ItemCost.Text = String.Format("{0:C}", Math.Round(CDbl(tbRefinement2Qty.Text) * CDbl(tbRefinement2UnitCost.Value), 2))

                Dim aRefinement As New BELMETEC.CALMEVIO.BELMETEC.Refinement
                aRefinement = getRefinementFromOldRefinements(lbRefinement2Name.Text)

                aRefinement.RefinementID = BELMETEC.CALMEVIO.BELMETEC.Refinement.getRefinementID_RefinementName(lbRefinement2Name.Text)
                aRefinement.Quantity = CDbl(tbRefinement2Qty.Text)
                aRefinement.UnitCost = CDbl(tbRefinement2UnitCost.Text.Replace("$", ""))

                Dim _cnt As Integer = 0
                For Each _Refinement As BELMETEC.CALMEVIO.BELMETEC.Refinement In TheRefinements
                    If _Refinement.RefinementID = aRefinement.RefinementID Then
                        TheRefinements.RemoveAt(_cnt)
                        TheRefinements.Add(aRefinement)
                        Exit For
                    End If
                    _cnt += 1
                Next
            Catch Ex As Exception
                StopEvents = True
                tbRefinement2UnitCost.Value = 0
                StopEvents = False
            End Try
        End If
        doCalculations()
    End Sub
    Private Sub tbRefinement3Qty_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement3Qty.Click
        tbRefinement3Qty.SelectAll()
    End Sub
    Private Sub tbRefinement3Qty_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement3Qty.Enter
        tbRefinement3Qty.SelectAll()
    End Sub
    ''' <summary>
    ''' Row 3 quantity: same steps as row 1, using row 3's controls and label name.
    ''' </summary>
    Private Sub tbRefinement3Qty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement3Qty.TextChanged
        If StopEvents = True Then
            Return
        End If
        If tbRefinement3Qty.Text.Trim <> "." Then
            Try
                Dim QtyTemp As Double = CDbl(tbRefinement3Qty.Text)
                lbRefinement3ItemCost.Text = String.Format("{0:C}", Math.Round(QtyTemp * tbRefinement3UnitCost.Value, 2))

                Dim aRefinement As New BELMETEC.CALMEVIO.BELMETEC.Refinement
                aRefinement = getRefinementFromOldRefinements(lbRefinement3Name.Text)

                aRefinement.RefinementID = BELMETEC.CALMEVIO.BELMETEC.Refinement.getRefinementID_RefinementName(lbRefinement3Name.Text)
                aRefinement.Quantity = CDbl(tbRefinement3Qty.Text)
                aRefinement.UnitCost = CDbl(tbRefinement3UnitCost.Text)

                Dim Cnt As Integer = 0
                For Each abc As BELMETEC.CALMEVIO.BELMETEC.Refinement In TheRefinements
                    If abc.RefinementID = aRefinement.RefinementID Then
                        TheRefinements.RemoveAt(Cnt)
                        TheRefinements.Add(aRefinement)
                        Exit For
                    End If
                    Cnt += 1
                Next

                lbRefinement3ItemCost.Visible = True
            Catch Ex As Exception
                StopEvents = True
                tbRefinement3Qty.Text = "0"
                StopEvents = False
            End Try
        End If
        doCalculations()
    End Sub
    Private Sub tbRefinement3UnitCost_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement3UnitCost.Click
        tbRefinement3UnitCost.SelectAll()
    End Sub
    Private Sub tbRefinement3UnitCost_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement3UnitCost.Enter
        tbRefinement3UnitCost.SelectAll()
    End Sub
    ''' <summary>
    ''' Row 3 unit cost: same steps as row 1's unit cost handler, on row 3's controls.
    ''' </summary>
    Private Sub tbRefinement3UnitCost_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement3UnitCost.ValueChanged
        If StopEvents = True Then
            Return
        End If
        If tbRefinement3Qty.Text <> "." Then
            Try
                Dim UnitCostTemp As Double = CDbl(tbRefinement3UnitCost.Value)
                lbRefinement3ItemCost.Text = String.Format("{0:C}", Math.Round(CDbl(tbRefinement3Qty.Text) * CDbl(tbRefinement3UnitCost.Value), 2))

                Dim aRefinement As New BELMETEC.CALMEVIO.BELMETEC.Refinement
                aRefinement = getRefinementFromOldRefinements(lbRefinement3Name.Text)

                aRefinement.RefinementID = BELMETEC.CALMEVIO.BELMETEC.Refinement.getRefinementID_RefinementName(lbRefinement3Name.Text)
                aRefinement.Quantity = CDbl(tbRefinement3Qty.Text)
                aRefinement.UnitCost = CDbl(tbRefinement3UnitCost.Text.Replace("$", ""))

                Dim _cnt As Integer = 0
                For Each _Refinement As BELMETEC.CALMEVIO.BELMETEC.Refinement In TheRefinements
                    If _Refinement.RefinementID = aRefinement.RefinementID Then
                        TheRefinements.RemoveAt(_cnt)
                        TheRefinements.Add(aRefinement)
                        Exit For
                    End If
                    _cnt += 1
                Next
            Catch Ex As Exception
                StopEvents = True
                tbRefinement3UnitCost.Value = 0
                StopEvents = False
            End Try
        End If
        doCalculations()
    End Sub
    ''' <summary>
    ''' Row 4 selects all text on click and on entry like the other rows.
    ''' </summary>
    Private Sub tbRefinement4Qty_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement4Qty.Click
        tbRefinement4Qty.SelectAll()
    End Sub
    Private Sub tbRefinement4Qty_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement4Qty.Enter
        tbRefinement4Qty.SelectAll()
    End Sub

End Class
