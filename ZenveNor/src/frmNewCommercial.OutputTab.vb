' Handles the output side of a commercial assessment form. Each per-item percent box turns a typed
' percentage into a currency damage amount against that item's cost. It also copies the
' whole-number percent onto matching entries in TheDamageItems and reruns the estimated-damage
' total. GetPercentDamaged divides the chosen repair cost by the chosen building value, keeps the
' ratio between 0 and 1, and grades it against 40% and 60% thresholds. It then fills a
' repair/reconstruction percentage and writes each result both to labels and to ThisAssessment.
' Entering the output tab, HandleTaxValue, and a value radio button becoming checked each rerun
' GetPercentDamaged, which rebuilds every output from the current control text.
Imports BELMETEC.CALMEVIO
Imports BELMETEC.CALMEVIO.BELMETEC
Imports Microsoft.ApplicationBlocks.ExceptionManagement
Partial Public Class frmNewCommercial
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Validates item 4's percent box on every keystroke. A number from 0 to 100 sets the damage
    ''' label to percent/100 times the item cost, rounded to cents and shown as currency; for
    ''' example, 25 against a cost of 1200 gives 300. If the cost label will not convert, the error
    ''' is swallowed and the label keeps its old text. Each reset below assigns Text, which raises
    ''' TextChanged again, so the reset text is revalidated before this call continues.
    ''' </summary>
    Private Sub tbPercentDamaged4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbPercentDamaged4.TextChanged
        If IsNumeric(tbPercentDamaged4.Text) Then
            If CDbl(tbPercentDamaged4.Text) >= 0 And CDbl(tbPercentDamaged4.Text) <= 100 Then
                Try
                    lbDamageValues4.Text = String.Format("{0:C}", Math.Round(((CDbl(tbPercentDamaged4.Text) / 100) * CDbl(lbItemCost4.Text)), 2))
                    lbDamageValues4.Visible = True
                Catch
                End Try
            Else
                ' Out-of-range numbers such as 150 or -5 are replaced with 0. The nested run this
                ' triggers computes a zero damage, after which the next lines set the label to 0
                ' and hide it again.
                MsgBox("Invalid Entry, Value must be Between 0 and 100", MsgBoxStyle.Exclamation, "New Residential Assessment")

                tbPercentDamaged4.Text = "0"
                lbDamageValues4.Text = "0"
                lbDamageValues4.Visible = False
                tbPercentDamaged4.Focus()
                tbPercentDamaged4.SelectAll()
            End If
        ElseIf tbPercentDamaged4.Text <> "" And tbPercentDamaged4.Text <> "." Then
            MsgBox("Invalid Entry, No alpha characters or % signs, 50% should be entered as 50", MsgBoxStyle.Exclamation, "New Residential Assessment")

            tbPercentDamaged4.Text = ""
            lbDamageValues4.Text = "0"
            lbDamageValues4.Visible = False
            tbPercentDamaged4.Focus()
            tbPercentDamaged4.SelectAll()
        ElseIf tbPercentDamaged4.Text = "." Then
            MsgBox("Invalid Entry, round to nearest percent. 50% should be entered ad 50 not .50", MsgBoxStyle.Exclamation, "New Residential Assessment")

            tbPercentDamaged4.Text = ""
            lbDamageValues4.Text = "0"
            lbDamageValues4.Visible = False
            tbPercentDamaged4.Focus()
            tbPercentDamaged4.SelectAll()
        ElseIf tbPercentDamaged4.Text = "" Then
            tbPercentDamaged4.Text = "0"
        End If
        ' By this point the text is a number or has been reset to 0 by a nested run. CInt rounds a
        ' fractional entry half to even, so 40.5 is stored as 40 and 41.5 as 42.
        changeDamageCollection(CInt(tbPercentDamaged4.Text), 4)
        ' Runs on every keystroke, and once more inside each nested run caused by a reset.
        calculateTotalEstimatedDamages()
    End Sub

    ''' <summary>
    ''' Same validation for item 5, reading lbItemCost5 and writing lbDamageValues5 and index 5.
    ''' Each row keeps its own copy of this logic, so a change to one row's rules has to be repeated
    ''' in every row's handler.
    ''' </summary>
    Private Sub tbPercentDamaged5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbPercentDamaged5.TextChanged
        If IsNumeric(tbPercentDamaged5.Text) Then
            If CDbl(tbPercentDamaged5.Text) >= 0 And CDbl(tbPercentDamaged5.Text) <= 100 Then
                Try
                    lbDamageValues5.Text = String.Format("{0:C}", Math.Round(((CDbl(tbPercentDamaged5.Text) / 100) * CDbl(lbItemCost5.Text)), 2))
                    lbDamageValues5.Visible = True
                Catch
                End Try
            Else
                MsgBox("Invalid Entry, Value must be Between 0 and 100", MsgBoxStyle.Exclamation, "New Residential Assessment")

                ' Assigning Text here re-enters this handler before this branch finishes, so the
                ' label lines that follow run after the nested recompute and leave the label
                ' hidden with 0.
                tbPercentDamaged5.Text = "0"
                lbDamageValues5.Text = "0"
                lbDamageValues5.Visible = False
                tbPercentDamaged5.Focus()
                tbPercentDamaged5.SelectAll()
            End If
        ElseIf tbPercentDamaged5.Text <> "" And tbPercentDamaged5.Text <> "." Then
            MsgBox("Invalid Entry, No alpha characters or % signs, 50% should be entered as 50", MsgBoxStyle.Exclamation, "New Residential Assessment")

            tbPercentDamaged5.Text = ""
            lbDamageValues5.Text = "0"
            lbDamageValues5.Visible = False
            tbPercentDamaged5.Focus()
            tbPercentDamaged5.SelectAll()
        ElseIf tbPercentDamaged5.Text = "." Then
            MsgBox("Invalid Entry, round to nearest percent. 50% should be entered ad 50 not .50", MsgBoxStyle.Exclamation, "New Residential Assessment")

            tbPercentDamaged5.Text = ""
            lbDamageValues5.Text = "0"
            lbDamageValues5.Visible = False
            tbPercentDamaged5.Focus()
            tbPercentDamaged5.SelectAll()
        ElseIf tbPercentDamaged5.Text = "" Then
            tbPercentDamaged5.Text = "0"
        End If
        changeDamageCollection(CInt(tbPercentDamaged5.Text), 5)
        calculateTotalEstimatedDamages()
    End Sub

    ''' <summary>
    ''' Item 6 counterpart. The range test is inclusive, so 0 gives a zero currency amount and 100
    ''' gives the full item cost.
    ''' </summary>
    Private Sub tbPercentDamaged6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbPercentDamaged6.TextChanged
        If IsNumeric(tbPercentDamaged6.Text) Then
            If CDbl(tbPercentDamaged6.Text) >= 0 And CDbl(tbPercentDamaged6.Text) <= 100 Then
                Try
                    lbDamageValues6.Text = String.Format("{0:C}", Math.Round(((CDbl(tbPercentDamaged6.Text) / 100) * CDbl(lbItemCost6.Text)), 2))
                    lbDamageValues6.Visible = True
                Catch
                End Try
            Else
                MsgBox("Invalid Entry, Value must be Between 0 and 100", MsgBoxStyle.Exclamation, "New Residential Assessment")

                tbPercentDamaged6.Text = "0"
                lbDamageValues6.Text = "0"
                lbDamageValues6.Visible = False
                tbPercentDamaged6.Focus()
                tbPercentDamaged6.SelectAll()
            End If
        ElseIf tbPercentDamaged6.Text <> "" And tbPercentDamaged6.Text <> "." Then
            MsgBox("Invalid Entry, No alpha characters or % signs, 50% should be entered as 50", MsgBoxStyle.Exclamation, "New Residential Assessment")

            tbPercentDamaged6.Text = ""
            lbDamageValues6.Text = "0"
            lbDamageValues6.Visible = False
            tbPercentDamaged6.Focus()
            tbPercentDamaged6.SelectAll()
        ElseIf tbPercentDamaged6.Text = "." Then
            MsgBox("Invalid Entry, round to nearest percent. 50% should be entered ad 50 not .50", MsgBoxStyle.Exclamation, "New Residential Assessment")

            tbPercentDamaged6.Text = ""
            lbDamageValues6.Text = "0"
            lbDamageValues6.Visible = False
            tbPercentDamaged6.Focus()
            tbPercentDamaged6.SelectAll()
        ElseIf tbPercentDamaged6.Text = "" Then
            tbPercentDamaged6.Text = "0"
        End If
        ' Index 6 selects the lbItem6Name label, whose text decides which damage items receive
        ' this percent.
        changeDamageCollection(CInt(tbPercentDamaged6.Text), 6)
        calculateTotalEstimatedDamages()
    End Sub

    ''' <summary>
    ''' Item 7 counterpart. populateDamageValues also stops at 7, so a further row needs both a
    ''' handler like this and a wider loop there.
    ''' </summary>
    Private Sub tbPercentDamaged7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbPercentDamaged7.TextChanged
        If IsNumeric(tbPercentDamaged7.Text) Then
            If CDbl(tbPercentDamaged7.Text) >= 0 And CDbl(tbPercentDamaged7.Text) <= 100 Then
                Try
                    lbDamageValues7.Text = String.Format("{0:C}", Math.Round(((CDbl(tbPercentDamaged7.Text) / 100) * CDbl(lbItemCost7.Text)), 2))
                    lbDamageValues7.Visible = True
                Catch
                End Try
            Else
                MsgBox("Invalid Entry, Value must be Between 0 and 100", MsgBoxStyle.Exclamation, "New Residential Assessment")

                tbPercentDamaged7.Text = "0"
                lbDamageValues7.Text = "0"
                lbDamageValues7.Visible = False
                tbPercentDamaged7.Focus()
                tbPercentDamaged7.SelectAll()
            End If
        ElseIf tbPercentDamaged7.Text <> "" And tbPercentDamaged7.Text <> "." Then
            MsgBox("Invalid Entry, No alpha characters or % signs, 50% should be entered as 50", MsgBoxStyle.Exclamation, "New Residential Assessment")

            tbPercentDamaged7.Text = ""
            lbDamageValues7.Text = "0"
            lbDamageValues7.Visible = False
            tbPercentDamaged7.Focus()
            tbPercentDamaged7.SelectAll()
        ElseIf tbPercentDamaged7.Text = "." Then
            MsgBox("Invalid Entry, round to nearest percent. 50% should be entered ad 50 not .50", MsgBoxStyle.Exclamation, "New Residential Assessment")

            tbPercentDamaged7.Text = ""
            lbDamageValues7.Text = "0"
            lbDamageValues7.Visible = False
            tbPercentDamaged7.Focus()
            tbPercentDamaged7.SelectAll()
        ElseIf tbPercentDamaged7.Text = "" Then
            tbPercentDamaged7.Text = "0"
        End If
        changeDamageCollection(CInt(tbPercentDamaged7.Text), 7)
        calculateTotalEstimatedDamages()
    End Sub
    ''' <summary>
    ''' Disables every percent box found among the children of tabBreakdown's direct children,
    ''' matching any name containing tbPercentD. Controls nested deeper than that second level are
    ''' not reached.
    ''' </summary>
    Private Sub disablePercentDamages()

        Dim C As Control
        Dim ChildC As Control
        For Each C In tabBreakdown.Controls
            For Each ChildC In C.Controls
                If ChildC.Name.Contains("tbPercentD") Then
                    ChildC.Enabled = False
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Mirror of disablePercentDamages, using the same two-level search and name match to turn the
    ''' boxes back on.
    ''' </summary>
    Private Sub enablePercentDamages()

        Dim C As Control
        Dim ChildC As Control
        For Each C In tabBreakdown.Controls
            For Each ChildC In C.Controls
                If ChildC.Name.Contains("tbPercentD") Then
                    ChildC.Enabled = True
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Recomputes all seven damage labels from the current percent text and item cost.
    ''' Controls.Find with child search locates the controls at any depth. A row is skipped when any
    ''' of its three controls is missing, and a conversion failure shows a zero currency amount
    ''' instead of the old text; for example, 10 percent of 5000 shows 500.
    ''' </summary>
    Private Sub populateDamageValues()
        Dim damageValueTextboxControlName As String = ""
        Dim textboxControlName As String = ""
        Dim itemCostLabelControlName As String = ""
        Dim damageValueTextboxControl() As Control
        Dim itemCostLabelControl() As Control
        Dim damageValueLabelControl() As Control
        Dim damageValueTextbox As TextBox
        Dim itemCostLabel As Label
        Dim damageValueLabel As Label

        For i As Integer = 1 To 7
            itemCostLabelControlName = "lbItemCost" & CStr(i)
            textboxControlName = "tbPercentDamaged" & CStr(i)
            ' The name built here is the damage label's and is looked up into
            ' damageValueLabelControl; the percent box's name goes into damageValueTextboxControl.
            damageValueTextboxControlName = "lbDamageValues" & CStr(i)

            damageValueTextboxControl = Me.Controls.Find(textboxControlName, True)
            itemCostLabelControl = Me.Controls.Find(itemCostLabelControlName, True)
            damageValueLabelControl = Me.Controls.Find(damageValueTextboxControlName, True)

            ' And evaluates all three counts, and only the first match for each name is used.
            If damageValueTextboxControl.Length > 0 And itemCostLabelControl.Length > 0 And damageValueLabelControl.Length > 0 Then
                ' These assignments sit outside the Try, so they rely on the found controls being
                ' a TextBox and two Labels.
                damageValueTextbox = damageValueTextboxControl(0)
                itemCostLabel = itemCostLabelControl(0)
                damageValueLabel = damageValueLabelControl(0)
                Try
                    Dim itemCost As Double = CDbl(itemCostLabel.Text)
                    damageValueLabel.Text = String.Format("{0:C}", Math.Round(((CDbl(damageValueTextbox.Text) / 100) * itemCost), 2))
                Catch ex As Exception
                    damageValueLabel.Text = String.Format("{0:C}", 0)
                End Try

            End If
        Next
    End Sub

    ''' <summary>
    ''' Copies a row's percent into the shared collection by matching damage names rather than
    ''' positions. The row's name label text is the key, and every item whose Damage equals it is
    ''' updated, so duplicates all change. A missing label leaves the key empty, and then only items
    ''' with an empty Damage match.
    ''' </summary>
    Private Sub changeDamageCollection(ByVal newPercent As Integer, ByVal damageIndex As Integer)

        Dim thisDamageLabel As String = ""
        Dim damageLabelName As String = "lbItem" & CStr(damageIndex) & "Name"

        Dim damageLabelControl() As Control
        damageLabelControl = Me.Controls.Find(damageLabelName, True)
        If damageLabelControl.Length > 0 Then
            Dim damageLabel As Label = DirectCast(damageLabelControl(0), Label)
            thisDamageLabel = damageLabel.Text
        End If

        Dim newDamage As New BELMETEC.CALMEVIO.BELMETEC.DamageItem

        For Each damageItem As BELMETEC.CALMEVIO.BELMETEC.DamageItem In Me.TheDamageItems
            If damageItem.Damage = thisDamageLabel Then
                damageItem.percentDamaged = newPercent
            End If
        Next
    End Sub

    ''' <summary>
    ''' Recomputes the ratio whenever the output tab is entered, so it reflects values edited
    ''' elsewhere on the form.
    ''' </summary>
    Private Sub tabOutput_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabOutput.Enter
        GetPercentDamaged()
    End Sub

    ''' <summary>
    ''' Derives the damage ratio from whichever value and cost radio buttons are checked. It then
    ''' sets lbPercentDamaged, lbDamageMessage and lbRepairReconstructionOST and mirrors them into
    ''' ThisAssessment's preview. Several handlers call it, so it rebuilds every output from the
    ''' controls each time.
    ''' </summary>
    Public Sub GetPercentDamaged()
        'this function calculates percent damaged
        Dim ValueUsed As Double = 0.0
        Dim CostUsed As Double = 0.0
        Dim ErrorMessage As String = "Data Entry Incomplete"

        ' Every control inside gbValue must be a RadioButton; the loop variable is typed as one,
        ' so any other control placed in the group box would fail the cast. If the checked
        ' option's figure is not numeric, ValueUsed stays 0 and the ID keeps its earlier value;
        ' the incomplete branch below clears the preview text.
        For Each RB As RadioButton In gbValue.Controls
            If RB.Checked Then
                Select Case RB.Text
                    Case "Computed Actual Cash Value"
                        If IsNumeric(lbComputedCashValueOST.Text) Then
                            ValueUsed = CDbl(lbComputedCashValueOST.Text)
                            ThisAssessment.TheAssessmentPreview.ValueDetermination = "Computed Actual Cash Value"
                            ' The summary IDs encode the value source as 1, 2 or 3 in the order of
                            ' these cases, and they change only when the figure is numeric.
                            ThisAssessment.TheOutputSummary.ValueOfBuildingID = 1
                        End If
                    Case "Adj. Tax Assessed Value"
                        If IsNumeric(lbAdjTaxAssessment.Text) Then
                            ValueUsed = CDbl(lbAdjTaxAssessment.Text)
                            ThisAssessment.TheAssessmentPreview.ValueDetermination = "Adjusted Tax Assessed Value"
                            ThisAssessment.TheOutputSummary.ValueOfBuildingID = 2
                        End If
                    Case "Professional Market Appraisal"
                        If IsNumeric(tbProfessionalAppraisal.Text) Then
                            ValueUsed = CDbl(tbProfessionalAppraisal.Text)
                            ThisAssessment.TheAssessmentPreview.ValueDetermination = "Professional Appraisal"
                            ThisAssessment.TheOutputSummary.ValueOfBuildingID = 3
                        End If
                End Select
            End If
        Next

        ' Same shape for gbRepairs, with the same RadioButton-only requirement; its IDs 1 to 3
        ' follow the computed, contractor and community order.
        For Each CB As RadioButton In gbRepairs.Controls
            If CB.Checked Then
                Select Case CB.Text
                    Case "Computed Damages"
                        If IsNumeric(lbComputedDamagesOST.Text) Then
                            CostUsed = CDbl(lbComputedDamagesOST.Text)
                            ThisAssessment.TheAssessmentPreview.CostDetermination = "Computed Damages"
                            ThisAssessment.TheOutputSummary.CostOFRepairsID = 1
                        End If
                    Case "Contractor's Estimate"
                        If IsNumeric(tbContractorsEstimate.Text) Then
                            CostUsed = CDbl(tbContractorsEstimate.Text)
                            ThisAssessment.TheAssessmentPreview.CostDetermination = "Contractor's Estimate"
                            ThisAssessment.TheOutputSummary.CostOFRepairsID = 2
                        End If
                    Case "Community's Estimate"
                        If IsNumeric(tbCommunityEstimate.Text) Then
                            CostUsed = CDbl(tbCommunityEstimate.Text)
                            ThisAssessment.TheAssessmentPreview.CostDetermination = "Community's Estimate"
                            ThisAssessment.TheOutputSummary.CostOFRepairsID = 3
                        End If
                End Select
            End If
        Next

        'Calculate!!!

        If CostUsed > 0.0 And ValueUsed > 0.0 Then
            ' With both sources present, the labels are cleared here and filled by the formatting
            ' and message blocks below.
            lbPercentDamaged.Text = ""
            lbDamageMessage.Text = ""
            lbRepairReconstructionOST.Text = ""
            Try
                ' Cost over value, capped at 1 and floored at 0. For example, 45000 / 100000 gives
                ' 0.45, while 150000 / 100000 gives 1.5, which is cut to 1 and later shown as
                ' 100.0 %.
                percentDamaged = CostUsed / ValueUsed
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

            'Update the damages assessment
        ElseIf DepBasedOnAge = 100 And cbDepreciation.SelectedIndex = 1 And CostUsed > 0 Then
            ' Reached with a cost but no usable value. A depreciation selection at index 1
            ' together with DepBasedOnAge of 100 forces the structure to fully damaged.
            percentDamaged = 1
            lbPercentDamaged.Text = String.Format("{0:0.0 %}", percentDamaged)
            ThisAssessment.TheAssessmentPreview.PercentDamaged = String.Format("{0:0.0 %}", percentDamaged)
            lbDamageMessage.Text = "Substantially Damaged"
            lbRepairReconstructionOST.Text = "100%"
        ElseIf cbNoPyhsicalDamage.Checked = True Then
            ' Applies only when the ratio branch did not run; the literal 0 % here is replaced
            ' with 0.0 % by the formatting block below.
            lbPercentDamaged.Text = "0 %"
            ThisAssessment.TheAssessmentPreview.PercentDamaged = "0 %"
            percentDamaged = 0
            lbDamageMessage.Text = "No Physical Damage"
            lbRepairReconstructionOST.Text = "0.0%"
        ElseIf cbNoPyhsicalDamage.Checked = False Then
            ' The previous run's ratio and sources are cleared so the preview does not keep them.
            percentDamaged = 0
            If CostUsed = 0 Then ThisAssessment.TheAssessmentPreview.CostDetermination = ""
            If ValueUsed = 0 Then ThisAssessment.TheAssessmentPreview.ValueDetermination = ""
            ' These texts act as markers below: Data Entry Incomplete keeps the percent label
            ' unformatted, and TBD skips the repair/reconstruction step.
            lbPercentDamaged.Text = "Data Entry Incomplete"
            lbDamageMessage.Text = "Data Entry Incomplete"
            lbRepairReconstructionOST.Text = "TBD"
        End If
        'Special case to get around 0.0 calculations
        If percentDamaged = 0 And lbPercentDamaged.Text = "Data Entry Incomplete" And cbNoPyhsicalDamage.Checked = False Then
            ' Leaves the incomplete text in place. Every other outcome reaches the ElseIf and is
            ' reformatted, where the % format multiplies by 100, so 0.45 becomes 45.0 %.
            lbPercentDamaged.Text = "Data Entry Incomplete"
        ElseIf lbPercentDamaged.Text <> "Data Entry Incomplete" Then
            lbPercentDamaged.Text = String.Format("{0:0.0 %}", percentDamaged)
            ThisAssessment.TheAssessmentPreview.PercentDamaged = String.Format("{0:0.0 %}", percentDamaged)
        End If
        If CostUsed > 0.0 And ValueUsed > 0.0 And cbNoPyhsicalDamage.Checked = False Then
            ' A ratio of 0.60 or more is substantial, 0.40 up to 0.60 is possibly substantial, and
            ' anything lower is not; for example, 0.45 gives Possibly Substantially Damaged.
            If percentDamaged * 100 >= 60 Then
                lbDamageMessage.Text = "Substantially Damaged"
            ElseIf percentDamaged * 100 >= 40 Then
                lbDamageMessage.Text = "Possibly Substantially Damaged"
            Else
                lbDamageMessage.Text = "Not Substantially Damaged"
            End If
        Else
            ' Skips the message when the depreciation override set the ratio to 1, so its
            ' Substantially Damaged text survives. Otherwise the checkbox picks between No
            ' Physical Damage and the incomplete text, which also applies when both figures exist
            ' but the box is checked.
            If Not (percentDamaged = 1 And cbDepreciation.SelectedIndex = 1) Then
                If cbNoPyhsicalDamage.Checked = True Then
                    lbDamageMessage.Text = "No Physical Damage"
                ElseIf cbNoPyhsicalDamage.Checked = False Then
                    lbDamageMessage.Text = ErrorMessage
                End If
            End If

        End If

        'NEW METHOD


        If lbRepairReconstructionOST.Text <> "TBD" Then
            ' Runs for every outcome except incomplete. It compares lbComputedDamagesOST with
            ' lbComputedCashValueOST directly, whichever radio buttons chose the cost and value
            ' above.
            Dim tempRepairReconsPercent As String
            Try
                ' A full ratio gives 100 % at once; Exit Try jumps past the remaining computation
                ' to the assignments after End Try.
                If percentDamaged = 1 Then
                    tempRepairReconsPercent = "100 %"

                    Exit Try
                End If
                Dim tempBDImrovemntsRepair As String
                Dim tempComputedCashValue As String

                ' Percent signs are stripped before CDbl. A blank or non-numeric label throws, and
                ' the Catch reports TBD.
                tempBDImrovemntsRepair = Replace(lbComputedDamagesOST.Text, "%", "")
                tempComputedCashValue = Replace(lbComputedCashValueOST.Text, "%", "")

                ' A zero cash value gives 0 % without dividing, and damages above the value give
                ' 100 %. Otherwise, for example, 30000 / 120000 formats as 25.0 %.
                If CDbl(tempComputedCashValue) = 0 Then
                    tempRepairReconsPercent = "0 %"
                ElseIf CDbl(tempBDImrovemntsRepair) > CDbl(tempComputedCashValue) Then
                    tempRepairReconsPercent = "100 %"
                Else
                    tempRepairReconsPercent = String.Format("{0:0.0 %}", (CDbl(tempBDImrovemntsRepair) / CDbl(tempComputedCashValue)))
                End If

            Catch ex As Exception
                tempRepairReconsPercent = "TBD"
            End Try

            ' The same string is stored on the assessment and shown on screen.
            ThisAssessment.RepairRecon = tempRepairReconsPercent
            lbRepairReconstructionOST.Text = tempRepairReconsPercent

        End If

    End Sub

    ''' <summary>
    ''' Each Leave handler passes the form, the box's name, and the current property and assessment
    ''' to the shared validation routine when focus leaves that box.
    ''' </summary>
    Private Sub tbProfessionalAppraisal_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbProfessionalAppraisal.Leave
        ValidationRules.validationCheckNon(Me, "tbProfessionalAppraisal", ThisProperty, ThisAssessment)
    End Sub

    Private Sub tbContractorsEstimate_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbContractorsEstimate.Leave
        ValidationRules.validationCheckNon(Me, "tbContractorsEstimate", ThisProperty, ThisAssessment)
    End Sub

    Private Sub tbCommunityEstimate_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbCommunityEstimate.Leave
        ValidationRules.validationCheckNon(Me, "tbCommunityEstimate", ThisProperty, ThisAssessment)
    End Sub

    Private Sub tbTaxAssessment_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbTaxAssessment.Leave
        ValidationRules.validationCheckNon(Me, "tbTaxAssessment", ThisProperty, ThisAssessment)
    End Sub

    Private Sub tbFactorAdjustment_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbFactorAdjustment.Leave
        ValidationRules.validationCheckNon(Me, "tbFactorAdjustment", ThisProperty, ThisAssessment)
    End Sub
    ''' <summary>
    ''' Turns the entered tax assessment and adjustment factor into the adjusted tax value. When
    ''' that value is zero or more it is shown and its radio button enabled; otherwise the option is
    ''' hidden and disabled. It always finishes with GetPercentDamaged, so the ratio follows the new
    ''' adjusted value.
    ''' </summary>
    Public Sub HandleTaxValue()


        'this function will handle the calculation of the tax assessed value
        Try
            Dim tempTaxAssessment As Double
            Dim tempFactoredAdjust As Double
            Dim tempAdjustedAmount As Double

            ' Dollar signs and commas are removed first, so $250,000 parses as 250000. Any other
            ' unreadable text jumps to the outer Catch and disables the option.
            tempTaxAssessment = CDbl(Me.tbTaxAssessment.Text.Replace("$", "").Replace(",", ""))
            Try
                ' Only the percent sign is stripped, and the number is multiplied as entered. An
                ' unreadable factor becomes 0, which still yields a shown value of zero.
                tempFactoredAdjust = CDbl(Me.tbFactorAdjustment.Text.Replace("%", ""))
            Catch ex As Exception
                tempFactoredAdjust = 0
            End Try

            ' For example, 200000 with a factor of 1.1 gives 220000, which is shown as currency
            ' and copied to the preview's TaxValue.
            tempAdjustedAmount = tempTaxAssessment * tempFactoredAdjust
            'enable the percentage of value

            If tempAdjustedAmount >= 0 Then
                Me.lbAdjTaxAssessment.Visible = True
                lbAdjTaxAssessment.Text = String.Format("{0:C}", tempAdjustedAmount)
                ThisAssessment.TheAssessmentPreview.TaxValue = lbAdjTaxAssessment.Text
                Me.rbAdjTaxValue.Enabled = True
            Else
                ' Only a negative product reaches here. Unchecking rbAdjTaxValue raises its
                ' CheckedChanged handler, which records 2 in PreviousValueCB when StopEvents is
                ' False.
                Me.lbAdjTaxAssessment.Visible = False
                Me.lbAdjTaxAssessment.Text = ""
                Me.rbAdjTaxValue.Checked = False
                Me.rbAdjTaxValue.Enabled = False
                ThisAssessment.TheAssessmentPreview.TaxValue = ""
            End If

        Catch ex As Exception
            ' Same reset as the negative case, for a tax figure that will not convert.
            Me.lbAdjTaxAssessment.Visible = False
            Me.lbAdjTaxAssessment.Text = ""
            Me.rbAdjTaxValue.Checked = False
            Me.rbAdjTaxValue.Enabled = False
            ThisAssessment.TheAssessmentPreview.TaxValue = ""
        End Try

        ' Runs after either branch, so the ratio picks up the new or cleared adjusted value.
        GetPercentDamaged()

    End Sub
    ''' <summary>
    ''' Although named _Click, it handles CheckedChanged, which fires both for the button losing the
    ''' check and for the one gaining it. When StopEvents is False, losing the check records 1 in
    ''' PreviousValueCB and gaining it recomputes the ratio; sender.checked is resolved late-bound.
    ''' </summary>
    Private Sub rbComputedActualCashValue_Click(sender As System.Object, e As System.EventArgs) Handles rbComputedActualCashValue.CheckedChanged
        If StopEvents = False Then
            If sender.checked = False Then
                PreviousValueCB = 1
            Else
                GetPercentDamaged()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same pattern for the adjusted tax option, recorded as 2 in PreviousValueCB.
    ''' </summary>
    Private Sub rbAdjTaxValue_Click(sender As System.Object, e As System.EventArgs) Handles rbAdjTaxValue.CheckedChanged
        If StopEvents = False Then
            If sender.checked = False Then
                PreviousValueCB = 2
            Else
                GetPercentDamaged()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the professional appraisal option, recorded as 3.
    ''' </summary>
    Private Sub rbProfessionalAppraisal_Click(sender As System.Object, e As System.EventArgs) Handles rbProfessionalAppraisal.CheckedChanged
        If StopEvents = False Then
            If sender.checked = False Then
                PreviousValueCB = 3
            Else
                GetPercentDamaged()
            End If
        End If
    End Sub

End Class
