' Calculates and saves a non-residential assessment, working from the form's controls.
' doCalculations chains the cost steps in a fixed order, because each step parses labels that an
' earlier step wrote. The order is base cost, refinement total, replacement cost, cash value, item
' costs with a cents correction, and then damages. Closing compares a snapshot of the entered
' data, kept in InitialData, with a fresh one and offers to save when they differ. doSave
' validates the form, shows a processing popup and hands the database writes to bcgWorker1. The
' worker then reloads the property and assessment and moves any linked assignment's status
' forward.
Imports Infragistics.Documents.Excel
Imports System.Text
Imports System.ComponentModel
Imports BELMETEC.CALMEVIO.BELMETEC
Imports Microsoft.ApplicationBlocks.ExceptionManagement

Partial Public Class frmNewCommercial
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' CheckedChanged fires both on the button being cleared and on the button being set. The
    ''' cleared button stores its source code in PreviousDamageCB: 1 for computed damages, 2 for the
    ''' contractor's estimate, 3 for the community's estimate. The button being set recalculates the
    ''' percent damaged. Nothing happens while StopEvents is True.
    ''' </summary>
    Private Sub rbComputedDamages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbComputedDamages.CheckedChanged
        If StopEvents = True Then
            Exit Sub
        End If
        If sender.checked = False Then
            PreviousDamageCB = 1
            Exit Sub
        End If
        GetPercentDamaged()
    End Sub

    ''' <summary>
    ''' Same pattern as the computed-damages handler, with code 2 for the contractor's estimate when
    ''' this button is cleared.
    ''' </summary>
    Private Sub rbContractorsEstimate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbContractorsEstimate.CheckedChanged
        If StopEvents = True Then
            Exit Sub
        End If
        If sender.checked = False Then
            PreviousDamageCB = 2
            Exit Sub
        End If
        GetPercentDamaged()

    End Sub

    ''' <summary>
    ''' Same pattern, with code 3 for the community's estimate when this button is cleared.
    ''' </summary>
    Private Sub rbCommunitysEstimate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCommunitysEstimate.CheckedChanged
        If StopEvents = True Then
            Exit Sub
        End If
        If sender.checked = False Then
            PreviousDamageCB = 3
            Exit Sub
        End If
        GetPercentDamaged()

    End Sub

    ''' <summary>
    ''' A percent sign is stripped before parsing, so "15%" stores 15. Text that still won't parse
    ''' is ignored, and the previously stored value stays unchanged.
    ''' </summary>
    Private Sub tbPreExistingImprovement_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbPreExistingImprovement.TextChanged
        Try
            ThisAssessment.TheOutputSummary.PreExistingImprovements = CDbl(tbPreExistingImprovement.Text.Replace("%", ""))

            Exit Sub
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Re-runs validation for just this control whenever its text changes, so the error markers
    ''' track the calculated value.
    ''' </summary>
    Private Sub lbPercentDamaged_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbPercentDamaged.TextChanged
        ValidationRules.validationCheckNon(Me, "lbPercentDamaged", ThisProperty, ThisAssessment)
    End Sub

    Private Sub lbRepairReconstructionOST_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbRepairReconstructionOST.TextChanged

        ValidationRules.validationCheckNon(Me, "lbRepairReconstructionOST", ThisProperty, ThisAssessment)

    End Sub

    Private Sub lbReplacementCostOST_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbReplacementCostOST.TextChanged

        ValidationRules.validationCheckNon(Me, "lbReplacementCostOST", ThisProperty, ThisAssessment)

    End Sub
    ''' <summary>
    ''' While StopEvents is True no recalculation happens. The call order is required: the
    ''' replacement total reads the base and refinement labels, the cash value and item costs read
    ''' the replacement totals, and the damage total reads the damage values filled just before it.
    ''' </summary>
    Private Sub doCalculations()
        If StopEvents = True Then
            Exit Sub
        End If
        calculateBaseCost()
        calculateTotalRefinements()
        calculateTotalReplacementCostBaseCost()
        calculateComputedCashValue()
        populateItemCost()
        populateDamageValues()
        calculateTotalEstimatedDamages()
    End Sub
    ''' <summary>
    ''' Base cost is square feet × base cost per square foot × local multiplier. For example, 2,000
    ''' × $50 × 1.1 gives $110,000.00. When no physical damage is checked, or any of the three
    ''' fields won't convert to a number, the label shows $0.00.
    ''' </summary>
    Private Sub calculateBaseCost()
        Try
            If cbNoPyhsicalDamage.CheckState = CheckState.Unchecked Then
                Dim tsf As Double = 0
                Dim bpsf As Double = 0
                Dim localMultiplier As Double = 0
                tsf = tbTotalSquareFoot.Text
                bpsf = tbBaseCostPerSF.Text
                localMultiplier = tbLocalMultiplier.Text
                lbBaseCost.Text = String.Format("{0:C}", tsf * bpsf * localMultiplier)

            Else
                lbBaseCost.Text = String.Format("{0:C}", 0.0)
            End If
        Catch ex As Exception
            lbBaseCost.Text = String.Format("{0:C}", 0.0)
        End Try

    End Sub
    ''' <summary>
    ''' Sums the eleven refinement item-cost labels (six standard, three additional, two lump-sum),
    ''' each rounded to cents, and multiplies the sum by the local multiplier. For example, items
    ''' totalling $1,000 with a multiplier of 1.1 give $1,100.00. If any label won't parse, the
    ''' previous total is left as it was.
    ''' </summary>
    Private Sub calculateTotalRefinements()
        lbTotalRefinementCost.Visible = True

        Try
            lbTotalRefinementCost.Text = String.Format("{0:C}", CDbl(tbLocalMultiplier.Text) * (1 * (Math.Round(CDbl(lbRefinement1ItemCost.Text), 2) + Math.Round(CDbl(lbRefinement2ItemCost.Text), 2) + Math.Round(CDbl(lbRefinement3ItemCost.Text), 2) + Math.Round(CDbl(lbRefinement4ItemCost.Text), 2) + Math.Round(CDbl(lbRefinement5ItemCost.Text), 2) + Math.Round(CDbl(lbRefinement6ItemCost.Text), 2) + Math.Round(CDbl(lbAddRefine1ItemCost.Text), 2) + Math.Round(CDbl(lbAddRefine2ItemCost.Text), 2) + Math.Round(CDbl(lbAddRefine3ItemCost.Text), 2) + Math.Round(CDbl(lbLumpSumRefine1ItemCost.Text), 2) + Math.Round(CDbl(lbLumpSumRefine2ItemCost.Text), 2))))
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Both replacement labels receive the same refinement-plus-base sum. If either input label
    ''' won't parse, both fall back to $0.
    ''' </summary>
    Private Sub calculateTotalReplacementCostBaseCost()
        Try
            lbTotalReplacementCostBaseCost.Text = String.Format("{0:C}", Math.Round(CDbl(lbTotalRefinementCost.Text) + CDbl(lbBaseCost.Text), 2))
            lbTotalReplacementCost.Text = String.Format("{0:C}", Math.Round(CDbl(lbTotalRefinementCost.Text) + CDbl(lbBaseCost.Text), 2))
        Catch ex As Exception
            lbTotalReplacementCostBaseCost.Text = String.Format("{0:C}", 0)
            lbTotalReplacementCost.Text = String.Format("{0:C}", 0)
        End Try

        Try
            ' Cost per square foot is the total divided by square feet, so $110,000 over 2,000 sq
            ' ft gives $55.00. Empty or unparseable square footage falls back to $0. A zero total
            ' over zero square feet yields NaN, which the next check replaces with $0.
            lbReplacementCostSqFt.Text = String.Format("{0:C}", Math.Round(CDbl(lbTotalReplacementCostBaseCost.Text) / CDbl(tbTotalSquareFoot.Text), 2))
        Catch ex As Exception
            lbReplacementCostSqFt.Text = String.Format("{0:C}", 0)

        End Try
        If lbReplacementCostSqFt.Text = "NaN" Then
            lbReplacementCostSqFt.Text = String.Format("{0:C}", 0)
        End If

        lbReplacementCostOST.Text = String.Format("{0:C}", lbTotalReplacementCostBaseCost.Text)
    End Sub
    ''' <summary>
    ''' The cash value is DepreciationFactor × total replacement cost, rounded to cents. For
    ''' example, 0.8 × $110,000 gives $88,000.00. CInt then rounds this to whole dollars for the OST
    ''' label, and that label's text is copied to the assessment preview.
    ''' </summary>
    Private Sub calculateComputedCashValue()

        lbComputedCashValue.Text = String.Format("{0:C}", Math.Round(DepreciationFactor * CDbl((lbTotalReplacementCostBaseCost.Text)), 2))

        Dim CCV = CInt(Math.Round(CDbl(lbComputedCashValue.Text), 2))
        lbComputedCashValueOST.Text = String.Format("{0:C}", CCV)

        ThisAssessment.TheAssessmentPreview.ComputedValue = lbComputedCashValueOST.Text

    End Sub
    ''' <summary>
    ''' Each lbItemCostN, for N from 1 to 7, is its lbRevisedN percentage of the total replacement
    ''' cost. For example, 25 against $110,000 gives $27,500.00. A pair is skipped when either label
    ''' is missing, and an item whose percentage won't parse is set to $0.
    ''' </summary>
    Private Sub populateItemCost()
        Dim lbItemCostName As String
        Dim lbRevisedName As String

        Dim foundControlsCost As Control()
        Dim foundControlsRevised As Control()
        Dim tri As Double
        Try
            tri = CDbl(lbTotalReplacementCost.Text)
        Catch ex As Exception
            tri = 0
            ' If the total cannot be parsed, it is copied from the base-cost total and the whole
            ' pass runs again against that value, but only when that text is numeric; otherwise
            ' the total is taken as 0.
            lbTotalReplacementCost.Text = String.Format("{0:C}", lbTotalReplacementCostBaseCost.Text)
            If IsNumeric(lbTotalReplacementCostBaseCost.Text) Then
                Call populateItemCost()
                Exit Sub
            End If

        End Try

        ' Controls.Find searches nested containers too, because its second argument is True. Only
        ' the first match for each name is used.
        For i = 1 To 7 Step 1
            lbItemCostName = "lbItemCost" & i
            lbRevisedName = "lbRevised" & i
            foundControlsCost = Me.Controls.Find(lbItemCostName, True)
            foundControlsRevised = Me.Controls.Find(lbRevisedName, True)
            If foundControlsCost.Length > 0 And foundControlsRevised.Length > 0 Then
                Dim ObjlbCost As Label = CType(foundControlsCost(0), Label)
                Dim ObjlbRevised As Label = CType(foundControlsRevised(0), Label)
                Try
                    ObjlbCost.Text = String.Format("{0:C}", Math.Round(CDbl(ObjlbRevised.Text) / 100 * tri, 2))
                Catch ex As Exception
                    ObjlbCost.Text = String.Format("{0:C}", 0)
                End Try

            End If
        Next
        'now check the rounding errors
        If tri > 0 Then
            ' Rounding each item to cents can leave the items a few cents away from the total. The
            ' correction only runs when there is a positive total to balance against.
            checkRoundingDollars()
        End If
    End Sub
    ''' <summary>
    ''' Sums the seven item costs and compares the sum with the total replacement cost. The whole
    ''' difference is moved onto a single item so the items add up exactly. Any parse failure
    ''' abandons the correction silently, leaving the items as populateItemCost set them.
    ''' </summary>
    Private Sub checkRoundingDollars()

        Try

            Dim triValue As Double = 0
            Dim listValues As Double = 0
            Dim difference As Double = 0
            Dim lbItemCostName As String
            Dim largestIndex As Integer
            Dim foundControlsCost As Control()
            Dim ObjlbCost As Label
            triValue = CDbl(lbTotalReplacementCost.Text)
            For i = 1 To 7 Step 1
                lbItemCostName = "lbItemCost" & i
                foundControlsCost = Me.Controls.Find(lbItemCostName, True)
                If foundControlsCost.Length > 0 Then
                    ObjlbCost = CType(foundControlsCost(0), Label)
                    listValues = listValues + CDbl(ObjlbCost.Text)
                End If
            Next
            ' The difference is rounded to cents to absorb floating-point noise. For example,
            ' items summing to $100,000.01 against a total of $100,000.00 give 0.01.
            difference = Math.Round(listValues - triValue, 2)
            'if differnce is zero no rounding occured
            If difference = 0 Then
                Exit Sub
            End If

            'subtract from the largest value
            If difference > 0 Then
                ' The loop reuses listValues as the running maximum, starting from item 1, to find
                ' the largest item. That item absorbs the excess, so in the 0.01 example it drops
                ' by one cent.
                Dim foundControlsCostRemove As Control()
                For i = 1 To 7 Step 1
                    Dim objlbCostToRemove As Label
                    Dim objlbCostMax As Label
                    lbItemCostName = "lbItemCost" & i
                    foundControlsCostRemove = Me.Controls.Find(lbItemCostName, True)
                    If foundControlsCostRemove.Length > 0 Then
                        If i = 1 Then
                            objlbCostMax = CType(foundControlsCostRemove(0), Label)
                            largestIndex = i
                            listValues = CDbl(objlbCostMax.Text)
                        Else
                            objlbCostToRemove = CType(foundControlsCostRemove(0), Label)
                            If listValues < CDbl(objlbCostToRemove.Text) Then
                                largestIndex = i
                                listValues = CDbl(objlbCostToRemove.Text)
                            End If
                        End If
                    End If
                Next
                'now adjust the largest value
                Dim removeName As String = "lbItemCost" & largestIndex
                Dim foundControlsRemove As Control()
                foundControlsRemove = Me.Controls.Find(removeName, True)
                If foundControlsRemove.Length > 0 Then
                    Dim objRemove As Label = CType(foundControlsRemove(0), Label)
                    objRemove.Text = String.Format("{0:C}", CDbl(objRemove.Text) - difference)
                End If
            Else
                ' When the items are short, the loop picks the largest item, as above.
                ' Subtracting the negative difference adds the shortfall to it.
                Dim foundControlsCostRemove As Control()
                For i = 1 To 7 Step 1
                    Dim objlbCostToRemove As Label
                    Dim objlbCostMax As Label
                    lbItemCostName = "lbItemCost" & i
                    foundControlsCostRemove = Me.Controls.Find(lbItemCostName, True)
                    If foundControlsCostRemove.Length > 0 Then
                        If i = 1 Then
                            objlbCostMax = CType(foundControlsCostRemove(0), Label)
                            largestIndex = i
                            listValues = CDbl(objlbCostMax.Text)
                        Else
                            objlbCostToRemove = CType(foundControlsCostRemove(0), Label)
                            ' After item 1, a later item replaces the current pick only if it is
                            ' both larger and positive.
                            If listValues < CDbl(objlbCostToRemove.Text) And CDbl(objlbCostToRemove.Text) > 0 Then
                                largestIndex = i
                                listValues = CDbl(objlbCostToRemove.Text)
                            End If
                        End If
                    End If
                Next
                'now adjust the largest value
                Dim removeName As String = "lbItemCost" & largestIndex
                Dim foundControlsRemove As Control()
                foundControlsRemove = Me.Controls.Find(removeName, True)
                If foundControlsRemove.Length > 0 Then
                    Dim objRemove As Label = CType(foundControlsRemove(0), Label)
                    objRemove.Text = String.Format("{0:C}", CDbl(objRemove.Text) - difference)
                End If
            End If

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Blank damage labels among the sixteen are set to "0" so that CDbl does not throw on them.
    ''' The estimated total, however, adds only damage values 1 through 7.
    ''' </summary>
    Private Sub calculateTotalEstimatedDamages()

        Dim lbDamageName As String
        Dim foundControlsCost As Control()
        For i = 1 To 16 Step 1
            lbDamageName = "lbDamageValues" & i
            foundControlsCost = Me.Controls.Find(lbDamageName, True)
            If foundControlsCost.Length > 0 Then
                Dim ObjlbCost As New Label
                ObjlbCost = CType(foundControlsCost(0), Label)
                If ObjlbCost.Text.Trim.Length = 0 Then
                    ObjlbCost.Text = "0"
                End If
            End If
        Next

        Try
            lbTotalEstimatedDamages.Text = String.Format("{0:C}", CDbl(lbDamageValues1.Text) + CDbl(lbDamageValues2.Text) + CDbl(lbDamageValues3.Text) + CDbl(lbDamageValues4.Text) + CDbl(lbDamageValues5.Text) + CDbl(lbDamageValues6.Text) + CDbl(lbDamageValues7.Text))
            ' Rounds the total to whole dollars for the OST label and the assessment preview. If
            ' any of the seven values won't parse, the previous total and preview stay as they
            ' were.
            Dim Number As Integer = System.Convert.ToInt32(Math.Round(New Decimal(CInt(lbTotalEstimatedDamages.Text)), 2))
            lbComputedDamagesOST.Text = String.Format("{0:C}", Number)
            ThisAssessment.TheAssessmentPreview.ComputedDamage = (lbComputedDamagesOST.Text)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' With HardClose set, the parent deletes the pending property and assessments and the form
    ''' closes without any prompt. Otherwise the form's current data is reloaded into
    ''' NewlyEnteredData and compared key by key with the InitialData snapshot. The first mismatch
    ''' marks the form as needing a save.
    ''' </summary>
    Private Sub frmNewNonResidential_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If HardClose = True Then
            frmMDIParent.DeletePropertyAndAssessments()
            Exit Sub
        End If
        RequiresSave = False
        Dim revalidateProperty As Boolean = True
        Dim d As DictionaryEntry
        Dim dictionaryEnumerator As IDictionaryEnumerator
        NewlyEnteredData.Clear()
        loadSaveDataIntoHash(Me, NewlyEnteredData)

        dictionaryEnumerator = InitialData.GetEnumerator()
        While dictionaryEnumerator.MoveNext()
            d = dictionaryEnumerator.Current
            ' Only keys in the InitialData snapshot are compared, so data present only in the new
            ' snapshot does not trigger the prompt.
            If Not (InitialData(d.Key) = NewlyEnteredData(d.Key)) Then
                RequiresSave = True
                Exit While
            End If
        End While
        If RequiresSave Then
            Dim SaveValue As Boolean = False
            'there are unmasked changes so a dialog comes up asking if the assessment is to be saved
            Dim frm As New frmVerifiySave
            If frm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            End If
            SaveValue = frm.SaveValue
            If SaveValue = True Then
                ' Choosing to save cancels this close and starts the save. The form stays open
                ' while the background save runs.
                e.Cancel = True
                Call doSave()
            Else
                'need to remove it from the database and reset the pointer

                If HistoricProperty Is Nothing Then
                    ' Declining to save deletes the property when HistoricProperty is Nothing, and
                    ' the same rule applies to the assessment below. Either deletion also keeps
                    ' the form out of the last-five list, since its records no longer exist.
                    revalidateProperty = False
                    'kill that property
                    Call ThePropertyDB.deleteProperty(PropertyID)
                End If
                If HistoricAssessment Is Nothing Then
                    revalidateProperty = False
                    'kill that assessment
                    Call Utilities.deleteAssessmentFromSDEVersionTable(AssessmentID)
                    Call AssessmentDB.DeleteAssessment(AssessmentID)
                End If

                Try
                    If (revalidateProperty) Then
                        Dim lastFive As New LastFiveAssessments
                        lastFive.AssessmentID = AssessmentID
                        lastFive.PropertyID = ThisProperty.ThePropertyID
                        lastFive.StreetAddress = tbAddressLine1.Text & " " & tbAddressLine2.Text & " " & cbStreetSuffix.Text & " Assessment of " & cbDateOfInspection.Text
                        lastFive.StructureType = "NonResidential"
                        lastFive.ZOrder = 0
                        frmMDIParent.addToLastFive(lastFive)

                    End If
                    ' A failure while updating the last-five list or the carry-over is published
                    ' through ErrorWriter with the form name, time, stack trace and source. The
                    ' close then goes ahead regardless.
                    SetCarryOver()
                Catch ex As Exception


                    'not sure puttng a dialog up here is wise but don't want to bury the error if ever the last five cannot be updated
                    Dim info As New System.Collections.Specialized.NameValueCollection
                    info.Add("Form Name", Me.Name)
                    info.Add("Date / Time", Now())
                    info.Add("Stack Trace", ex.StackTrace)
                    info.Add("The Source", ex.Source)
                    ErrorWriter.Publish(ex, info)
                End Try
                Me.Name = Nothing
            End If
        Else
            ' With no changes detected, the parent still runs its pending delete before this
            ' assessment is added to the top of the last-five list, with ZOrder 0.
            Call frmMDIParent.DeletePropertyAndAssessments()
            Dim lastFive As New LastFiveAssessments
            lastFive.AssessmentID = AssessmentID
            lastFive.PropertyID = ThisProperty.ThePropertyID
            lastFive.StreetAddress = tbAddressLine1.Text & " " & tbAddressLine2.Text & " " & cbStreetSuffix.Text & " Assessment of " & cbDateOfInspection.Text
            lastFive.StructureType = "NonResidential"
            lastFive.ZOrder = 0
            frmMDIParent.addToLastFive(lastFive)

            SetCarryOver()
        End If


    End Sub
    ''' <summary>
    ''' Validates the form, recalculates every derived value and then saves, with a wait cursor
    ''' shown throughout. The custom fields are updated afterwards unless validation triggered a
    ''' hard close.
    ''' </summary>
    Public Sub SaveFunction()
        'the following checks if ErrorProvider1 controls have data. if a value is missing the label pops up telling the user the field is missing
        ValidationRules.validationCheckNon(Me, "", ThisProperty, ThisAssessment)
        Cursor = System.Windows.Forms.Cursors.WaitCursor
        Call doCalculations()

        Call doSave()
        ' doSave retakes the snapshot only when it starts the save, so a later close still sees
        ' the changes of a save that did not start.
        If Not HardClose Then
            Call UpdateCustomFields()
        End If

        Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Copies the combo-box selections into the property and recalculates the percent damaged. All
    ''' three error providers are then cleared and revalidated, so only current errors count. If any
    ''' provider has errors, frmShowErrorsNon decides the assessment's completeness and whether the
    ''' save may continue.
    ''' </summary>
    Private Sub doSave()
        ThisProperty.StructureUseID = CInt(cbUse.SelectedValue)
        ThisProperty.TheAdjustments.SprinklerID = CInt(cbSprinkler.SelectedValue)
        ThisProperty.TheAdjustments.ConveyanceID = CInt(cbConveyance.SelectedValue)
        ThisProperty.StoriesID = CInt(cbStories.SelectedValue)
        GetPercentDamaged()
        Dim saveIsValid As Boolean = True
        ErrorProvider1.ClearAll()

        ErrorProvider2.ClearAll()
        ErrorProvider3.ClearAll()
        ValidationRules.validationCheckNon(Me, "", ThisProperty, ThisAssessment)
        If ErrorProvider1.HasErrors() Or ErrorProvider2.HasErrors() Or ErrorProvider3.HasErrors() Then
            Dim showErrorsNonRes As New frmShowErrorsNon
            showErrorsNonRes.theForm = Me
            showErrorsNonRes.loadData()
            If showErrorsNonRes.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            End If
            ThisAssessment.IsComplete = showErrorsNonRes.IsComplete
            saveIsValid = showErrorsNonRes.isValid
            showErrorsNonRes.Close()
            ' The errors dialog can request a hard close. In that case the form closes here
            ' instead of saving, and FormClosing takes the HardClose path.
            If HardClose = True Then
                Me.Close()
                Exit Sub
            End If
        End If

        If saveIsValid = False Then
            Exit Sub
        End If
        'only kick off the background worker if it is not busy
        If bcgWorker1.IsBusy Then
            bcgWorker1.CancelAsync()
            theMessage.BannerText = "Reading and Resolving Data..."
            theMessage.theMessage = "Please try again..."
            theMessage.ShowDialog()

        Else

            'open waiting form
            Dim pntOldLocation As New Point(0, 0)
            Dim newPointDefault As Point = Me.PointToScreen(pntOldLocation)
            ' Centres the 300-pixel processing popup over the form in screen coordinates. For
            ' example, a form at (100, 100) that is 800 × 600 gives a popup at (350, 250).
            Dim newPointX As Integer = newPointDefault.X + (Me.Width / 2) - (300 / 2)
            Dim newPointY As Integer = newPointDefault.Y + (Me.Height / 2) - (300 / 2)

            Dim newLocation As Point = New Point(newPointX, newPointY)


            popup = New frmProcessing
            popup.BannerText = "Saving Assessment Data..."
            popup.Show()


            popup.Location = newLocation



            Me.bcgWorker1.RunWorkerAsync()
            ' The snapshot is retaken as soon as the worker starts, without waiting for its
            ' result. A later close therefore compares against the data as it was submitted.
            Call InitialData.Clear()
            Call loadSaveDataIntoHash(Me, InitialData)
        End If

    End Sub

    ''' <summary>
    ''' Runs on the worker thread. It writes the property, then the assessment with its refinements
    ''' and damage items, then square footage, and then reloads both records. e.Result is True
    ''' unless the assignment step or the save itself failed.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bcgWorker1.DoWork

        Try
            Dim doActivity As Boolean = False
            Dim assignmentSaved As Boolean = True
            TheProperty.UpdateFullProperty(ThisProperty, Nothing)
            If HistoricAssessment Is Nothing Then
                ' Completeness for the stored assessment follows only ErrorProvider2's errors.
                If ErrorProvider2.HasErrors = True Then
                    ThisAssessment.IsComplete = False
                Else
                    ThisAssessment.IsComplete = True
                End If
                Assessment.UpdateAssessment(ThisAssessment)
                UpdateRefinements()
                UpdateDamageItem()

            Else

                If doActivity = True Then

                    ' Assessment overrides are saved only on this path, before the assessment
                    ' update.
                    SaveAssessmentOverrides()
                    If ErrorProvider2.HasErrors = True Then
                        ThisAssessment.IsComplete = False
                    Else
                        ThisAssessment.IsComplete = True
                    End If
                    Assessment.UpdateAssessment(ThisAssessment)

                    UpdateRefinements()
                    UpdateDamageItem()

                Else
                    If ErrorProvider2.HasErrors = True Then
                        ThisAssessment.IsComplete = False
                    Else
                        ThisAssessment.IsComplete = True
                    End If
                    Assessment.UpdateAssessment(ThisAssessment)

                    UpdateRefinements()
                    UpdateDamageItem()

                End If
            End If
            'handle square footage
            Dim existingSF As New SquareFoot
            ' A square-footage record is added only when the assessment has none yet. An existing
            ' record is left untouched.
            existingSF = SquareFoot.getSquareFootForAssessment(AssessmentID, "Assessment")
            If existingSF.SquareFootID Is Nothing Then
                WorkingPropertySquareFoot.AssessmentID = AssessmentID
                SquareFoot.AddSquareFootForAssessment(WorkingPropertySquareFoot, AssessmentID, "Assessment")

            End If
            ' The assessment and property are both reloaded from the database after saving.
            ' HistoricAssessment and HistoricProperty then hold stored records, and ThisAssessment
            ' and ThisProperty hold fresh copies loaded by the same IDs.
            HistoricAssessment = Assessment.GetAssessment(ThisAssessment.AssessmentID)
            ThisAssessment = Assessment.GetAssessment(HistoricAssessment.AssessmentID)

            HistoricProperty = TheProperty.getTheProperty(ThisProperty.ThePropertyID)
            ThisProperty = TheProperty.getTheProperty(HistoricProperty.ThePropertyID)

            'check if property comes from assignment
            Try
                If Not TheAssignment.AssignmentID Is Nothing Then

                    'for now always go back to the assigned status. if have been assigned it is never changed from the assigned status until power user assigns back
                    'this will eliminate confusion about why the status is at complete and waiting for final completion and re-assigning
                    Dim status As New AssignmentStatus
                    ' An assignment whose active status is below 4 is stepped forward one status
                    ' at a time, recording each step up to 4. From status 1 that means three
                    ' updates (1→2, 2→3, 3→4), from 2 it means two, and from 3 just one.
                    status = AssignmentStatus.getActiveStatus(TheAssignment.AssignmentID)
                    Select Case status.AssignmentStatusID
                        Case Is < 4


                            Select Case status.AssignmentStatusID
                                Case 1

                                    AssignmentStatusDB.updateStatusToLocal(TheAssignment.AssignmentID, 2, 1, Now.ToString(), True)
                                    AssignmentStatusDB.updateStatusToLocal(TheAssignment.AssignmentID, 3, 2, Now.ToString(), True)
                                    AssignmentStatusDB.updateStatusToLocal(TheAssignment.AssignmentID, 4, 3, Now.ToString(), True)
                                Case 2

                                    AssignmentStatusDB.updateStatusToLocal(TheAssignment.AssignmentID, 3, 2, Now.ToString(), True)
                                    ' Unlike the other steps, the 3→4 step for status 2 goes
                                    ' through AssignmentStatus.updateStatus rather than the local
                                    ' status update.
                                    AssignmentStatus.updateStatus(TheAssignment.AssignmentID, 4, 3, Now.ToString(), True)
                                Case 3

                                    AssignmentStatusDB.updateStatusToLocal(TheAssignment.AssignmentID, 4, 3, Now.ToString(), True)
                                Case Else
                                    'just in case
                            End Select


                    End Select

                    ' Only an assessment free of ErrorProvider2 errors moves its assignment on to
                    ' status 5.
                    If ErrorProvider2.HasErrors = False Then
                        'go to complete but don't go complete
                        AssignmentStatusDB.updateStatusToLocal(TheAssignment.AssignmentID, 5, 4, Now.ToString(), True)

                    End If
                    'relate this assessment to the assignment
                    If RelateAssignment = True Then
                        TheAssignment.AssessmentID = AssessmentID
                        AssignmentDB.AddAssessmentToAssignment(TheAssignment)
                    End If
                End If
            Catch ex As Exception
                ' A failure in the assignment step is published and reported as False, while the
                ' saved property and assessment stay saved.
                assignmentSaved = False
                Dim info As New System.Collections.Specialized.NameValueCollection
                info.Add("Form Name", Me.Name)
                info.Add("Date / Time", Now())
                info.Add("Stack Trace", ex.StackTrace)
                info.Add("The Source", ex.Source)
                ErrorWriter.Publish(ex, info)
            End Try
            Dim pm As frmMDIParent = CType(Me.ParentForm, frmMDIParent)
            ' Removing both IDs from the parent's pending-delete lists keeps the parent from
            ' deleting the records just saved.
            pm.deleteAssessment.Remove(ThisAssessment.AssessmentID)
            pm.deleteProperties.Remove(ThisProperty.ThePropertyID)
            e.Result = assignmentSaved
        Catch ex As Exception

            Dim info As New System.Collections.Specialized.NameValueCollection
            info.Add("Form Name", Me.Name)
            info.Add("Date / Time", Now())
            info.Add("Stack Trace", ex.StackTrace)
            info.Add("The Source", ex.Source)
            ErrorWriter.Publish(ex, info)
            ' Any failure earlier in the save is published with the form details, and False is
            ' reported as the result.
            e.Result = False
        End Try




    End Sub


End Class
