' Handles the additional-refinement, lump-sum and depreciation controls of the commercial
' assessment form and turns their entries into values on ThisAssessment and into form fields that
' doCalculations reads. Quantity and cost handlers reset bad input to zero, refresh a currency
' label, then store the value and recalculate. Depreciation runs as a chain: DoDepreciationThingy
' works out an age-based percentage, PopulateDeprciationDD rebuilds the dropdown, and
' populateDepreciationPercentage fills the percent box for the chosen entry. The selection and
' percent-box handlers turn that percentage into DepreciationFactor. The Code region loads
' refinements and damage items for the GroupID that getGroupID finds from the stories and use
' dropdowns.
Imports BELMETEC
Imports BELMETEC.CALMEVIO.BELMETEC

Partial Public Class frmNewCommercial
    Inherits System.Windows.Forms.Form

#Region "Controls"
#Region "Additional Adjustments Control Events"

#Region "Addition Refinement 1"
    ''' <summary>
    ''' A lone "." is skipped so a decimal like ".5" can be typed without being reset; while the
    ''' text is "." nothing is validated, displayed or stored.
    ''' </summary>
    Private Sub tbAddRefine1Qty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine1Qty.TextChanged
        If tbAddRefine1Qty.Text <> "." Then
            Try
                ' Parses only to test the text; an empty or non-numeric entry throws and drops to
                ' the reset below.
                Dim test = CDbl(tbAddRefine1Qty.Text)
            Catch ex As Exception
                ' StopEvents is True only while the text is reset; this handler does not test it,
                ' so the reset raises TextChanged again with "0", which parses.
                StopEvents = True
                tbAddRefine1Qty.Text = "0"
                tbAddRefine1Qty.SelectAll()
                StopEvents = False
            End Try
            Try
                ' Item cost is quantity times unit cost, rounded to two places and shown in the
                ' current culture's currency format, e.g. 2.5 × 10.10 = 25.25. Any failure is
                ' swallowed and the label keeps its old text.
                lbAddRefine1ItemCost.Text = String.Format("{0:C}", Math.Round((CDbl(tbAddRefine1Qty.Text) * Convert.ToDouble(tbAddRefine1UnitCost.Value)), 2))
                lbAddRefine1ItemCost.Visible = True
            Catch ex As Exception

            End Try
            ' Here the quantity is stored before doCalculations runs; the refinement 2 and 3
            ' handlers recalculate first and store afterwards.
            ThisAssessment.TheAdditionalAdjustments.AddRefine1Qty = CDbl(tbAddRefine1Qty.Text)
            doCalculations()
        End If
    End Sub
    Private Sub tbAddRefine1UnitCost_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine1UnitCost.Click
        tbAddRefine1UnitCost.SelectAll()
    End Sub
    Private Sub tbAddRefine1UnitCost_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine1UnitCost.Enter
        tbAddRefine1UnitCost.SelectAll()
    End Sub

    ''' <summary>
    ''' Unlike the quantity handler, there is no "." guard, because the value comes from the
    ''' control's Value property and not from raw text.
    ''' </summary>
    Private Sub tbAddRefine1UnitCost_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbAddRefine1UnitCost.ValueChanged
        Try
            Dim paramValue As Double = Convert.ToDouble(tbAddRefine1UnitCost.Value)
        Catch ex As Exception
            StopEvents = True
            ' The string "0" goes through Value's own conversion; the lump-sum handlers assign the
            ' number 0 instead.
            tbAddRefine1UnitCost.Value = "0"
            StopEvents = False
        End Try
        Try
            ' Still reads the quantity box as text, so if it holds "." the CDbl throws and the
            ' label is left unchanged.
            lbAddRefine1ItemCost.Text = String.Format("{0:C}", Math.Round((CDbl(tbAddRefine1Qty.Text) * Convert.ToDouble(tbAddRefine1UnitCost.Value)), 2))
            lbAddRefine1ItemCost.Visible = True
        Catch ex As Exception

        End Try
        doCalculations()

        ' The unit cost is stored after doCalculations, so that run sees whatever unit cost
        ' ThisAssessment held before.
        ThisAssessment.TheAdditionalAdjustments.AddRefine1UnitCost = Convert.ToDouble(tbAddRefine1UnitCost.Value)

    End Sub
