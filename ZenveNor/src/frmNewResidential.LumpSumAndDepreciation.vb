' Handles the input events for the third additional refinement (quantity times unit cost), the two
' lump-sum refinement values and the depreciation controls. Each handler writes the accepted value
' into ThisAssessment and then calls doCalculations. Depreciation follows one of two paths, chosen
' by TheDepreciation.DepreciationValueID. For 1 or 2, the cbDepreciation dropdown supplies an
' age-based percentage from CalculateDeprciation or a typed "Other" percentage; any other ID uses
' cbDepreciationRating and a table lookup. The shared fields DepreciationFactor, DepBasedOnAge,
' loadingDepreciation and StopEvents carry state between handlers, and loadingDepreciation
' suppresses validation, stored values and recalculation while depreciation is being loaded.
' Percent text always becomes a factor as (100 - percent) / 100, and checkRoundingPercent nudges
' the percentage breakdown labels so their total lands near 100.
Imports BELMETEC.CALMEVIO.BELMETEC

Partial Public Class frmNewResidential
    Inherits System.Windows.Forms.Form

#Region "LumpSum/AddRefine1&3/DepreciationTab - LumpSum Items, Refine & Price, Deprec"


    Private Sub tbAddRefine3Qty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine3Qty.TextChanged
        ' A lone "." is let through so the user can begin a decimal such as ".5" without the box
        ' being reset to 0 before the digit arrives.
        If tbAddRefine3Qty.Text = "." Then Exit Sub
        Try
            ' The implicit String-to-Double conversion throws for empty or non-numeric text. The
            ' catch then puts "0" in the box and selects it so the next keystroke replaces it.
            ' Setting Text re-raises TextChanged, so this handler runs again with "0".
            Dim theQty As Double = tbAddRefine3Qty.Text
        Catch ex As Exception
            StopEvents = True
            tbAddRefine3Qty.Text = "0"
            tbAddRefine3Qty.SelectAll()
            StopEvents = False
        End Try
        Try
            ' Item cost is quantity times unit cost, rounded to two places and shown as currency.
            ' For example, 3 x 12.50 = 37.5 shows as 37.50 in the current culture's currency. A
            ' failed conversion is swallowed and the label keeps its previous text.
            lbAddRefine3ItemCost.Text = String.Format("{0:C}", Math.Round(CDbl(tbAddRefine3Qty.Text) * Convert.ToDouble(tbAddRefine3UnitCost.Value), 2))
            lbAddRefine3ItemCost.Visible = True
        Catch ex As Exception
        End Try
        ' This runs after the reset above, so the text is numeric by this point.
        ThisAssessment.TheAdditionalAdjustments.AddRefine3Qty = CDbl(tbAddRefine3Qty.Text)

        ' Recalculate the assessment totals after every accepted edit.
        doCalculations()

    End Sub

    ''' <summary>
    ''' Selecting all on click or entry lets a new figure overwrite the old one.
    ''' </summary>
    Private Sub tbAddRefine3UnitCost_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine3UnitCost.Click
        tbAddRefine3UnitCost.SelectAll()
    End Sub
    Private Sub tbAddRefine3UnitCost_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine3UnitCost.Enter
        tbAddRefine3UnitCost.SelectAll()
    End Sub
    Private Sub tbAddRefine3UnitCost_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine3UnitCost.ValueChanged
        ' A unit cost that cannot convert to Double is reset to zero inside StopEvents. The item
        ' cost below is then recomputed from whatever the box holds.
        Try
            Dim theValue As Double = Convert.ToDouble(tbAddRefine3UnitCost.Value)
        Catch ex As Exception
            StopEvents = True
            tbAddRefine3UnitCost.Value = "0"
            StopEvents = False
        End Try
        Try
            lbAddRefine3ItemCost.Text = String.Format("{0:C}", Math.Round(CDbl(tbAddRefine3Qty.Text) * Convert.ToDouble(tbAddRefine3UnitCost.Value), 2))
            lbAddRefine3ItemCost.Visible = True
        Catch ex As Exception
        End Try
        ' The control's text is what gets stored on the assessment for the unit cost.
        ThisAssessment.TheAdditionalAdjustments.AddRefine3UnitCost = tbAddRefine3UnitCost.Text
        doCalculations()
    End Sub
#Region "LumpSum"
    Private Sub tbLumpSumRefine1Name_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLumpSumRefine1Name.Click
        tbLumpSumRefine1Name.SelectAll()
    End Sub
    Private Sub tbLumpSumRefine1Name_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLumpSumRefine1Name.Enter
        tbLumpSumRefine1Name.SelectAll()
    End Sub
    Private Sub tbLumpSumRefine1Name_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLumpSumRefine1Name.Leave
        ' Name checks are delegated to ValidationRules, keyed by the control name string and given
        ' the current assessment.
        ValidationRules.validationCheck(Me, "rtbLumpSumRefine1Name", Nothing, ThisAssessment)
    End Sub

    Private Sub tbLumpSumRefine1Value_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLumpSumRefine1Value.Click
        tbLumpSumRefine1Value.SelectAll()
    End Sub
    Private Sub tbLumpSumRefine1Value_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLumpSumRefine1Value.Enter
        tbLumpSumRefine1Value.SelectAll()
    End Sub
    Private Sub tbLumpSumRefine1Value_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLumpSumRefine1Value.ValueChanged
        ' Same guard as the unit cost: a value that cannot convert to Double is reset to 0 before
        ' it is shown or stored.
        Try
            Dim theValue As Double = Convert.ToDouble(tbLumpSumRefine1Value.Value)
        Catch ex As Exception
            StopEvents = True
            tbLumpSumRefine1Value.Value = 0
            StopEvents = False
        End Try
        ' Unlike the refinement 3 cost, the lump-sum value is shown as currency directly, with no
        ' quantity multiplier and no explicit rounding.
        Me.lbLumpSumRefine1ItemCost.Text = String.Format("{0:C}", tbLumpSumRefine1Value.Value)
        ThisAssessment.TheAdditionalAdjustments.LumpSumRefine1Value = tbLumpSumRefine1Value.Text
        doCalculations()
    End Sub

    Private Sub tbLumpSumRefine2Name_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLumpSumRefine2Name.Click
        tbLumpSumRefine2Name.SelectAll()
    End Sub
    Private Sub tbLumpSumRefine2Name_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLumpSumRefine2Name.Enter
        tbLumpSumRefine2Name.SelectAll()
    End Sub
    Private Sub tbLumpSumRefine2Name_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLumpSumRefine2Name.Leave
        ' Validation for the second lump-sum name, keyed by control name as with the first.
        ValidationRules.validationCheck(Me, "tbLumpSumRefine2Name", Nothing, ThisAssessment)
    End Sub

    Private Sub tbLumpSumRefine2Value_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLumpSumRefine2Value.Click
        tbLumpSumRefine2Value.SelectAll()
    End Sub
    Private Sub tbLumpSumRefine2Value_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLumpSumRefine2Value.Enter
        tbLumpSumRefine2Value.SelectAll()
    End Sub
    Private Sub tbLumpSumRefine2Value_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLumpSumRefine2Value.ValueChanged
        Try
            Dim theValue As Double = Convert.ToDouble(tbLumpSumRefine2Value.Value)
        Catch ex As Exception
            StopEvents = True
            tbLumpSumRefine2Value.Value = 0
            StopEvents = False
        End Try
        ' Mirror of the first lump-sum value handler: show as currency, store on the assessment,
        ' recalculate.
        Me.lbLumpSumRefine2ItemCost.Text = String.Format("{0:C}", tbLumpSumRefine2Value.Value)
        ThisAssessment.TheAdditionalAdjustments.LumpSumRefine2Value = tbLumpSumRefine2Value.Text
        doCalculations()
    End Sub
#End Region
#Region "Depreciation"

    ''' <summary>
    ''' Validating runs when focus leaves the dropdown, so the selection is checked even if it never
    ''' changed.
    ''' </summary>
    Private Sub cbDepreciation_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbDepreciation.Validating
        ValidationRules.validationCheck(Me, "cbDepreciation", Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Marking the wheel event handled keeps scrolling over the closed dropdown from changing its
    ''' selection. The cast assumes WinForms raised MouseWheel with a HandledMouseEventArgs and
    ''' would throw otherwise. MyBase.OnMouseWheel still lets the form see the wheel.
    ''' </summary>
    Public Sub cbDepreciation_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbDepreciation.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim e As HandledMouseEventArgs = m
        e.Handled = True
    End Sub
    Private Sub cbDepreciation_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbDepreciation.SelectedIndexChanged
        ' "Other" unlocks the percent box for manual entry; every other choice makes it read-only.
        If cbDepreciation.Text = "Other" Then
            tbDepreciationPercent.ReadOnly = False
        Else
            tbDepreciationPercent.ReadOnly = True
        End If
        ' While depreciation is loading, only the read-only state is set: no validation, stored
        ' values or recalculation.
        If Not loadingDepreciation Then
            ValidationRules.validationCheck(Me, "cbDepreciation", Nothing, Nothing)
            populateDepreciationPercentage()
            Try
                ' For example, "25 %" becomes "25 " after Replace, CDbl gives 25, and the factor
                ' is (100 - 25) / 100 = 0.75. Empty or non-numeric text gives a factor of 1, which
                ' means no depreciation.
                DepreciationFactor = (100 - CDbl(tbDepreciationPercent.Text.Replace("%", ""))) / 100
            Catch ex As Exception
                DepreciationFactor = 1
            End Try
            ' The stored ID is the raw dropdown index, which PopulateDeprciationDD builds as 0
            ' "Select One...", 1 year-based, 2 "Other". DoDepreciationThingy and
            ' populateDepreciationPercentage test for ID 1 or 2 to pick the dropdown path.
            ThisAssessment.TheDepreciation.DepreciationValueID = cbDepreciation.SelectedIndex
            ThisAssessment.TheDepreciation.DepreciationValue = DepreciationFactor
            doCalculations()
        End If
    End Sub
    Private Sub cbDepreciationRating_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbDepreciationRating.SelectedIndexChanged
        If cbDepreciationRating.Text = "Other" Then
            tbDepreciationPercent.ReadOnly = False
        Else
            tbDepreciationPercent.ReadOnly = True
        End If
        ' Rating index 7 is the manual-entry case: the percent box stays editable and the
        ' explanation controls are shown. Every other rating hides them and fills the percentage
        ' from the table.
        If cbDepreciationRating.SelectedIndex = 7 Then

            Dim justText As String = tbDepreciationPercent.Text

            If justText.Length > 0 Then
                tbDepreciationPercent.Text = justText
            Else
                tbDepreciationPercent.Text = ""
            End If
            tbDepreciationPercent.ReadOnly = False
            lbExplanation.Visible = True
            rtbExplanation.Visible = True
            ' Ask for an explanation only when both the on-screen text and the stored explanation
            ' are empty, and never when No Physical Damage is checked.
            If rtbExplanation.Text.Trim.Length < 1 And ThisAssessment.TheDepreciation.Explanation.Length < 1 Then
                If cbNoPyhsicalDamage.Checked = True Then

                Else
                    theMessage = New frmMessage
                    theMessage.BannerText = "Depreciation Explanation"
                    theMessage.theMessage = "Please enter an explanation for the depreciation."
                    theMessage.ShowDialog()
                    rtbExplanation.Focus()
                End If
            End If
            Try
                ' A zero, negative or unparseable percent is blanked so a positive figure must be
                ' typed. Blanking raises TextChanged, which just copies the empty text to the
                ' label.
                If CDbl(tbDepreciationPercent.Text.Replace("%", "")) <= 0 Then
                    tbDepreciationPercent.Text = ""
                End If
            Catch ex As Exception
                tbDepreciationPercent.Text = ""
            End Try
        Else
            tbDepreciationPercent.ReadOnly = True
            lbExplanation.Visible = False
            rtbExplanation.Visible = False
            ' Clearing the percent box's error before the table lookup keeps a message from an
            ' earlier manual entry from lingering.
            ErrorProvider2.SetError(tbDepreciationPercent, "")

            GetDeprciationBasedOnRatingFromTable()
        End If
        ' As in the dropdown handler, validation, stored values and recalculation are skipped
        ' during loading.
        If Not loadingDepreciation Then
            ValidationRules.validationCheck(Me, "cbDepreciationRating", Nothing, Nothing)
            Try
                DepreciationFactor = (100 - CDbl(tbDepreciationPercent.Text.Replace("%", ""))) / 100
            Catch ex As Exception
                DepreciationFactor = 1
            End Try
            ' The rating path stores the ID from getSelectedIndexForRatingBasedOnValue, not the
            ' raw SelectedIndex used by the dropdown path.
            ThisAssessment.TheDepreciation.DepreciationValueID = getSelectedIndexForRatingBasedOnValue()
            ThisAssessment.TheDepreciation.DepreciationValue = DepreciationFactor
            doCalculations()
        End If
    End Sub
    Public Sub cbDepreciationRating_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbDepreciationRating.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim e As HandledMouseEventArgs = m
        e.Handled = True
    End Sub
    Private Sub tbReferenceDocument_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbReferenceDocument.Leave
        ValidationRules.validationCheck(Me, "tbReferenceDocument", Nothing, ThisAssessment)
    End Sub
    Private Sub cbPublicationDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbPublicationDate.ValueChanged
        ValidationRules.validationCheck(Me, "cbPublicationDate", Nothing, ThisAssessment)
    End Sub
    Private Sub tbDepreciationPercent_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDepreciationPercent.TextChanged
        ' The 1 to 100 range check applies only in manual-entry mode (dropdown "Other" at index 2
        ' or rating index 7) and only when No Physical Damage is unchecked. Trim("%"c) removes a
        ' trailing percent sign only, so "25 %" becomes "25 ", and TryParse accepts the trailing
        ' space. Unparseable text leaves percentageNumber at 0, so it is rejected like "0".
        If (cbDepreciation.SelectedIndex = 2 Or cbDepreciationRating.SelectedIndex = 7) And Me.cbNoPyhsicalDamage.Checked = False Then
            Dim percentageNumber As Double
            Dim JustNumber As String = tbDepreciationPercent.Text.Trim("%"c)
            Double.TryParse(JustNumber, percentageNumber)
            ' An empty box is copied through without a warning. This also covers the re-entry
            ' caused by blanking the text below.
            If tbDepreciationPercent.Text = String.Empty Then
                Me.lbDepreciationPercentOPT.Text = tbDepreciationPercent.Text
            Else
                ' For example, "150" or "0" blanks the box, shows the message and returns focus so
                ' the user must re-enter; "35" is copied to the label.
                If percentageNumber < 1 Or percentageNumber > 100 Then
                    tbDepreciationPercent.Text = String.Empty
                    theMessage = New frmMessage()
                    theMessage.BannerText = "Depreciation Percentage"
                    theMessage.theMessage = "This is not a valid depreciation percentage for a structure that has physical damage. Please try again. (Note: 0% is used for those structures who have been marked as 'No Physical Damage' whose cause of damage was due to flooding.)"
                    theMessage.ShowDialog()
                    tbDepreciationPercent.Focus()
                Else
                    lbDepreciationPercentOPT.Text = tbDepreciationPercent.Text
                End If
            End If
        Else
            lbDepreciationPercentOPT.Text = tbDepreciationPercent.Text
        End If
    End Sub


    ''' <summary>
    ''' On leaving the box outside loading, text that passed validation is normalised to
    ''' "&lt;number&gt; %". For example, "25" goes through CDbl to "25" and is shown as "25 %". The
    ''' factor is then recomputed and stored, but DepreciationValueID is left unchanged.
    ''' </summary>
    Private Sub tbDepreciationPercent_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDepreciationPercent.LostFocus
        If Not loadingDepreciation Then
            ValidationRules.validationCheck(Me, "tbDepreciation", Nothing, Nothing)
            If Me.ErrorProvider2.GetError(Me.tbDepreciationPercent) = "" Then
                Dim temp As String = CDbl(Me.tbDepreciationPercent.Text.Replace("%", ""))
                temp = temp.Replace("%", "") & " %"
                Me.tbDepreciationPercent.Text = temp
            End If
            ' Same conversion as the selection handlers: an unusable percent falls back to a
            ' factor of 1.
            Try
                DepreciationFactor = (100 - CDbl(tbDepreciationPercent.Text.Replace("%", ""))) / 100
            Catch ex As Exception
                DepreciationFactor = 1
            End Try
            ThisAssessment.TheDepreciation.DepreciationValue = DepreciationFactor
            doCalculations()
        End If
    End Sub

#End Region
#End Region
#Region "Commit Tab - Explanation"
    Private Sub rtbExplanation_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbExplanation.Leave
        ' Skipping validation during load keeps the explanation check from firing while saved
        ' values are being put back.
        If Not loadingDepreciation Then
            ValidationRules.validationCheck(Me, "rtbExplanation", Nothing, ThisAssessment)
        End If
    End Sub
#End Region
#Region "Refinement Code"
    ''' <summary>
    ''' Returns the last entry in TheRefinements whose Refinement text equals Name, because the loop
    ''' does not stop at the first match. When nothing matches, a new empty Refinement is returned,
    ''' so callers never receive Nothing.
    ''' </summary>
    Private Function getRefinementFromOldRefinements(ByVal Name As String) As Refinement
        getRefinementFromOldRefinements = New Refinement
        For Each Ref As Refinement In TheRefinements
            If Ref.Refinement = Name Then
                getRefinementFromOldRefinements = Ref
            End If
        Next
    End Function

