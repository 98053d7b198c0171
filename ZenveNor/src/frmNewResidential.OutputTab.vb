' Keeps the damage-breakdown and output tabs of the residential form in step with what the user
' enters. Each row's percent-damaged box gives a dollar damage value (percent times the row's item
' cost) and writes the percent into TheDamageItems, then the estimated-damage total is
' recalculated. populateItemCost and populateDamageValues refresh all sixteen rows by building
' control names and finding them at any depth. GetPercentDamaged divides the chosen repair cost by
' the chosen building value and writes the ratio, the message and the source IDs to the labels and
' to ThisAssessment. The radio-button, leave, tab-enter and tax handlers all end up calling it
' again.
Imports System.Windows.Forms
Imports BELMETEC.CALMEVIO.BELMETEC
Partial Public Class frmNewResidential
    Inherits System.Windows.Forms.Form

#Region "Percent Changed"

    Private Sub tbPercentDamaged9_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbPercentDamaged9.TextChanged
        ' Assigning Text inside this handler raises TextChanged again, so each reset below runs
        ' the handler again before the outer call goes on. For example, typing "x" sets "", the
        ' nested call turns "" into "0", and a third call takes this numeric branch. When the
        ' outer call reaches changeDamageCollection, the text is therefore "0".
        If IsNumeric(tbPercentDamaged9.Text) Then
            'their is a valid number in the text box
            If CDbl(tbPercentDamaged9.Text) >= 0 And CDbl(tbPercentDamaged9.Text) <= 100 Then
                'the number is between 0% and 100%
                Try
                    ' Damage is percent / 100 times the row's item cost, rounded to cents. For
                    ' example, 25 with an item cost of 4,000 gives 1,000, shown in currency
                    ' format. If the item cost text cannot be converted, the empty Catch leaves
                    ' the label as it was.
                    lbDamageValues9.Text = String.Format("{0:C}", Math.Round((CDbl(tbPercentDamaged9.Text) / 100.0) * CDbl(lbItemCost9.Text), 2))
                    lbDamageValues9.Visible = True

                Catch ex As Exception

                End Try
            Else
                'the number is an invalid percent
                tbPercentDamaged9.Text = "0"
                ' The nested call raised by setting "0" has already shown a zero damage value.
                ' These lines run after it returns, so the label ends as "0" and hidden, with the
                ' focus back on the box and its text selected.
                lbDamageValues9.Text = "0"
                lbDamageValues9.Visible = False
                tbPercentDamaged9.Focus()
                tbPercentDamaged9.SelectAll()
            End If

        ElseIf tbPercentDamaged9.Text <> "" And tbPercentDamaged9.Text <> "." Then
            'the text isnt blank and not a number; user entered a letter or symbol
            tbPercentDamaged9.Text = ""
            ' Reached for text such as "abc". IsNumeric is False, so the box is cleared, and the
            ' cascade of nested calls leaves it at "0" before this label is hidden.
            lbDamageValues9.Text = "0"
            lbDamageValues9.Visible = False
            tbPercentDamaged9.Focus()
            tbPercentDamaged9.SelectAll()

        ElseIf tbPercentDamaged9.Text = "." Then
            'the user only as entered a decimal
            tbPercentDamaged9.Text = ""
            ' A lone "." is not numeric, so it is reset the same way as other non-numeric text.
            lbDamageValues9.Text = "0"
            lbDamageValues9.Visible = False
            tbPercentDamaged9.Focus()
            tbPercentDamaged9.SelectAll()

        ElseIf tbPercentDamaged9.Text = "" Then
            'the text is blank
            tbPercentDamaged9.Text = "0"
        End If
        'add percent changed to ThisBuilding.Damage_Class.collection
        changeDamageCollection(CInt(tbPercentDamaged9.Text), 9)
        ' The totals run after the collection update. Each nested call made by a reset also
        ' reaches this line, so one bad entry can recalculate the totals more than once.
        ' changeDamageCollection receives CInt of the text, so a percent such as 50.7 is stored as
        ' 51.
        calculateTotalEstimatedDamages()
    End Sub
    ''' <summary>
    ''' Row 10 counterpart of the row 9 handler. Only the control names and the index 10 passed to
    ''' changeDamageCollection differ, so a change to one handler's logic has to be copied to all
    ''' four.
    ''' </summary>
    Private Sub tbPercentDamaged10_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbPercentDamaged10.TextChanged
        If IsNumeric(tbPercentDamaged10.Text) Then
            'their is a valid number in the text box
            If CDbl(tbPercentDamaged10.Text) >= 0 And CDbl(tbPercentDamaged10.Text) <= 100 Then
                'the number is between 0% and 100%
                Try
                    lbDamageValues10.Text = String.Format("{0:C}", Math.Round((CDbl(tbPercentDamaged10.Text) / 100.0) * CDbl(lbItemCost10.Text), 2))
                    lbDamageValues10.Visible = True

                Catch ex As Exception

                End Try
            Else
                'the number is an invalid percent
                tbPercentDamaged10.Text = "0"
                lbDamageValues10.Text = "0"
                lbDamageValues10.Visible = False
                tbPercentDamaged10.Focus()
                tbPercentDamaged10.SelectAll()
            End If

        ElseIf tbPercentDamaged10.Text <> "" And tbPercentDamaged10.Text <> "." Then
            'the text isnt blank and not a number; user entered a letter or symbol
            tbPercentDamaged10.Text = ""
            lbDamageValues10.Text = "0"
            lbDamageValues10.Visible = False
            tbPercentDamaged10.Focus()
            tbPercentDamaged10.SelectAll()

        ElseIf tbPercentDamaged10.Text = "." Then
            'the user only as entered a decimal
            tbPercentDamaged10.Text = ""
            lbDamageValues10.Text = "0"
            lbDamageValues10.Visible = False
            tbPercentDamaged10.Focus()
            tbPercentDamaged10.SelectAll()

        ElseIf tbPercentDamaged10.Text = "" Then
            'the text is blank
            tbPercentDamaged10.Text = "0"
        End If
        'add percent changed to ThisBuilding.Damage_Class.collection
        changeDamageCollection(CInt(tbPercentDamaged10.Text), 10)
        calculateTotalEstimatedDamages()
    End Sub
    ''' <summary>
    ''' Row 11 version of the same validate, price and store sequence, using lbItemCost11 and index
    ''' 11.
    ''' </summary>
    Private Sub tbPercentDamaged11_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbPercentDamaged11.TextChanged
        If IsNumeric(tbPercentDamaged11.Text) Then
            'their is a valid number in the text box
            If CDbl(tbPercentDamaged11.Text) >= 0 And CDbl(tbPercentDamaged11.Text) <= 100 Then
                'the number is between 0% and 100%
                Try
                    lbDamageValues11.Text = String.Format("{0:C}", Math.Round((CDbl(tbPercentDamaged11.Text) / 100.0) * CDbl(lbItemCost11.Text), 2))
                    lbDamageValues11.Visible = True

                Catch ex As Exception

                End Try
            Else
                'the number is an invalid percent
                tbPercentDamaged11.Text = "0"
                lbDamageValues11.Text = "0"
                lbDamageValues11.Visible = False
                tbPercentDamaged11.Focus()
                tbPercentDamaged11.SelectAll()
            End If

        ElseIf tbPercentDamaged11.Text <> "" And tbPercentDamaged11.Text <> "." Then
            'the text isnt blank and not a number; user entered a letter or symbol
            tbPercentDamaged11.Text = ""
            lbDamageValues11.Text = "0"
            lbDamageValues11.Visible = False
            tbPercentDamaged11.Focus()
            tbPercentDamaged11.SelectAll()

        ElseIf tbPercentDamaged11.Text = "." Then
            'the user only as entered a decimal
            tbPercentDamaged11.Text = ""
            lbDamageValues11.Text = "0"
            lbDamageValues11.Visible = False
            tbPercentDamaged11.Focus()
            tbPercentDamaged11.SelectAll()

        ElseIf tbPercentDamaged11.Text = "" Then
            'the text is blank
            tbPercentDamaged11.Text = "0"
        End If
        'add percent changed to ThisBuilding.Damage_Class.collection
        changeDamageCollection(CInt(tbPercentDamaged11.Text), 11)
        calculateTotalEstimatedDamages()
    End Sub
    ''' <summary>
    ''' Row 12 version of the same sequence. A percent of exactly 0 or 100 is accepted, because both
    ''' bounds are inclusive.
    ''' </summary>
    Private Sub tbPercentDamaged12_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbPercentDamaged12.TextChanged
        If IsNumeric(tbPercentDamaged12.Text) Then
            'their is a valid number in the text box
            If CDbl(tbPercentDamaged12.Text) >= 0 And CDbl(tbPercentDamaged12.Text) <= 100 Then
                'the number is between 0% and 100%
                Try
                    lbDamageValues12.Text = String.Format("{0:C}", Math.Round((CDbl(tbPercentDamaged12.Text) / 100.0) * CDbl(lbItemCost12.Text), 2))
                    lbDamageValues12.Visible = True

                Catch ex As Exception

                End Try
            Else
                'the number is an invalid percent
                tbPercentDamaged12.Text = "0"
                lbDamageValues12.Text = "0"
                lbDamageValues12.Visible = False
                tbPercentDamaged12.Focus()
                tbPercentDamaged12.SelectAll()
            End If

        ElseIf tbPercentDamaged12.Text <> "" And tbPercentDamaged12.Text <> "." Then
            'the text isnt blank and not a number; user entered a letter or symbol
            tbPercentDamaged12.Text = ""
            lbDamageValues12.Text = "0"
            lbDamageValues12.Visible = False
            tbPercentDamaged12.Focus()
            tbPercentDamaged12.SelectAll()

        ElseIf tbPercentDamaged12.Text = "." Then
            'the user only as entered a decimal
            tbPercentDamaged12.Text = ""
            lbDamageValues12.Text = "0"
            lbDamageValues12.Visible = False
            tbPercentDamaged12.Focus()
            tbPercentDamaged12.SelectAll()

        ElseIf tbPercentDamaged12.Text = "" Then
            'the text is blank
            tbPercentDamaged12.Text = "0"
        End If
        'add percent changed to ThisBuilding.Damage_Class.collection
        changeDamageCollection(CInt(tbPercentDamaged12.Text), 12)
        calculateTotalEstimatedDamages()
    End Sub

    ''' <summary>
    ''' Searches only two levels deep: the direct children of tabBreakdown and their children. A
    ''' percent box placed directly on the tab, or nested deeper, is not disabled. Any control whose
    ''' name contains "tbPercentD" is matched, whatever its type.
    ''' </summary>
    Private Sub disablePercentDamages()
        For Each DamageControl As Control In tabBreakdown.Controls
            For Each PercentControl As Control In DamageControl.Controls
                If PercentControl.Name.Contains("tbPercentD") Then
                    PercentControl.Enabled = False
                End If
            Next
        Next

    End Sub
    ''' <summary>
    ''' Mirror of disablePercentDamages with the same two-level search, so the two calls leave the
    ''' same set of boxes toggled.
    ''' </summary>
    Private Sub enablePercentDamages()
        For Each DamageControl As Control In tabBreakdown.Controls
            For Each PercentControl As Control In DamageControl.Controls
                If PercentControl.Name.Contains("tbPercentD") Then
                    PercentControl.Enabled = True
                End If
            Next
        Next

    End Sub
    Private Sub populateItemCost()

        'populate item cost
        Dim TotalRepair As Double
        ' A positive total is needed at the end of this method before checkRoundingDollars runs.
        Try
            ' If the total is not numeric, the base cost text is copied in and the method runs
            ' again, but only when lbTotalReplacementCostBaseCost holds numeric text; otherwise
            ' the total is taken as 0.
            TotalRepair = CDbl(lbTotalReplacementCost.Text)
        Catch ex As Exception
            TotalRepair = 0
            ' A string passed to the "C" format is not numeric, so it is copied unchanged. If it
            ' is numeric, the second call can convert it, and this call exits so the rows are not
            ' filled twice.
            lbTotalReplacementCost.Text = String.Format("{0:C}", lbTotalReplacementCostBaseCost.Text)
            If IsNumeric(lbTotalReplacementCostBaseCost.Text) Then
                populateItemCost()
                Exit Sub
            End If
        End Try
        ' Rows 1 to 16 are handled, and a row is skipped if either of its labels is missing. Each
        ' cost is the breakdown percent divided by 100 times the total; for example, 12.5 and
        ' 200,000 give 25,000. Text that fails conversion makes the cost zero in currency format.
        For i = 1 To 16
            Dim itemCostName = "lbItemCost" & i
            Dim itemPercentName = "lbPercentBreakdown" & i

            Dim ItemCostControl = Me.Controls.Find(itemCostName, True)
            Dim ItemPercentControl = Me.Controls.Find(itemPercentName, True)
            If ItemCostControl.Length > 0 And ItemPercentControl.Length > 0 Then
                Dim CostControl As Label = CType(ItemCostControl(0), Label)
                Dim PercentControl As Label = CType(ItemPercentControl(0), Label)
                Dim cost As Double
                Try

                    cost = CDbl(PercentControl.Text) / 100
                    CostControl.Text = String.Format("{0:C}", Math.Round(cost * TotalRepair, 2))
                Catch ex As Exception

                    CostControl.Text = String.Format("{0:C}", 0)
                End Try

            End If
        Next
        ' checkRoundingDollars is skipped when the total is 0, which includes the case where
        ' nothing could be converted.
        If TotalRepair > 0 Then
            checkRoundingDollars()
        End If
    End Sub
    ''' <summary>
    ''' Recomputes every row's damage label from the current percent box and item-cost label. Unlike
    ''' the TextChanged handlers, it neither changes visibility nor updates TheDamageItems.
    ''' </summary>
    Private Sub populateDamageValues()
        Dim DamageValuesName As String
        Dim PercentDamaged As String
        Dim ItemCost As String

        For i = 1 To 16
            ItemCost = "lbItemCost" & i
            PercentDamaged = "tbPercentDamaged" & i
            DamageValuesName = "lbDamageValues" & i


            Dim PercentControl = Me.Controls.Find(PercentDamaged, True)
            Dim ItemCostControl = Me.Controls.Find(ItemCost, True)
            Dim DamageControl = Me.Controls.Find(DamageValuesName, True)

            ' All three controls must exist for a row to be updated. The controls are cast to
            ' TextBox and Label, so a control of another type with a matching name would throw
            ' outside the Try.
            If PercentControl.Length > 0 And ItemCostControl.Length > 0 And DamageControl.Length > 0 Then
                Dim PercentTextBox As TextBox = CType(PercentControl(0), TextBox)
                Dim ItemCostLabel As Label = CType(ItemCostControl(0), Label)
                Dim DamageLabel As Label = CType(DamageControl(0), Label)
                ' If either text fails conversion, the damage shows zero in currency format
                ' instead of keeping its old value.
                Try
                    Dim TotalCost As Double = CDbl(ItemCostLabel.Text)
                    DamageLabel.Text = String.Format("{0:C}", Math.Round(((CDbl(PercentTextBox.Text) / 100)) * TotalCost, 2))
                Catch ex As Exception
                    DamageLabel.Text = String.Format("{0:C}", 0)
                End Try

            End If
        Next
    End Sub
    ''' <summary>
    ''' The link between a row and its item is the text of lbItem{n}Name, not the index. If that
    ''' label is missing, damageItem stays empty, and only items whose Damage is empty are matched.
    ''' </summary>
    Private Sub changeDamageCollection(ByVal newPercent As Integer, ByVal damageIndex As Integer)
        Dim damageItem As String = ""

        Dim damageLabelName As String = "lbItem" & damageIndex & "Name"

        Dim DamageLabelControl = Me.Controls.Find(damageLabelName, True)
        If DamageLabelControl.Length > 0 Then
            Dim DamageNameLabel As Label = CType(DamageLabelControl(0), Label)
            damageItem = DamageNameLabel.Text
        End If
        'loop through damage items
        Dim TheDamageItem As New DamageItem
        ' Every item whose Damage equals the row name gets the new percent, so duplicates all
        ' change; if nothing matches, nothing changes. The New instance above is replaced by the
        ' first loop item.
        For Each TheDamageItem In TheDamageItems
            'damage item found, add percent from damages collection
            If TheDamageItem.Damage = damageItem Then TheDamageItem.percentDamaged = newPercent
        Next
    End Sub
#End Region

    ''' <summary>
    ''' The ratio is recalculated each time the output tab is entered, so it reflects inputs changed
    ''' on other tabs.
    ''' </summary>
    Private Sub tabOutput_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabOutput.Enter
        GetPercentDamaged()
    End Sub
    ''' <summary>
    ''' The damage ratio is repair cost / building value, from the sources chosen in gbRepairs and
    ''' gbValue. percentDamaged is form state, not local; every branch below assigns it.
    ''' </summary>
    Public Sub GetPercentDamaged()
        ' Both inputs start at 0, and 0 is what sends the method down the incomplete or fallback
        ' branches below.
        Dim damage = 0.0
        Dim assessedValue = 0.0
        Dim messageIncomplete = "Data Entry Incomplete"

        'get computed damages or contrator's estimated
        For Each RBDamage As RadioButton In gbValue.Controls
            ' Every control in gbValue and gbRepairs must be a RadioButton, because the loop
            ' variable is typed that way and any other control would throw. Matching is on the
            ' button's Text, so renaming a caption drops it into Case Else.
            If RBDamage.Checked Then
                Select Case RBDamage.Text
                    Case "Computed Actual Cash Value"
                        ' If the chosen source is not numeric, assessedValue stays 0 and the ID
                        ' keeps its earlier value; the incomplete branch clears the preview text.
                        If IsNumeric(lbComputedCashValueOST.Text) Then
                            assessedValue = CDbl(lbComputedCashValueOST.Text)
                            ThisAssessment.TheAssessmentPreview.ValueDetermination = ("Computed Actual Cash Value")
                            ThisAssessment.TheOutputSummary.ValueOfBuildingID = 1
                        End If
                    Case "Adj. Tax Assessed Value"
                        If IsNumeric(lbAdjTaxAssessment.Text) Then
                            assessedValue = CDbl(lbAdjTaxAssessment.Text)
                            ThisAssessment.TheAssessmentPreview.ValueDetermination = ("Adjusted Tax Assessed Value")
                            ThisAssessment.TheOutputSummary.ValueOfBuildingID = 2

                        End If
                    Case "Professional Market Appraisal"
                        If IsNumeric(tbProfessionalAppraisal.Text) Then
                            assessedValue = CDbl(tbProfessionalAppraisal.Text)
                            ThisAssessment.TheAssessmentPreview.ValueDetermination = ("Professional Appraisal")
                            ThisAssessment.TheOutputSummary.ValueOfBuildingID = 3
                        End If
                    Case Else

                End Select
            End If
        Next

        ' Repair cost works the same way as the value loop: an ID of 1 to 3 is recorded only when
        ' the chosen source's text is numeric.
        For Each RBEstimate As RadioButton In gbRepairs.Controls
            If RBEstimate.Checked Then
                Select Case RBEstimate.Text
                    Case "Computed Damages"
                        If IsNumeric(lbComputedDamagesOST.Text) Then
                            damage = CDbl(lbComputedDamagesOST.Text)
                            ThisAssessment.TheAssessmentPreview.CostDetermination = ("Computed Damages")
                            ThisAssessment.TheOutputSummary.CostOFRepairsID = 1

                        End If
                    Case "Contractor's Estimate"
                        If IsNumeric(tbContractorsEstimate.Text) Then
                            damage = CDbl(tbContractorsEstimate.Text)
                            ThisAssessment.TheAssessmentPreview.CostDetermination = ("Contractor's Estimate")
                            ThisAssessment.TheOutputSummary.CostOFRepairsID = 2

                        End If
                    Case "Community's Estimate"
                        If IsNumeric(tbCommunityEstimate.Text) Then
                            damage = CDbl(tbCommunityEstimate.Text)
                            ThisAssessment.TheAssessmentPreview.CostDetermination = ("Community's Estimate")
                            ThisAssessment.TheOutputSummary.CostOFRepairsID = 3

                        End If
                    Case Else

                End Select
            End If
        Next
        'check for if both damage and assessed value have input
        If damage > 0 And assessedValue > 0 Then
            'calculate percent damaged
            lbPercentDamaged.Text = ""
            ' Clearing lbPercentDamaged here means the check after the If chain will not see "Data
            ' Entry Incomplete", so the ratio gets formatted.
            lbDamageMessage.Text = ""
            lbRepairReconstructionOST.Text = ""
            Try
                ' For example, 60,000 / 100,000 gives 0.6, shown as "60.0 %". A repair cost of
                ' 150,000 gives 1.5, which the first check caps at 1 (100 %).
                percentDamaged = damage / assessedValue
                If percentDamaged * 100 > 100 Then
                    percentDamaged = 1
                End If
                If percentDamaged > 100 Then
                    percentDamaged = 1
                End If
                If percentDamaged < 0 Then
                    percentDamaged = 0
                End If

            Catch ex As Exception
                percentDamaged = 0
            End Try

            lbRepairReconstructionOST.Text = ""
        ElseIf DepBasedOnAge = 100.0 And cbDepreciation.SelectedIndex = 1 And damage > 0 Then
            percentDamaged = 1.0
            lbPercentDamaged.Text = String.Format("{0:0.0 %}", percentDamaged)
            ThisAssessment.TheAssessmentPreview.PercentDamaged = String.Format("{0:0.0 %}", percentDamaged)
            lbDamageMessage.Text = "Substantially Damaged"
            lbRepairReconstructionOST.Text = "100%"
        ElseIf cbNoPyhsicalDamage.Checked Then
            lbPercentDamaged.Text = "0 %"
            ThisAssessment.TheAssessmentPreview.PercentDamaged = ("0 %")
            percentDamaged = 0.0
            lbDamageMessage.Text = "No Physical Damage"
            lbRepairReconstructionOST.Text = "0.0%"

        Else 'incomplete
            ' percentDamaged is reset here, so the checks below do not see the previous run's
            ' ratio.
            percentDamaged = 0
            ' Clears the preview's source names only for inputs that are missing, so a valid
            ' source chosen on the other side stays.
            If damage = 0 Then ThisAssessment.TheAssessmentPreview.CostDetermination = ""
            If assessedValue = 0 Then ThisAssessment.TheAssessmentPreview.ValueDetermination = ""
            If Not cbNoPyhsicalDamage.Checked Then
                lbPercentDamaged.Text = "Data Entry Incomplete"
                lbDamageMessage.Text = "Data Entry Incomplete"
                lbRepairReconstructionOST.Text = "TBD"
            End If
        End If

        ' The "Incomplete" text survives only from the incomplete branch. In every other case the
        ' ratio is shown with the "0.0 %" format, which multiplies by 100.
        If percentDamaged = 0 And lbPercentDamaged.Text = "Data Entry Incomplete" And Not cbNoPyhsicalDamage.Checked Then
            lbPercentDamaged.Text = "Data Entry Incomplete"
        ElseIf lbPercentDamaged.Text <> "Data Entry Incomplete" Then

            lbPercentDamaged.Text = String.Format("{0:0.0 %}", percentDamaged)
            ThisAssessment.TheAssessmentPreview.PercentDamaged = String.Format("{0:0.0 %}", percentDamaged)

        End If

        If damage > 0 And assessedValue > 0 And Not cbNoPyhsicalDamage.Checked Then
            ' The threshold is strictly above 50 %, so a ratio of exactly 0.5 is reported as Not
            ' Substantially Damaged.
            If percentDamaged * 100 > 50.0 Then 'substantially damaged
                lbDamageMessage.Text = "Substantially Damaged"
            Else 'not substantially damaged
                lbDamageMessage.Text = "Not Substantially Damaged"
            End If
        Else
            ' This path keeps the "Substantially Damaged" message set by the depreciation branch.
            ' Otherwise the message follows the no-damage checkbox.
            If percentDamaged = 1 And cbDepreciation.SelectedIndex = 1 Then
                'leave because it is already set above
            ElseIf cbNoPyhsicalDamage.Checked = True Then

                lbDamageMessage.Text = ("No Physical Damage")
            ElseIf cbNoPyhsicalDamage.Checked = False Then

                lbDamageMessage.Text = messageIncomplete
            End If


        End If

        ' Skipped only when the incomplete branch set "TBD". This figure always uses the computed
        ' damages and computed cash value labels, whichever sources the radio buttons chose.
        If lbRepairReconstructionOST.Text <> "TBD" Then
            Dim repairText As String
            Try
                If percentDamaged = 1 Then
                    'its 100%
                    repairText = "100 %"
                Else
                    ' "%" is removed before CDbl. For example, 30,000 and 120,000 give "25.0 %",
                    ' and repairs greater than the value give "100 %". Any conversion failure
                    ' makes it "TBD".
                    Dim tempdamage = Replace(lbComputedDamagesOST.Text, "%", "")
                    Dim tempval = Replace(lbComputedCashValueOST.Text, "%", "")
                    If CDbl(tempval) = 0 Then
                        repairText = "0 %"
                    ElseIf CDbl(tempdamage) > CDbl(tempval) Then
                        repairText = "100 %"
                    Else
                        repairText = String.Format("{0:0.0 %}", CDbl(tempdamage) / CDbl(tempval))
                    End If

                End If

            Catch ex As Exception
                repairText = "TBD"
            End Try

            ' The same text goes to the assessment and to the label, so the two stay in step.
            ThisAssessment.RepairRecon = repairText
            lbRepairReconstructionOST.Text = repairText
        End If

    End Sub
    ''' <summary>
    ''' Each leave handler passes the form, the field's name and the assessment to validationCheck.
    ''' The field is identified only by this string.
    ''' </summary>
    Private Sub tbProfessionalAppraisal_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbProfessionalAppraisal.Leave
        validationCheck(Me, "tbProfessionalAppraisal", Nothing, ThisAssessment)
    End Sub
    Private Sub tbContractorsEstimate_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbContractorsEstimate.Leave
        validationCheck(Me, "tbContractorsEstimate", Nothing, ThisAssessment)
    End Sub
    Private Sub tbCommunityEstimate_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbCommunityEstimate.Leave
        validationCheck(Me, "tbCommunityEstimate", Nothing, ThisAssessment)
    End Sub
    Private Sub tbTaxAssessment_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbTaxAssessment.Leave
        validationCheck(Me, "tbTaxAssessment", Nothing, ThisAssessment)
    End Sub
    Private Sub tbFactorAdjustment_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbFactorAdjustment.Leave
        validationCheck(Me, "tbFactorAdjustment", Nothing, ThisAssessment)
    End Sub
    ''' <summary>
    ''' "$" and "," are removed from the assessment, and "%" from the factor, which is multiplied as
    ''' the number left, with no division by 100. For example, 100,000 and 0.85 give 85,000.
    ''' </summary>
    Public Sub HandleTaxValue()
        Try
            Dim output As Double
            Dim AssessedVlue As Double = CDbl(Me.tbTaxAssessment.Text.Replace("$", "").Replace(",", ""))
            Dim AdjustmentFactor As Double = CDbl(Me.tbFactorAdjustment.Text.Replace("%", ""))


            output = AssessedVlue * AdjustmentFactor
            ' A zero result is still shown and still enables the adjusted-value option. Only a
            ' negative result, or failed conversion in the Catch, hides it and unchecks it.
            If output >= 0 Then

                Me.lbAdjTaxAssessment.Visible = True
                Me.lbAdjTaxAssessment.Text = String.Format("{0:C}", output)
                ThisAssessment.TheAssessmentPreview.TaxValue = Me.lbAdjTaxAssessment.Text
                rbAdjTaxValue.Enabled = True
            Else

                Me.lbAdjTaxAssessment.Visible = False
                Me.lbAdjTaxAssessment.Text = ""
                rbAdjTaxValue.Checked = False
                rbAdjTaxValue.Enabled = False
                ThisAssessment.TheAssessmentPreview.TaxValue = ""
            End If

        Catch ex As Exception

            Me.lbAdjTaxAssessment.Visible = False
            Me.lbAdjTaxAssessment.Text = ""
            rbAdjTaxValue.Checked = False
            rbAdjTaxValue.Enabled = False
            ThisAssessment.TheAssessmentPreview.TaxValue = ""
        End Try
        ' Runs after either outcome, so unchecking rbAdjTaxValue above is reflected in the damage
        ' ratio.
        GetPercentDamaged()
    End Sub
    ''' <summary>
    ''' CheckedChanged fires for both the button losing the check and the one gaining it. The one
    ''' losing it records its value-source ID (3 here, matching ValueOfBuildingID), and the one
    ''' gaining it recalculates. StopEvents suppresses both.
    ''' </summary>
    Private Sub rbProfessionalAppraisal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbProfessionalAppraisal.CheckedChanged
        If Not StopEvents Then
            If sender.checked = False Then
                PreviousValueCB = 3
            Else
                GetPercentDamaged()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Records ID 1 when unchecked, the same ID GetPercentDamaged assigns for Computed Actual Cash
    ''' Value.
    ''' </summary>
    Private Sub rbComputedActualCashValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbComputedActualCashValue.CheckedChanged
        If Not StopEvents Then
            If sender.checked = False Then
                PreviousValueCB = 1
            Else
                GetPercentDamaged()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Records ID 2 when unchecked, matching the adjusted tax assessed value ID.
    ''' </summary>
    Private Sub rbAdjTaxValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbAdjTaxValue.CheckedChanged
        If Not StopEvents Then
            If sender.checked = False Then
                PreviousValueCB = 2
            Else
                GetPercentDamaged()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Repair-source buttons record into PreviousDamageCB instead, using the CostOFRepairsID
    ''' numbering; 1 is Computed Damages.
    ''' </summary>
    Private Sub rbComputedDamages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbComputedDamages.CheckedChanged
        If Not StopEvents Then
            If sender.checked = False Then
                PreviousDamageCB = 1
            Else
                GetPercentDamaged()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Records ID 2 for Contractor's Estimate when unchecked, and recalculates when checked.
    ''' </summary>
    Private Sub rbContractorsEstimate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbContractorsEstimate.CheckedChanged
        If Not StopEvents Then
            If sender.checked = False Then
                PreviousDamageCB = 2
            Else
                GetPercentDamaged()
            End If

        End If
    End Sub
End Class