#End Region
#Region "Additional Refinement 2"
    Private Sub tbAddRefine2Name_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine2Name.Click
        tbAddRefine2Name.SelectAll()
    End Sub
    Private Sub tbAddRefine2Name_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine2Name.Enter
        tbAddRefine2Name.SelectAll()
    End Sub
    Private Sub tbAddRefine2Name_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine2Name.Leave
        ' The control name is passed as a string key, and ThisAssessment goes along with it.
        ValidationRules.validationCheckNon(Me, "tbAddRefine2Name", Nothing, ThisAssessment)
    End Sub

    Private Sub tbAddRefine2Qty_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine2Qty.Click
        tbAddRefine2Qty.SelectAll()
    End Sub
    Private Sub tbAddRefine2Qty_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine2Qty.Enter
        tbAddRefine2Qty.SelectAll()
    End Sub
    ''' <summary>
    ''' Follows the refinement 1 quantity logic; only the store-versus-recalculate order differs.
    ''' </summary>
    Private Sub tbAddRefine2Qty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine2Qty.TextChanged
        If tbAddRefine2Qty.Text <> "." Then
            Try
                Dim test = CDbl(tbAddRefine2Qty.Text)
            Catch ex As Exception
                StopEvents = True
                tbAddRefine2Qty.Text = "0"
                tbAddRefine2Qty.SelectAll()
                StopEvents = False
            End Try
            Try
                lbAddRefine2ItemCost.Text = String.Format("{0:C}", Math.Round((CDbl(tbAddRefine2Qty.Text) * Convert.ToDouble(tbAddRefine2UnitCost.Value)), 2))
                lbAddRefine2ItemCost.Visible = True
            Catch ex As Exception

            End Try
            doCalculations()

            ' Stored after doCalculations has already run with the earlier quantity in
            ' ThisAssessment.
            ThisAssessment.TheAdditionalAdjustments.AddRefine2Qty = CDbl(tbAddRefine2Qty.Text)
        End If
    End Sub

    Private Sub tbAddRefine2UnitCost_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine2UnitCost.Click
        tbAddRefine2UnitCost.SelectAll()
    End Sub
    Private Sub tbAddRefine2UnitCost_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine2UnitCost.Enter
        tbAddRefine2UnitCost.SelectAll()
    End Sub

    Private Sub tbAddRefine2UnitCost_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbAddRefine2UnitCost.ValueChanged
        Try
            Dim paramValue As Double = Convert.ToDouble(tbAddRefine2UnitCost.Value)
        Catch ex As Exception
            StopEvents = True
            tbAddRefine2UnitCost.Value = "0"
            StopEvents = False
        End Try
        Try
            lbAddRefine2ItemCost.Text = String.Format("{0:C}", Math.Round((CDbl(tbAddRefine2Qty.Text) * Convert.ToDouble(tbAddRefine2UnitCost.Value)), 2))
            lbAddRefine2ItemCost.Visible = True
        Catch ex As Exception

        End Try
        doCalculations()

        ThisAssessment.TheAdditionalAdjustments.AddRefine2UnitCost = Convert.ToDouble(tbAddRefine2UnitCost.Value)

    End Sub

#End Region
#Region "Additional Refinement 3"
    Private Sub tbAddRefine3Name_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine3Name.Click
        tbAddRefine3Name.SelectAll()
    End Sub
    Private Sub tbAddRefine3Name_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine3Name.Enter
        tbAddRefine3Name.SelectAll()
    End Sub
    Private Sub tbAddRefine3Name_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine3Name.Leave
        ValidationRules.validationCheckNon(Me, "tbAddRefine3Name", Nothing, ThisAssessment)
    End Sub
    Private Sub tbAddRefine3Qty_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine3Qty.Click
        tbAddRefine3Qty.SelectAll()
    End Sub
    Private Sub tbAddRefine3Qty_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine3Qty.Enter
        tbAddRefine3Qty.SelectAll()
    End Sub

    ''' <summary>
    ''' Same flow as refinement 2: validate, show item cost, recalculate, then store.
    ''' </summary>
    Private Sub tbAddRefine3Qty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine3Qty.TextChanged
        If tbAddRefine3Qty.Text <> "." Then
            Try
                Dim test = CDbl(tbAddRefine3Qty.Text)
            Catch ex As Exception
                StopEvents = True
                tbAddRefine3Qty.Text = "0"
                tbAddRefine3Qty.SelectAll()
                StopEvents = False
            End Try
            Try
                lbAddRefine3ItemCost.Text = String.Format("{0:C}", Math.Round((CDbl(tbAddRefine3Qty.Text) * Convert.ToDouble(tbAddRefine3UnitCost.Value)), 2))
                lbAddRefine3ItemCost.Visible = True
            Catch ex As Exception

            End Try
            doCalculations()

            ThisAssessment.TheAdditionalAdjustments.AddRefine3Qty = CDbl(tbAddRefine3Qty.Text)
        End If
    End Sub

    Private Sub tbAddRefine3UnitCost_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine3UnitCost.Click
        tbAddRefine3UnitCost.SelectAll()
    End Sub
    Private Sub tbAddRefine3UnitCost_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine3UnitCost.Enter
        tbAddRefine3UnitCost.SelectAll()
    End Sub

    ''' <summary>
    ''' Same flow as the other unit-cost handlers, including storing after the recalculation.
    ''' </summary>
    Private Sub tbAddRefine3UnitCost_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbAddRefine3UnitCost.ValueChanged
        Try
            Dim paramValue As Double = Convert.ToDouble(tbAddRefine3UnitCost.Value)
        Catch ex As Exception
            StopEvents = True
            tbAddRefine3UnitCost.Value = "0"
            StopEvents = False
        End Try
        Try
            lbAddRefine3ItemCost.Text = String.Format("{0:C}", Math.Round((CDbl(tbAddRefine3Qty.Text) * Convert.ToDouble(tbAddRefine3UnitCost.Value)), 2))
            lbAddRefine3ItemCost.Visible = True
        Catch ex As Exception

        End Try
        doCalculations()

        ThisAssessment.TheAdditionalAdjustments.AddRefine3UnitCost = Convert.ToDouble(tbAddRefine3UnitCost.Value)

    End Sub
#End Region
#Region "Lump Sum 1"
    Private Sub tbLumpSumRefine1Name_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLumpSumRefine1Name.Click
        Me.tbLumpSumRefine1Name.SelectAll()
    End Sub
    Private Sub tbLumpSumRefine1Name_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLumpSumRefine1Name.Enter
        Me.tbLumpSumRefine1Name.SelectAll()
    End Sub
    Private Sub tbLumpSumRefine1Name_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLumpSumRefine1Name.Leave
        ValidationRules.validationCheckNon(Me, "tbLumpSumRefine1Name", Nothing, ThisAssessment)

    End Sub
    Private Sub tbLumpSumRefine1Value_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLumpSumRefine1Value.Click
        tbLumpSumRefine1Value.SelectAll()
    End Sub
    Private Sub tbLumpSumRefine1Value_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLumpSumRefine1Value.Enter
        tbLumpSumRefine1Value.SelectAll()
    End Sub

    ''' <summary>
    ''' A lump sum has no quantity, so the label shows the raw value as currency with no rounding
    ''' step.
    ''' </summary>
    Private Sub tbLumpSumRefine1Value_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbLumpSumRefine1Value.ValueChanged
        Try
            Dim paramValue As Double = Convert.ToDouble(tbLumpSumRefine1Value.Value)
        Catch ex As Exception
            StopEvents = True
            tbLumpSumRefine1Value.Value = 0
            StopEvents = False
        End Try
        ' String.Format receives Value as it stands, so the label shows it exactly as the control
        ' reports it.
        lbLumpSumRefine1ItemCost.Text = String.Format("{0:C}", Me.tbLumpSumRefine1Value.Value)
        doCalculations()
        ' Stored after doCalculations, like the refinement unit costs.
        ThisAssessment.TheAdditionalAdjustments.LumpSumRefine1Value = Convert.ToDouble(tbLumpSumRefine1Value.Value)
    End Sub

#End Region
#Region "Lump Sum 2"
    Private Sub tbLumpSumRefine2Name_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLumpSumRefine2Name.Click
        tbLumpSumRefine2Name.SelectAll()
    End Sub
    Private Sub tbLumpSumRefine2Name_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLumpSumRefine2Name.Enter
        tbLumpSumRefine2Name.SelectAll()
    End Sub
    Private Sub tbLumpSumRefine2Name_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLumpSumRefine2Name.Leave
        ValidationRules.validationCheckNon(Me, "tbLumpSumRefine2Name", Nothing, ThisAssessment)

    End Sub

    Private Sub tbLumpSumRefine2Value_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLumpSumRefine2Value.Click
        tbLumpSumRefine2Value.SelectAll()
    End Sub
    Private Sub tbLumpSumRefine2Value_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLumpSumRefine2Value.Enter
        tbLumpSumRefine2Value.SelectAll()
    End Sub

    ''' <summary>
    ''' Same as lump sum 1: reset on a failed conversion, show currency, recalculate, store.
    ''' </summary>
    Private Sub tbLumpSumRefine2Value_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbLumpSumRefine2Value.ValueChanged
        Try
            Dim paramValue As Double = Convert.ToDouble(tbLumpSumRefine2Value.Value)
        Catch ex As Exception
            StopEvents = True
            tbLumpSumRefine2Value.Value = 0
            StopEvents = False
        End Try
        lbLumpSumRefine2ItemCost.Text = String.Format("{0:C}", Me.tbLumpSumRefine2Value.Value)
        doCalculations()
        ThisAssessment.TheAdditionalAdjustments.LumpSumRefine2Value = Convert.ToDouble(tbLumpSumRefine2Value.Value)
    End Sub