#End Region
#Region "Newest Depreciation Code"

    ''' <summary>
    ''' Refreshes depreciation after a change that affects it. With no error on
    ''' cbDateOfConstruction, ID 1 or 2 recomputes the age-based percentage and any other ID
    ''' re-reads the rating table. A date error sets DepBasedOnAge to -1, which
    ''' PopulateDeprciationDD shows as "Enter Year of Construction First" and
    ''' populateDepreciationPercentage treats as having no age value.
    ''' </summary>
    Private Sub DoDepreciationThingy()
        If Not loadingDepreciation Then
            If Me.ErrorProvider2.GetError(Me.cbDateOfConstruction).Length < 1 Then
                If ThisAssessment.TheDepreciation.DepreciationValueID = 1 Or ThisAssessment.TheDepreciation.DepreciationValueID = 2 Then
                    CalculateDeprciation()
                Else
                    GetDeprciationBasedOnRatingFromTable()
                End If
            Else
                DepBasedOnAge = -1
            End If
            ' The dropdown path rebuilds its items, which also refreshes the percent; the rating
            ' path only refreshes the percent.
            If ThisAssessment.TheDepreciation.DepreciationValueID = 1 Or ThisAssessment.TheDepreciation.DepreciationValueID = 2 Then
                PopulateDeprciationDD()
            ElseIf Not loadingDepreciation Then
                populateDepreciationPercentage()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the three dropdown items each time so the middle caption reflects whether an
    ''' age-based percentage exists. The previous selection is restored, with -1 mapped to 0.
    ''' Nothing is rebuilt while No Physical Damage is checked.
    ''' </summary>
    Private Sub PopulateDeprciationDD()
        Dim SavedIndex As Integer = cbDepreciation.SelectedIndex
        If SavedIndex = -1 Then
            SavedIndex = 0
        End If
        If Me.cbNoPyhsicalDamage.Checked = False Then
            cbDepreciation.Items.Clear()
            Dim ListItem As New ListItem
            ListItem.Name = "Select One..."

            cbDepreciation.Items.Add(ListItem)
            Dim depreciationListItem As New ListItem()
            If DepBasedOnAge = -1 Then
                depreciationListItem.Name = "Enter Year of Construction First"
            Else
                depreciationListItem.Name = "Based on Year of Construction"
            End If

            cbDepreciation.Items.Add(depreciationListItem)

            Dim depreciationListItem2 As New ListItem()
            depreciationListItem2.Name = "Other"
            cbDepreciation.Items.Add(depreciationListItem2)


            ' Clearing the items resets the index to -1, so this assignment raises
            ' SelectedIndexChanged. Outside loading, that handler also calls
            ' populateDepreciationPercentage. The direct call below is only made when the index
            ' does not change.
            Dim IndexWillChange As Boolean = cbDepreciation.SelectedIndex <> SavedIndex
            cbDepreciation.SelectedIndex = SavedIndex
            If Not loadingDepreciation And Not IndexWillChange Then
                populateDepreciationPercentage()
            End If

        End If
    End Sub
    ''' <summary>
    ''' Fills the percent box and factor from the current selection. When No Physical Damage is
    ''' checked it only shows the explanation controls and leaves the percentage untouched.
    ''' </summary>
    Private Sub populateDepreciationPercentage()
        If Me.cbNoPyhsicalDamage.Checked = False Then
            If Not loadingDepreciation Then
                Dim PercentOfDepreciation As String = ""
                If ThisAssessment.TheDepreciation.DepreciationValueID = 1 Or ThisAssessment.TheDepreciation.DepreciationValueID = 2 Then
                    ' The typed "Other" percentage is captured before the Select so Case 2 can put
                    ' it back.
                    If Me.cbDepreciation.SelectedIndex = 2 Then
                        PercentOfDepreciation = Me.tbDepreciationPercent.Text
                    End If

                    Select Case Me.cbDepreciation.SelectedIndex
                        Case 0
                            Me.tbDepreciationPercent.Text = ""
                            Me.tbDepreciationPercent.ReadOnly = True
                            DepreciationFactor = 1
                            Me.lbExplanation.Visible = False
                            Me.rtbExplanation.Visible = False
                            ErrorProvider2.SetError(Me.tbDepreciationPercent, "")

                        Case 1
                            ' For example, DepBasedOnAge 23 gives "23%" and a factor of (100 - 23)
                            ' / 100 = 0.77. With no age value (0 or -1), the selection is forced
                            ' back to 0, which raises SelectedIndexChanged; outside loading, that
                            ' handler calls this method again.
                            If DepBasedOnAge > 0 Then
                                tbDepreciationPercent.Text = DepBasedOnAge & "%"
                                DepreciationFactor = (100 - CInt(tbDepreciationPercent.Text.Replace("%", ""))) / 100
                            Else
                                tbDepreciationPercent.Text = ""
                                cbDepreciation.SelectedIndex = 0
                            End If
                            tbDepreciationPercent.ReadOnly = True
                            Me.lbExplanation.Visible = False
                            Me.rtbExplanation.Visible = False
                            ErrorProvider2.SetError(Me.tbDepreciationPercent, "")
                        Case 2
                            If PercentOfDepreciation.Length > 0 Then
                                Me.tbDepreciationPercent.Text = PercentOfDepreciation
                            Else
                                tbDepreciationPercent.Text = ""
                            End If
                            Me.tbDepreciationPercent.ReadOnly = False
                            Me.lbExplanation.Visible = True
                            Me.rtbExplanation.Visible = True
                            ' For "Other", prompt for an explanation whenever the explanation box
                            ' is empty and send focus there.
                            If Me.rtbExplanation.Text.Trim.Length < 1 Then
                                theMessage = New frmMessage()
                                theMessage.BannerText = "Depreciation Explanation"
                                theMessage.theMessage = "Please enter an explanation for the depreciation."
                                theMessage.ShowDialog()
                                rtbExplanation.Focus()
                            End If
                    End Select
                    Try
                        ' After any case, a zero, negative or non-numeric percent is blanked; Case
                        ' 0's empty text fails CDbl and stays empty.
                        If CDbl(tbDepreciationPercent.Text.Replace("%", "")) <= 0 Then
                            tbDepreciationPercent.Text = ""
                        End If
                    Catch ex As Exception
                        tbDepreciationPercent.Text = ""
                    End Try

                Else
                    ' Rating path: index 0 clears the percentage, and every other index shows
                    ' DepBasedOnAge to two decimals.
                    Select Case Me.cbDepreciationRating.SelectedIndex
                        Case 0
                            Me.tbDepreciationPercent.Text = ""
                            Me.tbDepreciationPercent.ReadOnly = True
                            DepreciationFactor = 1
                            Me.lbExplanation.Visible = False
                            Me.rtbExplanation.Visible = False
                            ErrorProvider2.SetError(Me.tbDepreciationPercent, "")
                        Case Else
                            If DepBasedOnAge > 0 Then
                                ' For example, 23 becomes "23.00%", and CInt("23.00") gives 23, so
                                ' the factor is 0.77. CInt rounds any fractional part before the
                                ' factor is taken.
                                tbDepreciationPercent.Text = Format(DepBasedOnAge, "0.00") & "%"
                                DepreciationFactor = (100 - CInt(tbDepreciationPercent.Text.Replace("%", ""))) / 100
                            Else
                                tbDepreciationPercent.Text = ""
                                cbDepreciation.SelectedIndex = 0
                            End If
                            tbDepreciationPercent.ReadOnly = True
                            Me.lbExplanation.Visible = False
                            Me.rtbExplanation.Visible = False
                            ErrorProvider2.SetError(Me.tbDepreciationPercent, "")
                    End Select

                End If

            End If


        Else
            Me.lbExplanation.Visible = True
            Me.rtbExplanation.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Age in years is the current year minus the year typed in cbDateOfConstruction, at 1.14
    ''' percentage points per year, rounded to a whole number and capped at 100. For example, 20
    ''' years gives 22.8, which rounds to 23. 87 years gives 99.18, which rounds to 99, and 88 years
    ''' gives 100.32, which is capped to 100. A current or future year leaves 0. CInt throws on
    ''' non-numeric text, so DoDepreciationThingy only calls this when the date box has no error.
    ''' </summary>
    Private Sub CalculateDeprciation()
        Dim years As Integer = 0
        DepBasedOnAge = 0
        Dim Yearsold As Object

        Yearsold = CInt(Me.cbDateOfConstruction.Text.Trim)
        years = CInt(Today.Year - Yearsold)
        If years > 0 Then
            For loopcntr As Integer = 1 To years
                DepBasedOnAge += 1.14
            Next
        End If
        DepBasedOnAge = Math.Round(DepBasedOnAge)
        If DepBasedOnAge > 100 Then
            DepBasedOnAge = 100
        End If
    End Sub
    ''' <summary>
    ''' An index of 0 or below leaves depInfo empty, CDbl fails, and the box is blanked. Otherwise
    ''' the looked-up value is formatted with "0.00%", which multiplies by 100, so a returned "0.25"
    ''' shows as "25.00%".
    ''' </summary>
    Private Sub GetDeprciationBasedOnRatingFromTable()
        Dim depInfo As String = ""
        If Me.cbDepreciationRating.SelectedIndex > 0 Then
            depInfo = Utilities.getDepreciationPercentageForRes(cbDepreciationRating.SelectedIndex)
        End If
        Try
            Me.tbDepreciationPercent.Text = Format(CDbl(depInfo), "0.00%")
        Catch ex As Exception
            Me.tbDepreciationPercent.Text = ""
        End Try
    End Sub

    ''' <summary>
    ''' Adjusts the labels lbPercentBreakdown1 to 12 so their total comes within 0.3 of 100.
    ''' Controls.Find searches nested controls, and missing labels are skipped. It does nothing
    ''' while StopEvents is set. Every present label must hold numeric text, or CDbl throws.
    ''' </summary>
    Private Sub checkRoundingPercent()
        If StopEvents = True Then Exit Sub
        Dim CurrentPercent As Double = 0
        Dim RoundingPercent As Double = 0
        Dim PercentTotal As Double = 0
        Dim IndexOfLargestPercent As Integer = 0

        For loopCntr As Integer = 1 To 12
            Dim cntrlName As String = "lbPercentBreakdown" & loopCntr
            Dim Ctrl() As Control = Controls.Find(cntrlName, True)

            If Ctrl.Length > 0 Then
                Dim PercentCtrl As Label = CType(Ctrl(0), Label)
                PercentTotal += CDbl(PercentCtrl.Text)
            End If
        Next
        ' The difference from 100 is kept to two decimals; for example, labels summing 100.45 give
        ' 0.45. An exact 100 ends here with no changes.
        RoundingPercent = Math.Round(PercentTotal - 100, 2)
        CurrentPercent = 0
        Dim LargestPercentage As Double = 0
        If Not RoundingPercent = 0 Then
            If RoundingPercent > 0 Then
                ' After each percentAdjustment call with the current difference, the labels are
                ' summed again and the largest one is tracked. LargestPercentage is not reset
                ' between passes, so the index keeps the label with the highest value seen in any
                ' pass.
                percentAdjustment(RoundingPercent)
                LargestPercentage = 0
                For loopCntr As Integer = 1 To 12
                    Dim cntrlName As String = "lbPercentBreakdown" & loopCntr
                    Dim Ctrl() As Control = Controls.Find(cntrlName, True)

                    If Ctrl.Length > 0 Then
                        Dim PercentCtrl As Label = CType(Ctrl(0), Label)
                        CurrentPercent += CDbl(PercentCtrl.Text)
                        If LargestPercentage < CDbl(PercentCtrl.Text) Then
                            IndexOfLargestPercent = loopCntr
                            LargestPercentage = CDbl(PercentCtrl.Text)
                        End If
                    End If
                Next
                RoundingPercent = Math.Round(CurrentPercent - 100, 2)
                ' The loop repeats until the remaining rounding difference is inside ±0.3, the
                ' same test as the negative branch below, or until a pass changes nothing because
                ' every label's change rounds away. The last leftover, to two decimals, is then
                ' taken off the largest breakdown label.
                Do Until RoundingPercent < 0.3 And RoundingPercent > -0.3
                    Dim previousPercent As Double = RoundingPercent
                    CurrentPercent = 0

                    percentAdjustment(RoundingPercent)
                    For loopCntr As Integer = 1 To 12
                        Dim cntrlName As String = "lbPercentBreakdown" & loopCntr
                        Dim Ctrl() As Control = Controls.Find(cntrlName, True)

                        If Ctrl.Length > 0 Then
                            Dim PercentCtrl As Label = CType(Ctrl(0), Label)
                            CurrentPercent += CDbl(PercentCtrl.Text)

                            If LargestPercentage < CDbl(PercentCtrl.Text) Then
                                IndexOfLargestPercent = loopCntr
                                LargestPercentage = CDbl(PercentCtrl.Text)
                            End If
                        End If
                    Next
                    RoundingPercent = Math.Round(CurrentPercent - 100, 2)
                    If RoundingPercent = previousPercent Then Exit Do
                Loop
                ' If no label held a positive value, the index stays 0; no lbPercentBreakdown0 is
                ' found, so the Length check skips the final step.
                Dim cntrlName2 As String = "lbPercentBreakdown" & IndexOfLargestPercent

                Dim Ctrl2() As Control = Me.Controls.Find(cntrlName2, True)
                If Ctrl2.Length > 0 Then
                    Dim PercentCtrl2 As Label = CType(Ctrl2(0), Label)
                    ' The leftover is subtracted from the largest label and shown to one decimal;
                    ' for example, 40.0 with a leftover of 0.2 becomes 39.8.
                    PercentCtrl2.Text = Format((CDbl(PercentCtrl2.Text) - RoundingPercent), "0.0")

                End If
            Else
                ' A negative difference gets the same passes; the While form tests the same ±0.3
                ' band as the Until loop above.
                CurrentPercent = 0
                percentAdjustment(RoundingPercent)
                LargestPercentage = 0
                For loopCntr As Integer = 1 To 12
                    Dim cntrlName As String = "lbPercentBreakdown" & loopCntr
                    Dim Ctrl() As Control = Controls.Find(cntrlName, True)

                    If Ctrl.Length > 0 Then
                        Dim PercentCtrl As Label = CType(Ctrl(0), Label)
                        CurrentPercent += CDbl(PercentCtrl.Text)
                        If LargestPercentage < CDbl(PercentCtrl.Text) Then
                            IndexOfLargestPercent = loopCntr
                            LargestPercentage = CDbl(PercentCtrl.Text)
                        End If
                    End If
                Next
                RoundingPercent = Math.Round(CurrentPercent - 100, 2)
                Do While RoundingPercent > 0.3 Or RoundingPercent < -0.3
                    Dim previousPercent As Double = RoundingPercent
                    CurrentPercent = 0
                    percentAdjustment(RoundingPercent)
                    For loopCntr As Integer = 1 To 12
                        Dim cntrlName As String = "lbPercentBreakdown" & loopCntr
                        Dim Ctrl() As Control = Controls.Find(cntrlName, True)

                        If Ctrl.Length > 0 Then
                            Dim PercentCtrl As Label = CType(Ctrl(0), Label)
                            CurrentPercent += CDbl(PercentCtrl.Text)

                            If LargestPercentage < CDbl(PercentCtrl.Text) Then
                                IndexOfLargestPercent = loopCntr
                                LargestPercentage = CDbl(PercentCtrl.Text)
                            End If
                        End If
                    Next
                    RoundingPercent = Math.Round(CurrentPercent - 100, 2)
                    ' Stop when a pass leaves the difference unchanged, so adjustments that round
                    ' away cannot loop forever.
                    If RoundingPercent = previousPercent Then Exit Do
                Loop
                Dim cntrlName2 As String = "lbPercentBreakdown" & IndexOfLargestPercent

                Dim Ctrl2() As Control = Me.Controls.Find(cntrlName2, True)
                If Ctrl2.Length > 0 Then
                    Dim PercentCtrl2 As Label = CType(Ctrl2(0), Label)
                    ' A negative leftover is subtracted, which raises the largest label; for
                    ' example, 30.0 with -0.2 becomes 30.2.
                    PercentCtrl2.Text = Format((CDbl(PercentCtrl2.Text) - RoundingPercent), "0.0")

                End If
            End If
        End If

    End Sub


#End Region


End Class
