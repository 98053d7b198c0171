' Recalculates a residential assessment's cost figures and saves the form's data, working through
' the labels on the form. Each calculation step writes a currency-formatted label, and the next
' step reads that text back with CDbl, so the steps must run in the order doCalculations uses.
' Saving goes from doSave through validation and the error dialog, then runs the store updates in
' bcgWorker's DoWork; RunWorkerCompleted closes the progress popup and reports the result.
' FormClosing compares the InitialData snapshot with the current form data to decide whether to
' prompt, delete records that were never saved, or add the assessment to the parent's last-five
' list.
Imports System.ComponentModel
Imports System.Collections.Specialized
Imports System.Threading.Thread
Imports Microsoft.ApplicationBlocks.ExceptionManagement
Imports BELMETEC

Partial Public Class frmNewResidential
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles CheckedChanged, so it runs both when the button is checked and when it is unchecked;
    ''' StopEvents suppresses it while the form is being filled in code.
    ''' </summary>
    Private Sub rbCommunitysEstimate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCommunitysEstimate.CheckedChanged
        If Not StopEvents Then
            ' Unchecking only sets PreviousDamageCB to 3, while checking recomputes the percent
            ' damaged through GetPercentDamaged.
            If sender.checked = False Then
                PreviousDamageCB = 3
            Else
                GetPercentDamaged()
            End If
        End If
    End Sub

    Private Sub tbPreExistingImprovement_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbPreExistingImprovement.TextChanged
        Try
            ' A percent sign is stripped before parsing, so "15%" stores 15; text that still
            ' cannot be parsed leaves the previous stored value in place.
            ThisAssessment.TheOutputSummary.PreExistingImprovements = CDbl(tbPreExistingImprovement.Text.Replace("%", ""))
        Catch ex As Exception

        End Try
    End Sub

    Private Sub lbPercentDamaged_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbPercentDamaged.TextChanged
        ' Re-running validation for just this label keeps its error-provider state current
        ' whenever a calculation rewrites the text.
        validationCheck(Me, "lbPercentDamaged", Nothing, ThisAssessment)
    End Sub

    Private Sub lbRepairReconstructionOST_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbRepairReconstructionOST.TextChanged
        validationCheck(Me, "lbRepairReconstructionOST", Nothing, ThisAssessment)
    End Sub

    Private Sub lbReplacementCostOST_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbReplacementCostOST.TextChanged
        validationCheck(Me, "lbReplacementCostOST", Nothing, ThisAssessment)
    End Sub


    ''' <summary>
    ''' Order matters: calculateTotalReplacementCostBaseCost reads lbBaseCost and
    ''' lbTotalRefinementCost, calculateComputedCashValue reads the replacement total, and
    ''' calculateTotalEstimatedDamages sums the labels filled by populateDamageValues.
    ''' </summary>
    Private Sub doCalculations()

        If Not StopEvents Then

            calculateBaseCost()
            calculateTotalRefinements()
            calculateTotalReplacementCostBaseCost()
            calculateComputedCashValue()
            populateItemCost()
            populateDamageValues()
            calculateTotalEstimatedDamages()
        End If

    End Sub


    Private Sub calculateBaseCost()
        Try
            ' With the no-physical-damage box checked the base cost is forced to zero currency
            ' rather than computed.
            If Me.cbNoPyhsicalDamage.CheckState = CheckState.Unchecked Then

                Dim TotalSqFt As Double = CDbl(Me.tbTotalSquareFoot.Text)
                Dim BaseCostPerSf As Double
                Dim LocalMult As Double
                BaseCostPerSf = CDbl(tbBaseCostPerSF.Text)
                LocalMult = CDbl(tbLocalMultiplier.Text)

                ' Example: 1,500 sq ft at 100 per sq ft with a local multiplier of 1.1 gives
                ' 165,000, written in the current culture's currency format.
                lbBaseCost.Text = String.Format("{0:C}", (TotalSqFt * BaseCostPerSf * LocalMult))

            Else
                lbBaseCost.Text = String.Format("{0:C}", 0)
            End If

        Catch ex As Exception
            ' Any unparsable input, such as an empty square-foot box, also resets the base cost to
            ' zero currency.
            lbBaseCost.Text = String.Format("{0:C}", 0)
        End Try

    End Sub

    Private Sub calculateTotalRefinements()

        'This group does not have the 12% to the cost of these items.

        Dim TotalQty7 As Double = 0
        Dim UnitCost7 As Double = 0
        Dim Total7 As Double = 0

        Try
            ' Refinement 7 is the only item whose cost is computed here, as quantity times unit
            ' cost; a parse failure makes it count as 0.
            TotalQty7 = CDbl(Me.tbRefinement7Qty.Text)
            UnitCost7 = tbRefinement7UnitCost.Value
            Total7 = TotalQty7 * UnitCost7


        Catch ex As Exception
            Total7 = 0

        End Try

        Try
            ' Each item is rounded to two places before summing, and the sum is then multiplied by
            ' the local multiplier; for example, items of 100.004 and 50 give 150.00, which times
            ' 1.1 is 165.00. If any label fails to parse, lbTotalRefinementCost keeps its previous
            ' text.
            lbTotalRefinementCost.Text = String.Format("{0:C}", (CDbl(tbLocalMultiplier.Text) * (1 * (Math.Round(CDbl(lbRefinement1ItemCost.Text), 2) + Math.Round(CDbl(lbRefinement2ItemCost.Text), 2) + Math.Round(CDbl(lbRefinement3ItemCost.Text), 2) + Math.Round(CDbl(lbRefinement4ItemCost.Text), 2) + Math.Round(CDbl(lbRefinement5ItemCost.Text), 2) + Math.Round(CDbl(lbRefinement6ItemCost.Text), 2) + Math.Round(Total7, 2) + Math.Round(CDbl(lbAddRefine1ItemCost.Text), 2) + Math.Round(CDbl(lbAddRefine2ItemCost.Text), 2) + Math.Round(CDbl(lbAddRefine3ItemCost.Text), 2) + Math.Round(CDbl(lbLumpSumRefine1ItemCost.Text), 2) + Math.Round(CDbl(lbLumpSumRefine2ItemCost.Text), 2)))))

        Catch ex As Exception

        End Try


    End Sub

    Private Sub calculateTotalReplacementCostBaseCost()

        Try
            ' Both totals receive the same value, the refinement total plus the base cost read
            ' back from their currency text and rounded to two places.
            lbTotalReplacementCostBaseCost.Text = String.Format("{0:C}", Math.Round(CDbl(lbTotalRefinementCost.Text) + CDbl(lbBaseCost.Text), 2))
            lbTotalReplacementCost.Text = String.Format("{0:C}", Math.Round(CDbl(lbTotalRefinementCost.Text) + CDbl(lbBaseCost.Text), 2))

        Catch ex As Exception
            lbTotalReplacementCostBaseCost.Text = String.Format("{0:C}", 0)
            lbTotalReplacementCost.Text = String.Format("{0:C}", 0)
        End Try
        Try
            ' Division of doubles does not throw, so a zero square-foot value does not reach the
            ' Catch; it produces NaN or infinity instead.
            lbReplacementCostSqFt.Text = String.Format("{0:C}", Math.Round((CDbl(lbTotalReplacementCostBaseCost.Text) / CDbl(Me.tbTotalSquareFoot.Text)), 2))
        Catch ex As Exception
            lbReplacementCostSqFt.Text = String.Format("{0:C}", 0)
        End Try
        ' A 0/0 division yields NaN, which the currency format writes as the NaN symbol; this
        ' resets that case to zero currency.
        If lbReplacementCostSqFt.Text = "NaN" Then
            lbReplacementCostSqFt.Text = String.Format("{0:C}", 0)
        End If

        ' Formatting a String with {0:C} returns the text unchanged, so this copies the already
        ' formatted total into the OST label.
        lbReplacementCostOST.Text = String.Format("{0:C}", lbTotalReplacementCostBaseCost.Text)
    End Sub

    Private Sub calculateComputedCashValue()
        'Actual Cash Value
        lbComputedCashValue.Text = String.Format("{0:C}", (Math.Round(DepreciationFactor * CDbl(lbTotalReplacementCostBaseCost.Text), 2)))
        Dim ComputedCashValue As Double = Math.Round(CDbl(lbComputedCashValue.Text), 2)
        lbComputedCashValueOST.Text = String.Format("{0:C}", ComputedCashValue)
        ' The preview stores the formatted currency text, not a number.
        ThisAssessment.TheAssessmentPreview.ComputedValue = lbComputedCashValueOST.Text
    End Sub

    Private Sub calculateTotalEstimatedDamages()

        Dim myUnitCostIndex As Integer = 1
        Dim ControlArray() As Control

        ' Labels 1 to 16 are searched through all nested containers, and blank ones are set to "0"
        ' so the CType conversions below do not fail on empty text.
        Do While myUnitCostIndex <= 16

            ControlArray = Me.Controls.Find("lbDamageValues" + CStr(myUnitCostIndex), True)
            If ControlArray.Length > 0 Then
                Dim myLabel As New Label
                myLabel = ControlArray(0)

                If myLabel.Text.Trim.Length = 0 Then
                    myLabel.Text = "0"
                End If
            End If
            myUnitCostIndex = myUnitCostIndex + 1

        Loop

        Try

            ' Only damage labels 1 to 12 are included in the sum.
            lbTotalEstimatedDamages.Text = String.Format("{0:C}", (CType(lbDamageValues1.Text, Double) + CType(lbDamageValues2.Text, Double) + CType(lbDamageValues3.Text, Double) + CType(lbDamageValues4.Text, Double) + CType(lbDamageValues5.Text, Double) + CType(lbDamageValues6.Text, Double) + CType(lbDamageValues7.Text, Double) + CType(lbDamageValues8.Text, Double) + CType(lbDamageValues9.Text, Double) + CType(lbDamageValues10.Text, Double) + CType(lbDamageValues11.Text, Double) + CType(lbDamageValues12.Text, Double)))

            Dim TotalEstimatedDamages As Double = Math.Round(CDbl(lbTotalEstimatedDamages.Text), 2)
            lbComputedDamagesOST.Text = String.Format("{0:C}", TotalEstimatedDamages)
            ' If any label fails to convert, the total, the OST label and the preview all keep
            ' their previous values.
            ThisAssessment.TheAssessmentPreview.ComputedDamage = lbComputedDamagesOST.Text
        Catch ex As Exception

        End Try

    End Sub


    Private Sub frmNewResidential_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' On a hard close none of the comparison runs; the parent's property and assessment
        ' deletion runs directly.
        If Not HardClose Then

            Dim Changed As Boolean = False
            Dim RELOAD As Boolean = True
            Dim rh As DictionaryEntry
            'Compare Existing Data, with the current form data
            NewlyEnteredData.Clear()
            ' The current form values are captured with the same routine that filled InitialData,
            ' so the two tables share keys.
            loadSaveDataIntoHash(Me, NewlyEnteredData)

            'Walk the hashtable and check to see if any changes have been made
            For Each rh In InitialData
                ' Only keys present in InitialData are compared, and the first difference ends the
                ' walk.
                If Not InitialData.Item(rh.Key) = NewlyEnteredData.Item(rh.Key) Then
                    Changed = True
                    Exit For
                End If
            Next

            If Changed Then
                'Yes - Ask if they want to save
                Dim Save As Boolean = False
                Dim VSF As New frmVerifiySave
                ' The dialog's result is ignored; SaveValue alone decides whether to save.
                If VSF.ShowDialog = Windows.Forms.DialogResult.OK Then
                End If
                Save = VSF.SaveValue
                If Save Then
                    ' Cancelling the close keeps the form open while the save runs in the
                    ' background.
                    e.Cancel = True
                    doSave()
                Else
                    'These were not set in MDIParent and will not be delete with the
                    'whole sale deleting of property and assessments
                    If HistoricProperty Is Nothing Then
                        RELOAD = False
                        CALMEVIO.BELMETEC.ThePropertyDB.deleteProperty(PropertyID)
                    End If

                    If HistoricAssessment Is Nothing Then
                        RELOAD = False
                        ' The version-table row is removed before the assessment row itself.
                        CALMEVIO.BELMETEC.Utilities.deleteAssessmentFromSDEVersionTable(AssessmentID)
                        CALMEVIO.BELMETEC.AssessmentDB.DeleteAssessment(AssessmentID)
                    End If

                    Try
                        If RELOAD Then
                            'Add to list box for reload
                            Dim LFA As New CALMEVIO.BELMETEC.LastFiveAssessments
                            LFA.AssessmentID = AssessmentID
                            LFA.PropertyID = ThisProperty.ThePropertyID
                            ' The display text combines the address fields with the inspection
                            ' date.
                            LFA.StreetAddress = tbAddressLine1.Text + " " + tbAddressLine2.Text + " " + cbStreetSuffix.Text + " Assessment of " + cbDateOfInspection.Text
                            LFA.StructureType = "Residential"
                            LFA.ZOrder = 0
                            frmMDIParent.addToLastFive(LFA)
                        End If
                        ' SetCarryOver runs whether or not the entry was added to the list.
                        SetCarryOver()

                    Catch ex As Exception
                        Dim lNameValues As New NameValueCollection
                        lNameValues.Add("Form Name", Me.Name)
                        lNameValues.Add("Date / Time", Now())
                        lNameValues.Add("Stack Trace", ex.StackTrace)
                        lNameValues.Add("The Source", ex.Source)

                        '  Publish the exception
                        ErrorWriter.Publish(ex, lNameValues)
                    End Try
                End If
            Else
                'No - Add To list box for reload
                frmMDIParent.DeletePropertyAndAssessments()
                Dim LFA As New CALMEVIO.BELMETEC.LastFiveAssessments
                LFA.AssessmentID = AssessmentID
                LFA.PropertyID = ThisProperty.ThePropertyID
                LFA.StreetAddress = tbAddressLine1.Text + " " + tbAddressLine2.Text + " " + cbStreetSuffix.Text + " Assessment of " + cbDateOfInspection.Text
                LFA.StructureType = "Residential"
                LFA.ZOrder = 0
                frmMDIParent.addToLastFive(LFA)
                SetCarryOver()

            End If
        Else
            frmMDIParent.DeletePropertyAndAssessments()
        End If

    End Sub

#Region "Save"
    'Tie this to the parent form save button, for outside entry to saving.
    Public Sub SaveFunction()

        'To make sure onChange is triggered
        validationCheck(Me, "", ThisProperty, ThisAssessment)

        ' Recalculating before doSave makes validation and the saved values reflect the current
        ' inputs.
        Me.Cursor = Cursors.WaitCursor
        doCalculations()
        doSave()

        ' Skipped on a hard close, because doSave may already have closed the form. doSave
        ' retakes the snapshot only when it starts the save.
        If Not HardClose Then
            UpdateCustomFields()
        End If

        Me.Cursor = Cursors.Default

    End Sub


    ''' <summary>
    ''' Leaves without saving when validation is rejected in the error dialog or when the worker is
    ''' still busy.
    ''' </summary>
    Private Sub doSave()

        'Call to get percent damaged.
        'CB needs to be set if lbPercentDamaged was set by calculation.
        GetPercentDamaged()
        Dim GO_ON As Boolean = True
        ' All three providers are cleared so the validation pass below reports only errors that
        ' still exist.
        ErrorProvider1.ClearAll()
        ErrorProvider2.ClearAll()
        ErrorProvider3.ClearAll()

        'Do Validation
        validationCheck(Me, "", ThisProperty, ThisAssessment)


        'If there is an error in Error Provider show it.
        If ErrorProvider1.HasErrors Or ErrorProvider2.HasErrors Or ErrorProvider3.HasErrors Then
            ' The error dialog decides both whether the assessment is marked complete and whether
            ' the save may continue.
            Dim ErrorForm As New frmShowErrors
            ErrorForm.theForm = Me
            ErrorForm.loadData()
            If ErrorForm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            End If
            ThisAssessment.IsComplete = ErrorForm.IsComplete
            GO_ON = ErrorForm.isValid
            ErrorForm.Close()

            'A hard close clicked on Saving..
            If HardClose Then
                ' The form is closed here instead of saving, and SaveFunction skips
                ' UpdateCustomFields in this case.
                Me.Close()
                Exit Sub
            End If

        End If

        If Not GO_ON Then
            Exit Sub
        End If
        ' Now that we know we are getting ready to save lets check to see if the bcgWorker is busy
        '   if it is we will wait on telling the user it saved...
        '   so if it is busy, we will cancel the current thread, set our error message then 
        '   show our message...
        If bcgWorker.IsBusy Then
            ' CancelAsync only requests cancellation; this call starts no save, and the user is
            ' asked to try again.
            bcgWorker.CancelAsync()
            If theMessage Is Nothing Then
                theMessage = New frmMessage
            End If
            theMessage.BannerText = "Reading and Resolving Data..."
            theMessage.theMessage = "Please try again..."
            theMessage.ShowDialog()
        Else
            Dim p As Point = Me.PointToScreen(New Point(0, 0))
            ' Centers a 300-pixel area on the form: a form at screen position (100,100) that is
            ' 800 by 600 gives (350,250).
            Dim AddX As Integer = (p.X + (Me.Width / 2)) - 150
            Dim AddY As Integer = (p.Y + (Me.Height / 2)) - 150
            Dim cp As New Point(AddX, AddY)
            popup = New frmProcessing
            popup.BannerText = "Saving Assessment Data..."
            popup.Show()
            popup.Location = cp

            ' DoWork runs on a worker thread; RunWorkerCompleted closes the popup afterwards.
            bcgWorker.RunWorkerAsync()

            InitialData.Clear()
            ' The snapshot is retaken as soon as the save starts, so a later close compares
            ' against the values being saved.
            loadSaveDataIntoHash(Me, InitialData)
        End If

    End Sub


    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bcgWorker.DoWork
        Try
            Dim bChanged As Boolean = False
            Dim assignmentSaved As Boolean = True

            ' The property is written first, then the assessment, refinements and damage items.
            CALMEVIO.BELMETEC.TheProperty.UpdateFullProperty(ThisProperty, Nothing)
            ' Before each assessment update, IsComplete is set from whether ErrorProvider2 holds
            ' errors; bChanged stays False, so the later branches take the last path.
            If HistoricAssessment Is Nothing Then

                If ErrorProvider2.HasErrors Then
                    ThisAssessment.IsComplete = False
                Else
                    ThisAssessment.IsComplete = True
                End If

                CALMEVIO.BELMETEC.Assessment.UpdateAssessment(ThisAssessment)
                UpdateRefinements()

                UpdateDamageItem()
            Else
                If bChanged Then
                    SaveAssessmentOverrides()
                    If ErrorProvider2.HasErrors Then
                        ThisAssessment.IsComplete = False
                    Else
                        ThisAssessment.IsComplete = True
                    End If

                    CALMEVIO.BELMETEC.Assessment.UpdateAssessment(ThisAssessment)
                    UpdateRefinements()
                    UpdateDamageItem()
                Else
                    If ErrorProvider2.HasErrors Then
                        ThisAssessment.IsComplete = False
                    Else
                        ThisAssessment.IsComplete = True
                    End If
                    CALMEVIO.BELMETEC.Assessment.UpdateAssessment(ThisAssessment)
                    UpdateRefinements()
                    UpdateDamageItem()
                End If
            End If
            Dim sf As New CALMEVIO.BELMETEC.SquareFoot
            sf = CALMEVIO.BELMETEC.SquareFoot.getSquareFootForAssessment(AssessmentID, "Assessment")
            ' A square-foot record is added only when none exists yet for this assessment.
            If sf.SquareFootID Is Nothing Then
                WorkingPropertySquareFoot.AssessmentID = AssessmentID
                CALMEVIO.BELMETEC.SquareFoot.AddSquareFootForAssessment(WorkingPropertySquareFoot, AssessmentID, "Assessment")

            End If

            ' Reloading the saved records fills HistoricAssessment and HistoricProperty, so a
            ' later close no longer deletes them as unsaved.
            HistoricAssessment = CALMEVIO.BELMETEC.Assessment.GetAssessment(ThisAssessment.AssessmentID)
            ThisAssessment = CALMEVIO.BELMETEC.Assessment.GetAssessment(HistoricAssessment.AssessmentID)

            HistoricProperty = CALMEVIO.BELMETEC.TheProperty.getTheProperty(ThisProperty.ThePropertyID)
            ThisProperty = CALMEVIO.BELMETEC.TheProperty.getTheProperty(HistoricProperty.ThePropertyID)

            Try
                ' Assignment updates have their own Try; a failure there is published and marks
                ' the save as failed.
                If Not TheAssignment.AssignmentID Is Nothing Then


                    'SetAssignmentStatus
                    Dim AS1 As New CALMEVIO.BELMETEC.AssignmentStatus
                    AS1 = CALMEVIO.BELMETEC.AssignmentStatus.getActiveStatus(TheAssignment.AssignmentID)
                    ' Status is advanced one step at a time up to 4, each call passing the new id
                    ' and the one before it; for example, status 1 writes 2, 3 and 4 in turn.
                    If AS1.AssignmentStatusID < 4 Then
                        If AS1.AssignmentStatusID = 1 Then
                            CALMEVIO.BELMETEC.AssignmentStatusDB.updateStatusToLocal(TheAssignment.AssignmentID, 2, 1, Now.ToString, True)
                            CALMEVIO.BELMETEC.AssignmentStatusDB.updateStatusToLocal(TheAssignment.AssignmentID, 3, 2, Now.ToString, True)
                            CALMEVIO.BELMETEC.AssignmentStatusDB.updateStatusToLocal(TheAssignment.AssignmentID, 4, 3, Now.ToString, True)
                        End If
                        If AS1.AssignmentStatusID = 2 Then
                            CALMEVIO.BELMETEC.AssignmentStatusDB.updateStatusToLocal(TheAssignment.AssignmentID, 3, 2, Now.ToString, True)
                            CALMEVIO.BELMETEC.AssignmentStatus.updateStatus(TheAssignment.AssignmentID, 4, 3, Now.ToString, True)
                        End If
                        If AS1.AssignmentStatusID = 3 Then
                            CALMEVIO.BELMETEC.AssignmentStatusDB.updateStatusToLocal(TheAssignment.AssignmentID, 4, 3, Now.ToString, True)
                        End If

                    End If

                    If Not ErrorProvider2.HasErrors Then
                        ' Status 5 is recorded only when ErrorProvider2 has no errors.
                        CALMEVIO.BELMETEC.AssignmentStatusDB.updateStatusToLocal(TheAssignment.AssignmentID, 5, 4, Now.ToString, True)
                    End If

                    If RelateAssignment Then
                        TheAssignment.AssessmentID = AssessmentID
                        CALMEVIO.BELMETEC.AssignmentDB.AddAssessmentToAssignment(TheAssignment)
                    End If

                End If
            Catch ex As Exception
                ' A failure in the assignment updates does not undo the property and assessment
                ' writes; it only makes the result False.
                assignmentSaved = False
                Dim aNameValues As New NameValueCollection
                aNameValues.Add("Form Name", Me.Name)
                aNameValues.Add("Date / Time", Now())
                aNameValues.Add("Stack Trace", ex.StackTrace)
                aNameValues.Add("The Source", ex.Source)
                ErrorWriter.Publish(ex, aNameValues)
            End Try

            ' Removing the ids from the parent's deletion lists keeps its bulk deletion from
            ' removing records that were just saved.
            Dim theMdiParent As frmMDIParent = Me.ParentForm
            ' We don't want to delete these...
            theMdiParent.deleteAssessment.Remove(ThisAssessment.AssessmentID)
            theMdiParent.deleteProperties.Remove(ThisProperty.ThePropertyID)

            ' The result is True unless the assignment step failed; the outer Catch sets False for
            ' any other failure.
            e.Result = assignmentSaved

        Catch ex As Exception

            Dim lNameValues As New NameValueCollection
            lNameValues.Add("Form Name", Me.Name)
            lNameValues.Add("Date / Time", Now())
            lNameValues.Add("Stack Trace", ex.StackTrace)
            lNameValues.Add("The Source", ex.Source)

            '  Publish the exception
            ErrorWriter.Publish(ex, lNameValues)
            e.Result = False
        End Try

    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bcgWorker.RunWorkerCompleted

        ' The popup was created in doSave before the worker started.
        popup.Close()

        Try
            ' Set all the data for the summary control, 
            ' so when I show it I have data...
            UcSummaryView1.AssessmentID = AssessmentID
            UcSummaryView1.Address = tbAddressLine1.Text + " " + tbAddressLine2.Text + " " + cbStreetSuffix.Text
            UcSummaryView1.City = tbCity.Text
            UcSummaryView1.DamageDate = ThisAssessment.DateOfDamage
            UcSummaryView1.InspectionDate = ThisAssessment.DateOfAssessment
            UcSummaryView1.OwnerName = tbFirstName.Text + " " + tbLastName.Text
            UcSummaryView1.PercentDamaged = ThisAssessment.TheAssessmentPreview.PercentDamaged
            UcSummaryView1.State = cbState.Text
            pnlSummary.Visible = True
            ' Any error while filling the summary is ignored, so the completion message below is
            ' still shown.
            UcSummaryView1.LoadData()
        Catch ex As Exception
        End Try

        ' The message depends only on the worker's result, not on whether the summary loaded.
        If e.Result = True Then
            theMessage = New frmMessage
            theMessage.BannerText = "Add / Edit Residential Structure"
            theMessage.theMessage = "Save Complete"
            theMessage.ShowDialog()
        Else
            theMessage = New frmMessage
            theMessage.BannerText = "Add / Edit Residential Structure"
            theMessage.theMessage = "There was an error, please try again."
            theMessage.ShowDialog()
        End If

    End Sub

#End Region


End Class