#End Region

#End Region

#Region "Depreciation Control Events"

    Private Sub cbDepreciation_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbDepreciation.Validating
        ' Passes Nothing where the other checks pass ThisAssessment.
        ValidationRules.validationCheckNon(Me, "cbDepreciation", Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Calls the form's OnMouseWheel, then marks the wheel event handled so the combo box does not
    ''' step its own selection while the user scrolls the form.
    ''' </summary>
    Sub cbDepreciation_MouseWheel(ByVal sender As System.Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbDepreciation.MouseWheel
        MyBase.OnMouseWheel(m)
        ' WinForms supplies HandledMouseEventArgs for MouseWheel, so the cast holds for this
        ' event.
        Dim handledMouseEvent As HandledMouseEventArgs = CType(m, HandledMouseEventArgs)
        handledMouseEvent.Handled = True
    End Sub

    Private Sub cbDepreciation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDepreciation.SelectedIndexChanged
        ' Only the "Other" entry lets the user type a percentage; the other two entries fill it
        ' in.
        If cbDepreciation.Text = "Other" Then
            tbDepreciationPercent.ReadOnly = False
        Else
            tbDepreciationPercent.ReadOnly = True
        End If
        ' While loadingDepreciation is set, only the read-only state changes, so stored values are
        ' not overwritten during a load.
        If loadingDepreciation = False Then
            ValidationRules.validationCheckNon(Me, "cbDepreciation", Nothing, Nothing)
            ' Must run before the factor is read, because it rewrites or clears the percent box
            ' for the new selection.
            populateDepreciationPercentage()
            Try
                ' Turns a percentage into a remaining-value multiplier: "25 %" gives (100 − 25) /
                ' 100 = 0.75. An empty box throws, and the fallback factor of 1.0 means no
                ' depreciation.
                DepreciationFactor = (100 - CDbl(tbDepreciationPercent.Text.Replace("%", ""))) / 100
            Catch ex As Exception
                DepreciationFactor = 1.0
            End Try
            ' The dropdown index is stored as the ID, so it relies on the item order set in
            ' PopulateDeprciationDD.
            ThisAssessment.TheDepreciation.DepreciationValueID = Me.cbDepreciation.SelectedIndex
            ThisAssessment.TheDepreciation.DepreciationValue = DepreciationFactor
            doCalculations()
        End If
    End Sub

    Private Sub tbDepreciationPercent_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDepreciationPercent.TextChanged
        ' The 1–100 range check applies only when "Other" is selected (index 2) or the rating
        ' dropdown is at index 7, and only for a structure with physical damage.
        If (cbDepreciation.SelectedIndex = 2 Or cbDepreciationRating.SelectedIndex = 7) And Not cbNoPyhsicalDamage.Checked Then
            Dim test As String = tbDepreciationPercent.Text
            Dim val As Double
            ' Trim removes "%" only from the ends; the space left in "25 %" is accepted by
            ' Double.TryParse. A failed parse leaves val at 0, which the range check rejects.
            Double.TryParse(test.Trim(New Char() {"%"c}), val)
            If tbDepreciationPercent.Text = String.Empty Then
                ' An empty box is allowed here, so clearing the text below passes through this
                ' branch when the handler runs again.
                lbDepreciationPercentOPT.Text = tbDepreciationPercent.Text
            ElseIf val < 1.0 Or val > 100 Then
                '' Throw error
                tbDepreciationPercent.Text = String.Empty
                ' Clearing the text above raises this handler again before the dialog appears;
                ' that nested call takes the empty branch and blanks the mirror label.
                theMessage = New frmMessage
                theMessage.BannerText = "Depreciation Percentage"
                theMessage.theMessage = "This is not a valid depreciation percentage for a structure that has physical damage. Please try again. (Note: 0% is used for those structures who have been marked as 'No Physical Damage' whose cause of damage was due to flooding.)"
                theMessage.ShowDialog()
                tbDepreciationPercent.Focus()
            Else
                lbDepreciationPercentOPT.Text = tbDepreciationPercent.Text
            End If
        Else
            '' Not Other
            lbDepreciationPercentOPT.Text = tbDepreciationPercent.Text
        End If

    End Sub

    ''' <summary>
    ''' Reference document, publication date and explanation each run their own validation rule when
    ''' changed or left.
    ''' </summary>
    Private Sub tbReferenceDocument_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbReferenceDocument.Leave
        ValidationRules.validationCheckNon(Me, "tbReferenceDocument", Nothing, ThisAssessment)
    End Sub
    Private Sub cbPublicationDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbPublicationDate.ValueChanged
        ValidationRules.validationCheckNon(Me, "cbPublicationDate", Nothing, ThisAssessment)
    End Sub
    Private Sub rtbExplanation_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbExplanation.Leave
        ' Skipped during a load so that a box filled by the loader does not trigger the
        ' explanation rule.
        If Not loadingDepreciation Then
            ValidationRules.validationCheckNon(Me, "rtbExplanation", Nothing, ThisAssessment)
        End If
    End Sub

    ''' <summary>
    ''' On leaving the percent box, the text is tidied into "N %" form and the factor is recomputed
    ''' from it.
    ''' </summary>
    Private Sub tbDepreciationPercent_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDepreciationPercent.LostFocus
        If Not loadingDepreciation Then
            ValidationRules.validationCheckNon(Me, "tbDepreciation", Nothing, Nothing)
            ' The text is normalised only when the validation left no error on the box, since CDbl
            ' would throw on bad text.
            If ErrorProvider2.GetError(tbDepreciationPercent) = "" Then
                ' Round-tripping through CDbl and CStr drops extra formatting: "25%" or "25.0"
                ' both become "25", and then "25 %".
                Dim test As String = CStr(CDbl(tbDepreciationPercent.Text.Replace("%", "")))
                test = test.Replace("%", "") + " %"
                tbDepreciationPercent.Text = test
            End If

            Try
                ' Same factor formula as the selection handler; the DepreciationValueID is not
                ' touched here.
                DepreciationFactor = (100 - CDbl(tbDepreciationPercent.Text.Replace("%", ""))) / 100
            Catch ex As Exception
                DepreciationFactor = 1.0
            End Try
            ThisAssessment.TheDepreciation.DepreciationValue = DepreciationFactor
            doCalculations()
        End If
    End Sub

#End Region

#End Region

#Region "Code"
    ''' <summary>
    ''' When several refinements share the name, the last one wins; with no match, a new default
    ''' Refinement is returned and never Nothing.
    ''' </summary>
    Private Function getRefinementFromOldRefinements(ByVal Name As String) As Refinement
        Dim theRefine As New Refinement
        For Each ref As Refinement In TheRefinements
            If ref.Refinement = Name Then
                theRefine = ref
            End If
        Next
        Return theRefine
    End Function

    ''' <summary>
    ''' Must run after the construction-year box is validated: its ErrorProvider2 message decides
    ''' whether the year can be parsed.
    ''' </summary>
    Private Sub DoDepreciationThingy()
        If Not loadingDepreciation Then
            If ErrorProvider2.GetError(cbDateOfConstruction).Length < 1 Then
                CalculateDeprciation()
            Else
                ' −1 marks "no usable year"; PopulateDeprciationDD shows a prompt for it, and case
                ' 1 of populateDepreciationPercentage treats it as not available.
                DepBasedOnAge = -1
            End If
            PopulateDeprciationDD()
        End If
    End Sub

    Private Sub PopulateDeprciationDD()

        ' Saved before Items.Clear, which resets SelectedIndex to −1, so the user's choice can be
        ' restored after the list is rebuilt.
        Dim SelectedIndex As Integer = cbDepreciation.SelectedIndex

        ' With no physical damage, the list is left as it is and no percentage is recalculated.
        If Not cbNoPyhsicalDamage.Checked Then
            '' Structure does have physical damage
            cbDepreciation.Items.Clear()
            ' The three items are added in a fixed order, and indices 0, 1 and 2 match the Select
            ' Case in populateDepreciationPercentage and the stored DepreciationValueID.
            Dim Select1 As New ListItem
            Select1.Name = "Select One..."
            cbDepreciation.Items.Add(Select1)

            Dim BasedOnAge As New ListItem
            If DepBasedOnAge = -1 Then
                BasedOnAge.Name = "Enter Year of Construction First"
            Else
                BasedOnAge.Name = "Based on Year of Construction"
            End If
            cbDepreciation.Items.Add(BasedOnAge)

            Dim BasedOnOther As New ListItem
            BasedOnOther.Name = "Other"
            cbDepreciation.Items.Add(BasedOnOther)

            ' A changed index raises SelectedIndexChanged, which already calls
            ' populateDepreciationPercentage, so the direct call is only made when it does not.
            Dim IndexWillChange As Boolean = cbDepreciation.SelectedIndex <> SelectedIndex
            ' Because Clear left the index at −1, the flag above is False only when nothing was
            ' selected before the rebuild.
            cbDepreciation.SelectedIndex = SelectedIndex
            If Not loadingDepreciation And Not IndexWillChange Then
                populateDepreciationPercentage()
            End If
        End If

    End Sub

    Private Sub populateDepreciationPercentage()
        If Not cbNoPyhsicalDamage.Checked Then
            If Not loadingDepreciation Then
                Dim DepOTExplain As String = ""
                ' The typed "Other" percentage is captured before the Select Case so it can be
                ' restored rather than blanked.
                If cbDepreciation.SelectedIndex = 2 Then
                    DepOTExplain = tbDepreciationPercent.Text
                End If
                Select Case cbDepreciation.SelectedIndex
                    Case 0 '' Select One...
                        tbDepreciationPercent.Text = ""
                        tbDepreciationPercent.ReadOnly = True
                        DepreciationFactor = 1.0
                        rtbExplanation.Visible = False
                        lbExplanation.Visible = False
                        ErrorProvider2.SetError(tbDepreciationPercent, "")

                    Case 1 '' Based on Age 
                        ' A positive age-based value fills the box, e.g. DepBasedOnAge 42 gives
                        ' "42%" and factor 0.58. A value of 0 (built this year or later) or −1
                        ' falls to the else branch.
                        If DepBasedOnAge > 0 Then
                            tbDepreciationPercent.Text = CStr(DepBasedOnAge) + "%"
                            DepreciationFactor = (100 - CInt(tbDepreciationPercent.Text.Replace("%", ""))) / 100
                        Else
                            tbDepreciationPercent.Text = ""
                            ' Setting the index back to 0 raises SelectedIndexChanged, which runs
                            ' this method again for the "Select One..." case.
                            cbDepreciation.SelectedIndex = 0
                        End If

                        tbDepreciationPercent.ReadOnly = True
                        rtbExplanation.Visible = False
                        lbExplanation.Visible = False
                        ErrorProvider2.SetError(tbDepreciationPercent, "")

                    Case 2 '' Other
                        If DepOTExplain.Length > 0 Then
                            tbDepreciationPercent.Text = DepOTExplain
                        Else
                            tbDepreciationPercent.Text = ""
                        End If
                        tbDepreciationPercent.ReadOnly = False
                        rtbExplanation.Visible = True
                        lbExplanation.Visible = True
                        ' The "Other" choice needs a written explanation; the dialog is shown each
                        ' time this case runs with an empty box.
                        If rtbExplanation.Text.Trim.Length < 1 Then
                            theMessage = New frmMessage
                            theMessage.BannerText = "Depreciation Explanation"
                            theMessage.theMessage = "Please enter an explanation for the depreciation."
                            theMessage.ShowDialog()
                            rtbExplanation.Focus()
                        End If
                End Select

                ' Any zero, negative or unparsable percentage is blanked, so the later factor
                ' calculation falls back to 1.0.
                Try
                    If CDbl(tbDepreciationPercent.Text.Replace("%", "")) <= 0.0 Then
                        tbDepreciationPercent.Text = ""
                    End If
                Catch ex As Exception
                    tbDepreciationPercent.Text = ""
                End Try
            End If
        Else
            ' A structure marked as having no physical damage always shows the explanation box.
            lbExplanation.Visible = True
            rtbExplanation.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Age-based depreciation: 2.08 points per year of age, rounded to a whole percent and capped
    ''' at 100. Example: 40 years gives 83.2, so 83; 49 years gives 101.92, which rounds to 102 and
    ''' is capped at 100.
    ''' </summary>
    Private Sub CalculateDeprciation()
        DepBasedOnAge = 0
        '' 100/48 or 2.08 = X; 2.08 *  40 = 83.3
        Dim ConYear As Object = CInt(cbDateOfConstruction.Text.Trim)
        Dim ThisYear As Integer = Today.Year
        Dim YrsDiff As Integer = CInt(ThisYear - ConYear)
        Dim i As Integer
        Dim DepTotal As Double = 0
        '' Calculate deprication
        If YrsDiff > 0 Then
            For i = 1 To YrsDiff
                DepTotal = DepTotal + 2.08
            Next
        End If
        DepBasedOnAge = CInt(Math.Round(DepTotal))
        If DepBasedOnAge > 100 Then
            DepBasedOnAge = 100
        End If
    End Sub
    ''' <summary>
    ''' Multipliers are zeroed on the shared item objects, and the list is redrawn only when there
    ''' is at least one item.
    ''' </summary>
    Private Sub clearDamageInfo()
        For Each di As DamageItem In TheDamageItems
            di.PercentMultiplier = 0.0
        Next
        If TheDamageItems.Count > 0 Then
            populateDamageItems(TheDamageItems)
        End If
    End Sub
    ''' <summary>
    ''' GroupID must already be set, normally by getGroupID, because refinements and damage items
    ''' are both loaded for it.
    ''' </summary>
    Private Sub doDamageThingie()
        Dim TempArray As New ArrayList()
        Dim DIArray As New ArrayList()

        Dim refColl As RefinementCollection = Refinement.getRefinementsByGroupID(GroupID)
        Dim disColl As DamageItemCollection = DamageItem.getDamageItemByGroupID(GroupID)

        ' On first load every fetched refinement is copied in; afterwards
        ' Utilities.compareRefinements builds the list that replaces the held one.
        If TheRefinements.Count = 0 Then
            For Each ref As Refinement In refColl
                TheRefinements.Add(ref)
            Next
        Else
            TempArray = Utilities.compareRefinements(refColl, TheRefinements)
            TheRefinements = TempArray
        End If

        PopulateRefinements()


        If TheDamageItems.Count = 0 Then
            For Each di As DamageItem In disColl
                TheDamageItems.Add(di)
            Next
        Else
            ' Damage items follow the same rule: copy on first load, merge on later loads.
            DIArray = Utilities.compareDamageItems(disColl, TheDamageItems)
            TheDamageItems = DIArray
        End If

        populateDamageItems(TheDamageItems)

        ' Runs after both lists have been redrawn.
        handleAdjustments()

    End Sub

    Private Sub getGroupID()

        ' The old ID is kept so that callers can compare it with the new one.
        PreviousGroupID = GroupID

        Dim TGC As New TheGroupCollection
        ' The SelectedValue of both dropdowns must convert to Integer, or CInt throws.
        TGC = TheGroup.getGroupByStoriesIDAndUseID(CInt(cbStories.SelectedValue), CInt(cbUse.SelectedValue))
        ' If several groups match, the last one wins; if none match, GroupID keeps its old value,
        ' which then equals PreviousGroupID.
        For Each TG As TheGroup In TGC
            GroupID = TG.GroupID
        Next
    End Sub
#End Region
#Region "Sending Variables"
#End Region
End Class
