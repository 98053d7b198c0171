' Drives the damage breakdown tab of a residential form. Entering the tab shows the total
' replacement cost and, depending on the residence type, disables or reloads the percent damage
' inputs. Each numbered percent-damaged box selects its text when clicked or focused. On every
' text change it checks for a 0 to 100 percentage, turns it into a dollar damage value from the
' item cost label with the same number, passes the result to changeDamageCollection and
' recalculates the total estimated damages. Helpers find numbered labels by name, rescale
' percentage labels, move a cent-level rounding gap onto the largest item cost, toggle the
' adjustment check boxes and copy adjusted percentages into damage items, while StopEvents and
' FromHandleAdjustments are form-level flags read here.
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports Microsoft.Win32
Imports BELMETEC.CALMEVIO.BELMETEC
Imports Microsoft.ApplicationBlocks.ExceptionManagement

Partial Public Class frmNewResidential
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scales each percent breakdown label numbered 1 to 12 down by theDiff percent of its own
    ''' value, so the labels keep their relative proportions. For example, theDiff 10 turns a label
    ''' reading 40 into 40 minus 4, which is 36.0. A negative theDiff scales the labels up instead.
    ''' </summary>
    Private Sub percentAdjustment(ByVal theDiff As Double)
        For i As Integer = 1 To 12

            ' Controls.Find with True also searches nested containers, so a label inside a panel
            ' or tab page is still found; only the first match is used, and a number with no label
            ' is skipped.
            Dim theCtrl As Control() = Controls.Find("lbPercentBreakdown" & i, True)

            If theCtrl.Length > 0 Then
                Dim theLabel As Label = theCtrl(0)
                Dim portion As Double = 0
                Dim newPercent As Double = 0

                ' portion is theDiff percent of the label's current value: with theDiff 5 and a
                ' label of 30, portion is 1.5 and the new value is 28.5.
                portion = theDiff * (CDbl(theLabel.Text) / 100)
                newPercent = CDbl(theLabel.Text) - portion

                ' Format returns text with one decimal place, and assigning that text back to the
                ' Double converts it again, so the label ends up showing at most one decimal.
                newPercent = Format(newPercent, "0.0")

                theLabel.Text = newPercent

            End If
        Next
    End Sub
    ''' <summary>
    ''' With a total of 1,000.00 and item costs summing to 1,000.03, theDiff is 0.03 and the largest
    ''' item, say 400.00, becomes 399.97. Any exception, such as a label whose text CDbl cannot
    ''' read, is swallowed by the empty Catch, and any label not yet written keeps its value.
    ''' </summary>
    Private Sub checkRoundingDollars()
        'See if the sum of the item costs adds up to the total replacementcost. If not, compare to see if >0 or <0
        'add or subtract to the largest item
        Try


            Dim workingRepCost As Double = CDbl(lbTotalReplacementCost.Text)
            Dim theTotalCosts As Double
            ' Numbers with no matching label are skipped, so only the cost labels that exist count
            ' toward theTotalCosts.
            For i As Integer = 1 To 12
                Dim theCtrl As Control() = Controls.Find("lbItemCost" & i, True)
                If theCtrl.Length > 0 Then
                    Dim theLabel As Label = theCtrl(0)
                    theTotalCosts += CDbl(theLabel.Text)
                End If
            Next

            ' Rounding to cents stops floating-point residue from the sum from triggering an
            ' adjustment; a difference that rounds to 0.00 counts as balanced.
            Dim theDiff As Double = Math.Round(theTotalCosts - workingRepCost, 2)
            If theDiff <> 0 Then
                ' A positive difference means the items overshoot the total, so the largest item
                ' is reduced; the Else branch handles the shortfall.
                If theDiff > 0 Then
                    Dim idxOfBiggest As Integer
                    ' theTotalCosts is no longer needed as a sum here and is reused as the running
                    ' maximum; a later item replaces the current pick only when it is strictly
                    ' larger, so ties stay with the lower number.
                    For i As Integer = 1 To 12
                        Dim theCtrl As Control() = Controls.Find("lbItemCost" & i, True)
                        If theCtrl.Length > 0 Then
                            If i = 1 Then
                                Dim theLabel As Label = theCtrl(0)
                                idxOfBiggest = i
                                theTotalCosts = CDbl(theLabel.Text)
                            Else
                                Dim theLabel As Label = theCtrl(0)
                                If theTotalCosts < CDbl(theLabel.Text) Then
                                    idxOfBiggest = i
                                    theTotalCosts = CDbl(theLabel.Text)
                                End If
                            End If
                        End If
                    Next
                    ' The chosen label is looked up again by its number rather than kept from the
                    ' scan. The adjusted value is written back in {0:C} currency form.
                    Dim biggestCtrl As Control() = Controls.Find("lbItemCost" & idxOfBiggest, True)
                    If biggestCtrl.Length > 0 Then
                        Dim biggestLabel As Label = biggestCtrl(0)
                        'subtract theDIff from the biggest
                        biggestLabel.Text = String.Format("{0:C}", CDbl(biggestLabel.Text) - theDiff)
                    End If

                Else
                    ' In this branch theTotalCosts is reset to item 1's cost and reused as the
                    ' running maximum, so the scan keeps the largest cost, ties going to the
                    ' lowest index. Subtracting the negative theDiff below adds the shortfall to
                    ' that item.
                    Dim idxOfBiggest As Integer
                    For i As Integer = 1 To 12
                        Dim theCtrl As Control() = Controls.Find("lbItemCost" & i, True)
                        If theCtrl.Length > 0 Then
                            If i = 1 Then
                                Dim theLabel As Label = theCtrl(0)
                                idxOfBiggest = i
                                theTotalCosts = CDbl(theLabel.Text)
                            Else
                                Dim theLabel As Label = theCtrl(0)
                                ' Unlike the positive branch, a later item must also be above zero
                                ' to be picked. Because And evaluates both sides, CDbl runs on the
                                ' same text twice.
                                If theTotalCosts < CDbl(theLabel.Text) And CDbl(theLabel.Text) > 0 Then
                                    idxOfBiggest = i
                                    theTotalCosts = CDbl(theLabel.Text)
                                End If
                            End If
                        End If
                    Next
                    ' With a total of 1,000.00 and items summing to 999.98, theDiff is -0.02, and
                    ' a largest item of 400.00 becomes 400.02.
                    Dim biggestCtrl As Control() = Controls.Find("lbItemCost" & idxOfBiggest, True)
                    If biggestCtrl.Length > 0 Then
                        Dim biggestLabel As Label = biggestCtrl(0)
                        'subtract theDIff from the biggest
                        biggestLabel.Text = String.Format("{0:C}", CDbl(biggestLabel.Text) - theDiff)
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Disables the six adjustment check boxes together; turnOnAdjustmentsCB re-enables the same
    ''' six, so the two lists must stay matched for the pair to restore the same state.
    ''' </summary>
    Private Sub turnOffAdjustmentsCB()
        cbFoundation.Enabled = False
        cbHVAC.Enabled = False
        cbRoofing.Enabled = False
        cbSuperStructure.Enabled = False
        cbExteriorFinish.Enabled = False
        cbStory.Enabled = False
    End Sub

    Private Sub turnOnAdjustmentsCB()
        cbFoundation.Enabled = True
        cbHVAC.Enabled = True
        cbRoofing.Enabled = True
        cbSuperStructure.Enabled = True
        cbExteriorFinish.Enabled = True
        cbStory.Enabled = True
    End Sub
    ''' <summary>
    ''' When FromHandleAdjustments is True, copies percentDamaged from workingDamages onto each item
    ''' of theDamageItems whose Damage matches; otherwise the list comes back untouched. The items
    ''' are changed in place and the list passed in is the one returned, so the caller's list and
    ''' the result are the same object. If several working items share a Damage value, the last one
    ''' in workingDamages wins, and an item with no match keeps its own percentage.
    ''' </summary>
    Private Function makeNewDamageItems(ByVal theDamageItems As ArrayList, ByVal workingDamages As ArrayList) As ArrayList
        'NEW Create damages from adjusted itemcost entered by user
        Dim returnArray As New ArrayList

        If FromHandleAdjustments = True Then
            For Each d As DamageItem In theDamageItems
                For Each i As DamageItem In workingDamages
                    If d.Damage = i.Damage Then
                        d.percentDamaged = i.percentDamaged
                    End If
                Next
            Next
        End If

        Return theDamageItems
    End Function

    ''' <summary>
    ''' Runs each time the breakdown tab gains focus and refreshes the displayed total from the
    ''' base-cost label; text that CDbl cannot read gives 0, shown as currency zero. Residence type
    ''' index 0 turns the percent damage inputs off. Any other index turns them on and reloads item
    ''' costs before damage values.
    ''' </summary>
    Private Sub tpBreakdown_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabBreakdown.Enter
        Dim totalCost As Double
        Try
            totalCost = CDbl(lbTotalReplacementCostBaseCost.Text)
        Catch ex As Exception
            totalCost = 0
        End Try
        lbTotalReplacementCost.Text = String.Format("{0:C}", totalCost)

        If cbResidenceType.SelectedIndex = 0 Then
            disablePercentDamages()
        Else
            enablePercentDamages()
            populateItemCost()
            populateDamageValues()
        End If
    End Sub

    ''' <summary>
    ''' Selecting all text on click means a newly typed value replaces the old percentage instead of
    ''' being added to it; the same pair of handlers repeats for every numbered box.
    ''' </summary>
    Private Sub tbPercentDamaged1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPercentDamaged1.Click
        tbPercentDamaged1.SelectAll()
    End Sub

    ''' <summary>
    ''' Enter covers focus that arrives from the keyboard, such as tabbing in, where no click event
    ''' is raised.
    ''' </summary>
    Private Sub tbPercentDamaged1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPercentDamaged1.Enter
        tbPercentDamaged1.SelectAll()
    End Sub

    Private Sub tbPercentDamaged2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPercentDamaged2.Click
        tbPercentDamaged2.SelectAll()
    End Sub

    Private Sub tbPercentDamaged2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPercentDamaged2.Enter
        tbPercentDamaged2.SelectAll()
    End Sub

    Private Sub tbPercentDamaged3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPercentDamaged3.Click
        tbPercentDamaged3.SelectAll()
    End Sub

    Private Sub tbPercentDamaged3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPercentDamaged3.Enter
        tbPercentDamaged3.SelectAll()
    End Sub

    Private Sub tbPercentDamaged4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPercentDamaged4.Click
        tbPercentDamaged4.SelectAll()
    End Sub

    Private Sub tbPercentDamaged4_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPercentDamaged4.Enter
        tbPercentDamaged4.SelectAll()
    End Sub

    Private Sub tbPercentDamaged5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPercentDamaged5.Click
        tbPercentDamaged5.SelectAll()
    End Sub
    Private Sub tbPercentDamaged5_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPercentDamaged5.Enter
        tbPercentDamaged5.SelectAll()

    End Sub

    Private Sub tbPercentDamaged6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPercentDamaged6.Click
        tbPercentDamaged6.SelectAll()
    End Sub

    Private Sub tbPercentDamaged6_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPercentDamaged6.Enter
        tbPercentDamaged6.SelectAll()
    End Sub

    Private Sub tbPercentDamaged7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPercentDamaged7.Click
        tbPercentDamaged7.SelectAll()
    End Sub

    Private Sub tbPercentDamaged7_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPercentDamaged7.Enter
        tbPercentDamaged7.SelectAll()
    End Sub

    Private Sub tbPercentDamaged8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPercentDamaged8.Click
        tbPercentDamaged8.SelectAll()
    End Sub

    Private Sub tbPercentDamaged8_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPercentDamaged8.Enter
        tbPercentDamaged8.SelectAll()
    End Sub

    Private Sub tbPercentDamaged9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPercentDamaged9.Click
        tbPercentDamaged9.SelectAll()
    End Sub

    Private Sub tbPercentDamaged9_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPercentDamaged9.Enter
        tbPercentDamaged9.SelectAll()
    End Sub

    Private Sub tbPercentDamaged10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPercentDamaged10.Click
        tbPercentDamaged10.SelectAll()
    End Sub
    Private Sub tbPercentDamaged10_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPercentDamaged10.Enter
        tbPercentDamaged10.SelectAll()
    End Sub

    Private Sub tbPercentDamaged11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPercentDamaged11.Click
        tbPercentDamaged11.SelectAll()
    End Sub
    Private Sub tbPercentDamaged11_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPercentDamaged11.Enter
        tbPercentDamaged11.SelectAll()
    End Sub

    Private Sub tbPercentDamaged12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPercentDamaged12.Click
        tbPercentDamaged12.SelectAll()
    End Sub
    Private Sub tbPercentDamaged12_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPercentDamaged12.Enter
        tbPercentDamaged12.SelectAll()
    End Sub

    ''' <summary>
    ''' Checks box 1 and turns its percentage into a dollar damage value: percent / 100 times
    ''' lbItemCost1, rounded to cents, so 25 against a cost of 1,200 gives 300.00, shown as
    ''' currency. Input that is out of range or not a number is reset to 0, its damage label is
    ''' hidden, and focus returns with the text selected for retyping. Of these handlers, only this
    ''' one does nothing while StopEvents is True, so setting that flag skips checking and
    ''' recalculation for box 1 alone.
    ''' </summary>
    Private Sub tbPercentDamaged1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbPercentDamaged1.TextChanged
        If StopEvents = False Then
            If IsNumeric(tbPercentDamaged1.Text) Then

                ' Both ends are inclusive, so 0 and 100 are accepted, while -1 or 100.5 falls to
                ' the reset branch.
                If CDbl(tbPercentDamaged1.Text) >= 0 And CDbl(tbPercentDamaged1.Text) <= 100 Then

                    Try
                        ' If the item cost label cannot be read, the Catch leaves the damage label
                        ' with its previous text and visibility.
                        lbDamageValues1.Text = String.Format("{0:C}", Math.Round(CDbl(tbPercentDamaged1.Text) / 100 * CDbl(lbItemCost1.Text), 2))
                        lbDamageValues1.Visible = True
                    Catch

                    End Try
                Else
                    ' Setting Text inside its own TextChanged handler raises the event again. The
                    ' nested call sees "0", writes a zero damage value and updates the collection.
                    ' Then this outer call sets the label to "0", hides it, and still reaches the
                    ' collection update below with "0".
                    tbPercentDamaged1.Text = "0"
                    lbDamageValues1.Text = "0"
                    lbDamageValues1.Visible = False
                    tbPercentDamaged1.Focus()
                    tbPercentDamaged1.SelectAll()
                End If
            ElseIf tbPercentDamaged1.Text <> "" And tbPercentDamaged1.Text <> "." Then
                tbPercentDamaged1.Text = "0"
                lbDamageValues1.Text = "0"
                lbDamageValues1.Visible = False
                tbPercentDamaged1.Focus()
                tbPercentDamaged1.SelectAll()
            ElseIf tbPercentDamaged1.Text = "." Then
                tbPercentDamaged1.Text = "0"
                lbDamageValues1.Text = "0"
                lbDamageValues1.Visible = False
                tbPercentDamaged1.Focus()
                tbPercentDamaged1.SelectAll()
            ElseIf tbPercentDamaged1.Text = "" Then
                tbPercentDamaged1.Text = "0"
            End If

            ' The collection receives the box's text as it stands after any reset, with the box
            ' number as the index, and the total is recalculated after that update.
            changeDamageCollection(tbPercentDamaged1.Text, 1)
            calculateTotalEstimatedDamages()
        End If
    End Sub

    ''' <summary>
    ''' Works like box 1 with lbItemCost2 and lbDamageValues2, with two differences: it does not
    ''' check StopEvents, and text that is not a number, or a lone ".", is cleared to "" rather than
    ''' "0".
    ''' </summary>
    Private Sub tbPercentDamaged2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbPercentDamaged2.TextChanged
        If IsNumeric(tbPercentDamaged2.Text) Then
            If CDbl(tbPercentDamaged2.Text) >= 0 And CDbl(tbPercentDamaged2.Text) <= 100 Then
                Try
                    lbDamageValues2.Text = String.Format("{0:C}", Math.Round(CDbl(tbPercentDamaged2.Text) / 100 * CDbl(lbItemCost2.Text), 2))
                    lbDamageValues2.Visible = True
                Catch

                End Try
            Else
                tbPercentDamaged2.Text = "0"
                lbDamageValues2.Text = "0"
                lbDamageValues2.Visible = False
                tbPercentDamaged2.Focus()
                tbPercentDamaged2.SelectAll()
            End If
        ElseIf tbPercentDamaged2.Text <> "" And tbPercentDamaged2.Text <> "." Then
            ' Clearing to "" fires the handler again. Its empty branch sets "0", which fires once
            ' more into the numeric branch. After the chain the box reads "0", the label is
            ' hidden, and the collection has received "0" from each level, with this call's own
            ' update coming last.
            tbPercentDamaged2.Text = ""
            lbDamageValues2.Text = "0"
            lbDamageValues2.Visible = False
            tbPercentDamaged2.Focus()
            tbPercentDamaged2.SelectAll()
        ElseIf tbPercentDamaged2.Text = "." Then
            tbPercentDamaged2.Text = ""
            lbDamageValues2.Text = "0"
            lbDamageValues2.Visible = False
            tbPercentDamaged2.Focus()
            tbPercentDamaged2.SelectAll()
        ElseIf tbPercentDamaged2.Text = "" Then
            tbPercentDamaged2.Text = "0"
        End If
        changeDamageCollection(tbPercentDamaged2.Text, 2)
        calculateTotalEstimatedDamages()
    End Sub

    ''' <summary>
    ''' Box 3 follows the box 2 rules exactly, pairing tbPercentDamaged3 with lbItemCost3 and
    ''' lbDamageValues3 and passing index 3.
    ''' </summary>
    Private Sub tbPercentDamaged3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbPercentDamaged3.TextChanged
        If IsNumeric(tbPercentDamaged3.Text) Then
            If CDbl(tbPercentDamaged3.Text) >= 0 And CDbl(tbPercentDamaged3.Text) <= 100 Then
                Try
                    ' 10 percent of an item cost of 2,500.50 gives 250.05.
                    lbDamageValues3.Text = String.Format("{0:C}", Math.Round(CDbl(tbPercentDamaged3.Text) / 100 * CDbl(lbItemCost3.Text), 2))
                    lbDamageValues3.Visible = True
                Catch

                End Try
            Else
                tbPercentDamaged3.Text = "0"
                lbDamageValues3.Text = "0"
                lbDamageValues3.Visible = False
                tbPercentDamaged3.Focus()
                tbPercentDamaged3.SelectAll()
            End If
        ElseIf tbPercentDamaged3.Text <> "" And tbPercentDamaged3.Text <> "." Then
            tbPercentDamaged3.Text = ""
            lbDamageValues3.Text = "0"
            lbDamageValues3.Visible = False
            tbPercentDamaged3.Focus()
            tbPercentDamaged3.SelectAll()
        ElseIf tbPercentDamaged3.Text = "." Then
            tbPercentDamaged3.Text = ""
            lbDamageValues3.Text = "0"
            lbDamageValues3.Visible = False
            tbPercentDamaged3.Focus()
            tbPercentDamaged3.SelectAll()
        ElseIf tbPercentDamaged3.Text = "" Then
            tbPercentDamaged3.Text = "0"
        End If

        changeDamageCollection(tbPercentDamaged3.Text, 3)
        calculateTotalEstimatedDamages()

    End Sub

    ''' <summary>
    ''' Box 4 uses the same rules with index 4; an entry of 100 gives a damage value equal to the
    ''' whole of lbItemCost4.
    ''' </summary>
    Private Sub tbPercentDamaged4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbPercentDamaged4.TextChanged
        If IsNumeric(tbPercentDamaged4.Text) Then
            If CDbl(tbPercentDamaged4.Text) >= 0 And CDbl(tbPercentDamaged4.Text) <= 100 Then
                Try
                    lbDamageValues4.Text = String.Format("{0:C}", Math.Round(CDbl(tbPercentDamaged4.Text) / 100 * CDbl(lbItemCost4.Text), 2))
                    lbDamageValues4.Visible = True
                Catch

                End Try
            Else
                tbPercentDamaged4.Text = "0"
                lbDamageValues4.Text = "0"
                lbDamageValues4.Visible = False
                tbPercentDamaged4.Focus()
                tbPercentDamaged4.SelectAll()
            End If
        ElseIf tbPercentDamaged4.Text <> "" And tbPercentDamaged4.Text <> "." Then
            tbPercentDamaged4.Text = ""
            lbDamageValues4.Text = "0"
            lbDamageValues4.Visible = False
            tbPercentDamaged4.Focus()
            tbPercentDamaged4.SelectAll()
        ElseIf tbPercentDamaged4.Text = "." Then
            tbPercentDamaged4.Text = ""
            lbDamageValues4.Text = "0"
            lbDamageValues4.Visible = False
            tbPercentDamaged4.Focus()
            tbPercentDamaged4.SelectAll()
        ElseIf tbPercentDamaged4.Text = "" Then
            tbPercentDamaged4.Text = "0"
        End If

        changeDamageCollection(tbPercentDamaged4.Text, 4)
        calculateTotalEstimatedDamages()

    End Sub

    ''' <summary>
    ''' Box 5 uses the same rules with index 5; a decimal entry such as 12.5 is a number within
    ''' range, so against an item cost of 800 it gives 100.00.
    ''' </summary>
    Private Sub tbPercentDamaged5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbPercentDamaged5.TextChanged
        If IsNumeric(tbPercentDamaged5.Text) Then
            If CDbl(tbPercentDamaged5.Text) >= 0 And CDbl(tbPercentDamaged5.Text) <= 100 Then
                Try
                    lbDamageValues5.Text = String.Format("{0:C}", Math.Round(CDbl(tbPercentDamaged5.Text) / 100 * CDbl(lbItemCost5.Text), 2))
                    lbDamageValues5.Visible = True
                Catch

                End Try
            Else
                tbPercentDamaged5.Text = "0"
                lbDamageValues5.Text = "0"
                lbDamageValues5.Visible = False
                tbPercentDamaged5.Focus()
                tbPercentDamaged5.SelectAll()
            End If
        ElseIf tbPercentDamaged5.Text <> "" And tbPercentDamaged5.Text <> "." Then
            tbPercentDamaged5.Text = ""
            lbDamageValues5.Text = "0"
            lbDamageValues5.Visible = False
            tbPercentDamaged5.Focus()
            tbPercentDamaged5.SelectAll()
        ElseIf tbPercentDamaged5.Text = "." Then
            tbPercentDamaged5.Text = ""
            lbDamageValues5.Text = "0"
            lbDamageValues5.Visible = False
            tbPercentDamaged5.Focus()
            tbPercentDamaged5.SelectAll()
        ElseIf tbPercentDamaged5.Text = "" Then
            tbPercentDamaged5.Text = "0"
        End If

        changeDamageCollection(tbPercentDamaged5.Text, 5)

        calculateTotalEstimatedDamages()

    End Sub

    ''' <summary>
    ''' Box 6 uses the same rules with index 6; entering 101 takes the out-of-range branch, resets
    ''' the box to 0, hides lbDamageValues6 and returns focus here.
    ''' </summary>
    Private Sub tbPercentDamaged6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbPercentDamaged6.TextChanged
        If IsNumeric(tbPercentDamaged6.Text) Then
            If CDbl(tbPercentDamaged6.Text) >= 0 And CDbl(tbPercentDamaged6.Text) <= 100 Then
                Try
                    lbDamageValues6.Text = String.Format("{0:C}", Math.Round(CDbl(tbPercentDamaged6.Text) / 100 * CDbl(lbItemCost6.Text), 2))
                    lbDamageValues6.Visible = True
                Catch

                End Try
            Else
                tbPercentDamaged6.Text = "0"
                lbDamageValues6.Text = "0"
                lbDamageValues6.Visible = False
                tbPercentDamaged6.Focus()
                tbPercentDamaged6.SelectAll()
            End If
        ElseIf tbPercentDamaged6.Text <> "" And tbPercentDamaged6.Text <> "." Then
            tbPercentDamaged6.Text = ""
            lbDamageValues6.Text = "0"
            lbDamageValues6.Visible = False
            tbPercentDamaged6.Focus()
            tbPercentDamaged6.SelectAll()
        ElseIf tbPercentDamaged6.Text = "." Then
            tbPercentDamaged6.Text = ""
            lbDamageValues6.Text = "0"
            lbDamageValues6.Visible = False
            tbPercentDamaged6.Focus()
            tbPercentDamaged6.SelectAll()
        ElseIf tbPercentDamaged6.Text = "" Then
            tbPercentDamaged6.Text = "0"
        End If
        changeDamageCollection(tbPercentDamaged6.Text, 6)
        calculateTotalEstimatedDamages()
    End Sub

    ''' <summary>
    ''' Box 7 uses the same rules with index 7; damage values are rounded to two decimals before
    ''' formatting, so 33.333 percent of 100 gives 33.33.
    ''' </summary>
    Private Sub tbPercentDamaged7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbPercentDamaged7.TextChanged
        If IsNumeric(tbPercentDamaged7.Text) Then

            If CDbl(tbPercentDamaged7.Text) >= 0 And CDbl(tbPercentDamaged7.Text) <= 100 Then
                Try
                    lbDamageValues7.Text = String.Format("{0:C}", Math.Round(CDbl(tbPercentDamaged7.Text) / 100 * CDbl(lbItemCost7.Text), 2))
                    lbDamageValues7.Visible = True
                Catch

                End Try
            Else
                tbPercentDamaged7.Text = "0"
                lbDamageValues7.Text = "0"
                lbDamageValues7.Visible = False
                tbPercentDamaged7.Focus()
                tbPercentDamaged7.SelectAll()
            End If

        ElseIf tbPercentDamaged7.Text <> "" And tbPercentDamaged7.Text <> "." Then
            tbPercentDamaged7.Text = ""
            lbDamageValues7.Text = "0"
            lbDamageValues7.Visible = False
            tbPercentDamaged7.Focus()
            tbPercentDamaged7.SelectAll()
        ElseIf tbPercentDamaged7.Text = "." Then
            tbPercentDamaged7.Text = ""
            lbDamageValues7.Text = "0"
            lbDamageValues7.Visible = False
            tbPercentDamaged7.Focus()
            tbPercentDamaged7.SelectAll()
        ElseIf tbPercentDamaged7.Text = "" Then
            tbPercentDamaged7.Text = "0"
        End If
        changeDamageCollection(tbPercentDamaged7.Text, 7)
        calculateTotalEstimatedDamages()
    End Sub

    ''' <summary>
    ''' Box 8 uses the same rules with index 8. Like boxes 2 to 7, it runs even while StopEvents is
    ''' True, so changes to its text made by code also update the collection and totals.
    ''' </summary>
    Private Sub tbPercentDamaged8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbPercentDamaged8.TextChanged
        If IsNumeric(tbPercentDamaged8.Text) Then

            If CDbl(tbPercentDamaged8.Text) >= 0 And CDbl(tbPercentDamaged8.Text) <= 100 Then
                Try
                    lbDamageValues8.Text = String.Format("{0:C}", Math.Round(CDbl(tbPercentDamaged8.Text) / 100 * CDbl(lbItemCost8.Text), 2))
                    lbDamageValues8.Visible = True
                Catch

                End Try
            Else
                tbPercentDamaged8.Text = "0"
                lbDamageValues8.Text = "0"
                lbDamageValues8.Visible = False
                tbPercentDamaged8.Focus()
                tbPercentDamaged8.SelectAll()
            End If

        ElseIf tbPercentDamaged8.Text <> "" And tbPercentDamaged8.Text <> "." Then
            tbPercentDamaged8.Text = ""
            lbDamageValues8.Text = "0"
            lbDamageValues8.Visible = False
            tbPercentDamaged8.Focus()
            tbPercentDamaged8.SelectAll()
        ElseIf tbPercentDamaged8.Text = "." Then
            tbPercentDamaged8.Text = ""
            lbDamageValues8.Text = "0"
            lbDamageValues8.Visible = False
            tbPercentDamaged8.Focus()
            tbPercentDamaged8.SelectAll()
        ElseIf tbPercentDamaged8.Text = "" Then
            tbPercentDamaged8.Text = "0"
        End If
        ' The index passed here must match the box number; a handler copied for another box needs
        ' its text box name, both label names and this index changed together.
        changeDamageCollection(tbPercentDamaged8.Text, 8)
        calculateTotalEstimatedDamages()
    End Sub

End Class
