' Keeps six refinement rows of the form in step with the shared TheRefinements list. When a row's
' quantity text or unit cost changes, the handler prices the row as quantity times unit cost,
' rounded to cents and shown as currency in the row's item-cost label. It then rebuilds that row's
' Refinement from its name label and swaps it into TheRefinements in place of the entry with the
' same RefinementID. Every change handler honours the form-wide StopEvents flag and raises it
' while writing 0 back over a bad entry, then calls doCalculations. Click and Enter handlers
' select a field's whole content, and the add-refinement name box runs validationCheckNon when it
' loses focus.
Imports BELMETEC.CALMEVIO.BELMETEC


Partial Public Class frmNewCommercial
    Inherits System.Windows.Forms.Form


#Region "Private Sub of Tabls,text box in Refinement"
    ''' <summary>
    ''' Reprices row 1 when its unit cost changes and stores the row's quantity and cost in
    ''' TheRefinements. Example: quantity text "3" with unit cost 2.5 gives 7.5, shown as "$7.50"
    ''' under a US culture, since {0:C} follows the current culture.
    ''' </summary>
    Private Sub tbRefinement1UnitCost_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbRefinement1UnitCost.ValueChanged
        ' The Catch blocks raise StopEvents while writing 0 into a control, so that write lands
        ' here and returns at once instead of repricing; while it is set, doCalculations is
        ' skipped as well.
        If StopEvents = True Then
            Exit Sub
        End If
        ' A lone "." is what the quantity box holds partway through typing a value such as ".5";
        ' it cannot be parsed, so the row is left alone rather than reset. The text is compared
        ' untrimmed here, so " ." goes on, fails the parse and zeroes the unit cost.
        If Not tbRefinement1Qty.Text = "." Then
            ' Any exception in this block, from an unparsable quantity or cost or from the
            ' lookups, goes to the Catch; the label is not recomputed for the zeroed cost because
            ' the reset runs with StopEvents raised.
            Try
                Dim vResult As Double = CType(tbRefinement1UnitCost.Value, Double)
                ' Math.Round to 2 places uses the default to-even rule at an exact midpoint:
                ' quantity 0.5 times unit cost 0.25 is 0.125, which becomes 0.12, not 0.13.
                lbRefinement1ItemCost.Text = String.Format("{0:C}", Math.Round((CType(tbRefinement1Qty.Text, Double) * CType(tbRefinement1UnitCost.Value, Double)), 2))

                Dim tmpRefinement As New BELMETEC.CALMEVIO.BELMETEC.Refinement
                ' The New instance is overwritten straight away by the result for this row's name
                ' label, so fields that result already carries, other than the three set next, go
                ' into TheRefinements as they are.
                tmpRefinement = getRefinementFromOldRefinements(lbRefinement1Name.Text)
                ' The ID is looked up again from the name, and the replacement loop below matches
                ' on it, so the label must hold a name this lookup knows.
                tmpRefinement.RefinementID = BELMETEC.CALMEVIO.BELMETEC.Refinement.getRefinementID_RefinementName(lbRefinement1Name.Text)
                tmpRefinement.Quantity = CType(tbRefinement1Qty.Text, Double)
                ' The control's Text may carry a "$", which is stripped before parsing; the
                ' pricing above read Value instead.
                tmpRefinement.UnitCost = CType(tbRefinement1UnitCost.Text.Replace("$", ""), Double)
                Dim I As Integer = 0
                ' Replaces the first element with the same RefinementID and appends the rebuilt
                ' one, so an edited row moves to the end of the list. If no element matches,
                ' nothing is added and the change is not stored in TheRefinements.
                For Each Refinement As BELMETEC.CALMEVIO.BELMETEC.Refinement In TheRefinements
                    If Refinement.RefinementID = tmpRefinement.RefinementID Then
                        TheRefinements.RemoveAt(I)
                        TheRefinements.Add(tmpRefinement)
                        ' Leaving at once means the loop never steps on over a collection it has
                        ' just changed, and only one entry is swapped when IDs repeat.
                        Exit For
                    End If
                    I += 1
                Next
            Catch ex As Exception
                ' The quantity box is left as typed; only the unit cost is zeroed, and the flag is
                ' lowered again so later user edits are handled.
                StopEvents = True
                tbRefinement1UnitCost.Value = 0
                StopEvents = False
            End Try

        End If

        ' Reached on every path past the StopEvents check: after a stored update, after the
        ' lone-dot skip and after a reset to 0.
        doCalculations()
    End Sub


    ''' <summary>
    ''' Click and Enter both select the whole quantity so typing replaces it: Enter covers tabbing
    ''' in, Click covers a mouse click that would otherwise just place the caret.
    ''' </summary>
    Private Sub tbRefinement2Qty_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement2Qty.Click
        tbRefinement2Qty.SelectAll()
    End Sub

    Private Sub tbRefinement2Qty_Enter(ByVal Sender As Object, ByVal e As System.EventArgs) Handles tbRefinement2Qty.Enter
        tbRefinement2Qty.SelectAll()
    End Sub

    ''' <summary>
    ''' Reprices row 2 when its quantity text changes. Quantity and unit cost are both parsed before
    ''' the label is written, so a bad entry leaves the label as it was. Example: quantity 12 with
    ''' unit cost 0.75 gives 9, shown as "$9.00".
    ''' </summary>
    Private Sub tbRefinement2Qty_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbRefinement2Qty.TextChanged
        If StopEvents = True Then
            Exit Sub
        End If

        ' Trimmed, so " . " is skipped as well; an empty box is not skipped, fails the conversion,
        ' and the Catch puts "0" in it.
        If Not tbRefinement2Qty.Text.Trim = "." Then
            Try
                ' CType from String converts using the current culture's number format.
                Dim Qty As Double = CType(tbRefinement2Qty.Text, Double)
                Dim UCost As Double = CType(tbRefinement2UnitCost.Value, Double)

                lbRefinement2ItemCost.Text = String.Format("{0:C}", Math.Round(Qty * UCost, 2))

                Dim tmpRefinement As New BELMETEC.CALMEVIO.BELMETEC.Refinement
                tmpRefinement = getRefinementFromOldRefinements(lbRefinement2Name.Text)
                tmpRefinement.RefinementID = BELMETEC.CALMEVIO.BELMETEC.Refinement.getRefinementID_RefinementName(lbRefinement2Name.Text)
                tmpRefinement.Quantity = CType(tbRefinement2Qty.Text, Double)
                ' The control's Text is parsed as is here, whereas the unit-cost handlers remove
                ' "$" first.
                tmpRefinement.UnitCost = CType(tbRefinement2UnitCost.Text, Double)
                Dim I As Integer = 0
                For Each Refinement As BELMETEC.CALMEVIO.BELMETEC.Refinement In TheRefinements
                    If Refinement.RefinementID = tmpRefinement.RefinementID Then
                        TheRefinements.RemoveAt(I)
                        TheRefinements.Add(tmpRefinement)
                        Exit For
                    End If
                    I += 1
                Next
                ' Only a successful quantity update makes the item-cost label visible; the
                ' unit-cost handlers never change its visibility.
                lbRefinement2ItemCost.Visible = True
            Catch ex As Exception
                StopEvents = True
                ' Writing "0" into the box being handled raises TextChanged again; StopEvents
                ' makes that nested call return at once, so the label and TheRefinements are not
                ' recomputed for the 0.
                tbRefinement2Qty.Text = "0"
                StopEvents = False
            End Try

        End If
        ' Runs even after the reset, on whatever TheRefinements held before the bad entry.
        doCalculations()
    End Sub

    ''' <summary>
    ''' Selects the whole unit cost on a click so a new value replaces it.
    ''' </summary>
    Private Sub tbRefinement2UnitCost_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement2UnitCost.Click
        tbRefinement2UnitCost.SelectAll()
    End Sub

    Private Sub tbRefinement2UnitCost_Enter(ByVal Sender As Object, ByVal e As System.EventArgs) Handles tbRefinement2UnitCost.Enter
        tbRefinement2UnitCost.SelectAll()
    End Sub

    ''' <summary>
    ''' Row 2's unit-cost handler follows the row 1 sequence. While the quantity box holds just ".",
    ''' a cost change leaves the label and TheRefinements untouched but still calls doCalculations.
    ''' </summary>
    Private Sub tbRefinement2UnitCost_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbRefinement2UnitCost.ValueChanged
        If StopEvents = True Then
            Exit Sub
        End If
        If Not tbRefinement2Qty.Text = "." Then
            Try
                Dim vResult As Double = CType(tbRefinement2UnitCost.Value, Double)
                lbRefinement2ItemCost.Text = String.Format("{0:C}", Math.Round((CType(tbRefinement2Qty.Text, Double) * CType(tbRefinement2UnitCost.Value, Double)), 2))

                Dim tmpRefinement As New BELMETEC.CALMEVIO.BELMETEC.Refinement
                tmpRefinement = getRefinementFromOldRefinements(lbRefinement2Name.Text)
                tmpRefinement.RefinementID = BELMETEC.CALMEVIO.BELMETEC.Refinement.getRefinementID_RefinementName(lbRefinement2Name.Text)
                tmpRefinement.Quantity = CType(tbRefinement2Qty.Text, Double)
                ' The stored unit cost comes from the control's Text with "$" removed, while the
                ' label above was priced from Value.
                tmpRefinement.UnitCost = CType(tbRefinement2UnitCost.Text.Replace("$", ""), Double)
                Dim I As Integer = 0
                For Each Refinement As BELMETEC.CALMEVIO.BELMETEC.Refinement In TheRefinements
                    If Refinement.RefinementID = tmpRefinement.RefinementID Then
                        TheRefinements.RemoveAt(I)
                        TheRefinements.Add(tmpRefinement)
                        Exit For
                    End If
                    I += 1
                Next
            Catch ex As Exception
                StopEvents = True
                ' Zeroing Value raises ValueChanged again, which returns at once because the flag
                ' is up.
                tbRefinement2UnitCost.Value = 0
                StopEvents = False
            End Try

        End If

        doCalculations()
    End Sub

    Private Sub tbRefinement3Qty_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement3Qty.Click
        tbRefinement3Qty.SelectAll()
    End Sub

    Private Sub tbRefinement3Qty_Enter(ByVal Sender As Object, ByVal e As System.EventArgs) Handles tbRefinement3Qty.Enter
        tbRefinement3Qty.SelectAll()
    End Sub

    ''' <summary>
    ''' Reprices row 3 from its quantity text. Example: quantity 1.25 with unit cost 8 gives 10,
    ''' shown as "$10.00". Nothing here rejects a negative quantity; it is priced and stored as
    ''' entered.
    ''' </summary>
    Private Sub tbRefinement3Qty_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbRefinement3Qty.TextChanged
        If StopEvents = True Then
            Exit Sub
        End If

        If Not tbRefinement3Qty.Text.Trim = "." Then
            Try
                Dim Qty As Double = CType(tbRefinement3Qty.Text, Double)
                Dim UCost As Double = CType(tbRefinement3UnitCost.Value, Double)

                lbRefinement3ItemCost.Text = String.Format("{0:C}", Math.Round(Qty * UCost, 2))

                Dim tmpRefinement As New BELMETEC.CALMEVIO.BELMETEC.Refinement
                tmpRefinement = getRefinementFromOldRefinements(lbRefinement3Name.Text)
                ' Matching is by the ID looked up from the name label, not by the row number, so
                ' two rows with the same name would both replace the first entry holding that ID.
                tmpRefinement.RefinementID = BELMETEC.CALMEVIO.BELMETEC.Refinement.getRefinementID_RefinementName(lbRefinement3Name.Text)
                tmpRefinement.Quantity = CType(tbRefinement3Qty.Text, Double)
                tmpRefinement.UnitCost = CType(tbRefinement3UnitCost.Text, Double)
                Dim I As Integer = 0
                For Each Refinement As BELMETEC.CALMEVIO.BELMETEC.Refinement In TheRefinements
                    If Refinement.RefinementID = tmpRefinement.RefinementID Then
                        TheRefinements.RemoveAt(I)
                        TheRefinements.Add(tmpRefinement)
                        Exit For
                    End If
                    I += 1
                Next
                ' Visibility is set after the list update, so a failure in the lookup or
                ' replacement leaves the label hidden if it was hidden.
                lbRefinement3ItemCost.Visible = True
            Catch ex As Exception
                StopEvents = True
                ' Clearing the box ends here: the empty text fails the conversion and is replaced
                ' with "0".
                tbRefinement3Qty.Text = "0"
                StopEvents = False
            End Try
        End If

        doCalculations()
    End Sub

    Private Sub tbRefinement3UnitCost_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement3UnitCost.Click
        tbRefinement3UnitCost.SelectAll()
    End Sub

    Private Sub tbRefinement3UnitCost_Enter(ByVal Sender As Object, ByVal e As System.EventArgs) Handles tbRefinement3UnitCost.Enter
        tbRefinement3UnitCost.SelectAll()
    End Sub

    ''' <summary>
    ''' Row 3's unit-cost handler. If row 3's quantity box is empty, its conversion throws, so every
    ''' cost change resets the cost to 0 until a quantity is entered.
    ''' </summary>
    Private Sub tbRefinement3UnitCost_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbRefinement3UnitCost.ValueChanged
        If StopEvents = True Then
            Exit Sub
        End If
        If Not tbRefinement3Qty.Text = "." Then
            Try
                Dim vResult As Double = CType(tbRefinement3UnitCost.Value, Double)
                lbRefinement3ItemCost.Text = String.Format("{0:C}", Math.Round((CType(tbRefinement3Qty.Text, Double) * CType(tbRefinement3UnitCost.Value, Double)), 2))

                Dim tmpRefinement As New BELMETEC.CALMEVIO.BELMETEC.Refinement
                tmpRefinement = getRefinementFromOldRefinements(lbRefinement3Name.Text)
                tmpRefinement.RefinementID = BELMETEC.CALMEVIO.BELMETEC.Refinement.getRefinementID_RefinementName(lbRefinement3Name.Text)
                tmpRefinement.Quantity = CType(tbRefinement3Qty.Text, Double)
                ' "$" is stripped because this value is read from the control's Text rather than
                ' Value.
                tmpRefinement.UnitCost = CType(tbRefinement3UnitCost.Text.Replace("$", ""), Double)
                Dim I As Integer = 0
                For Each Refinement As BELMETEC.CALMEVIO.BELMETEC.Refinement In TheRefinements
                    If Refinement.RefinementID = tmpRefinement.RefinementID Then
                        TheRefinements.RemoveAt(I)
                        TheRefinements.Add(tmpRefinement)
                        Exit For
                    End If
                    I += 1
                Next
            Catch ex As Exception
                StopEvents = True
                tbRefinement3UnitCost.Value = 0
                StopEvents = False
            End Try

        End If

        doCalculations()
    End Sub

    Private Sub tbRefinement4Qty_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement4Qty.Click
        tbRefinement4Qty.SelectAll()
    End Sub

    Private Sub tbRefinement4Qty_Enter(ByVal Sender As Object, ByVal e As System.EventArgs) Handles tbRefinement4Qty.Enter
        tbRefinement4Qty.SelectAll()
    End Sub

    ''' <summary>
    ''' Reprices row 4 from its quantity text; the same flow as row 2, writing to row 4's label and
    ''' its entry in TheRefinements.
    ''' </summary>
    Private Sub tbRefinement4Qty_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbRefinement4Qty.TextChanged
        If StopEvents = True Then
            Exit Sub
        End If

        ' A lone "." is skipped so that typing ".5" is not reset to 0 after the first keystroke.
        If Not tbRefinement4Qty.Text.Trim = "." Then
            Try
                Dim Qty As Double = CType(tbRefinement4Qty.Text, Double)
                Dim UCost As Double = CType(tbRefinement4UnitCost.Value, Double)

                lbRefinement4ItemCost.Text = String.Format("{0:C}", Math.Round(Qty * UCost, 2))

                Dim tmpRefinement As New BELMETEC.CALMEVIO.BELMETEC.Refinement
                tmpRefinement = getRefinementFromOldRefinements(lbRefinement4Name.Text)
                tmpRefinement.RefinementID = BELMETEC.CALMEVIO.BELMETEC.Refinement.getRefinementID_RefinementName(lbRefinement4Name.Text)
                tmpRefinement.Quantity = CType(tbRefinement4Qty.Text, Double)
                tmpRefinement.UnitCost = CType(tbRefinement4UnitCost.Text, Double)
                Dim I As Integer = 0
                For Each Refinement As BELMETEC.CALMEVIO.BELMETEC.Refinement In TheRefinements
                    If Refinement.RefinementID = tmpRefinement.RefinementID Then
                        TheRefinements.RemoveAt(I)
                        TheRefinements.Add(tmpRefinement)
                        Exit For
                    End If
                    I += 1
                Next
                lbRefinement4ItemCost.Visible = True
            Catch ex As Exception
                StopEvents = True
                ' "0" is written as text; the nested TextChanged it raises is ignored because
                ' StopEvents is up.
                tbRefinement4Qty.Text = "0"
                StopEvents = False
            End Try

        End If

        doCalculations()
    End Sub

    Private Sub tbRefinement4UnitCost_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement4UnitCost.Click
        tbRefinement4UnitCost.SelectAll()
    End Sub

    Private Sub tbRefinement4UnitCost_Enter(ByVal Sender As Object, ByVal e As System.EventArgs) Handles tbRefinement4UnitCost.Enter
        tbRefinement4UnitCost.SelectAll()
    End Sub

    ''' <summary>
    ''' Row 4's unit-cost handler, following the row 1 sequence against row 4's controls.
    ''' </summary>
    Private Sub tbRefinement4UnitCost_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbRefinement4UnitCost.ValueChanged
        If StopEvents = True Then
            Exit Sub
        End If
        If Not tbRefinement4Qty.Text = "." Then
            Try
                Dim vResult As Double = CType(tbRefinement4UnitCost.Value, Double)
                lbRefinement4ItemCost.Text = String.Format("{0:C}", Math.Round((CType(tbRefinement4Qty.Text, Double) * CType(tbRefinement4UnitCost.Value, Double)), 2))

                Dim tmpRefinement As New BELMETEC.CALMEVIO.BELMETEC.Refinement
                tmpRefinement = getRefinementFromOldRefinements(lbRefinement4Name.Text)
                tmpRefinement.RefinementID = BELMETEC.CALMEVIO.BELMETEC.Refinement.getRefinementID_RefinementName(lbRefinement4Name.Text)
                tmpRefinement.Quantity = CType(tbRefinement4Qty.Text, Double)
                tmpRefinement.UnitCost = CType(tbRefinement4UnitCost.Text.Replace("$", ""), Double)
                Dim I As Integer = 0
                For Each Refinement As BELMETEC.CALMEVIO.BELMETEC.Refinement In TheRefinements
                    If Refinement.RefinementID = tmpRefinement.RefinementID Then
                        TheRefinements.RemoveAt(I)
                        TheRefinements.Add(tmpRefinement)
                        Exit For
                    End If
                    I += 1
                Next
            Catch ex As Exception
                StopEvents = True
                ' The quantity box keeps its text; only the unit cost returns to 0.
                tbRefinement4UnitCost.Value = 0
                StopEvents = False
            End Try

        End If

        doCalculations()
    End Sub

    Private Sub tbRefinement5Qty_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement5Qty.Click
        tbRefinement5Qty.SelectAll()
    End Sub

    Private Sub tbRefinement5Qty_Enter(ByVal Sender As Object, ByVal e As System.EventArgs) Handles tbRefinement5Qty.Enter
        tbRefinement5Qty.SelectAll()
    End Sub

    ''' <summary>
    ''' Reprices row 5 from its quantity text. Example: quantity 4 with unit cost 2.25 gives 9,
    ''' shown as "$9.00".
    ''' </summary>
    Private Sub tbRefinement5Qty_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbRefinement5Qty.TextChanged
        If StopEvents = True Then
            Exit Sub
        End If

        If Not tbRefinement5Qty.Text.Trim = "." Then
            Try
                Dim Qty As Double = CType(tbRefinement5Qty.Text, Double)
                Dim UCost As Double = CType(tbRefinement5UnitCost.Value, Double)

                lbRefinement5ItemCost.Text = String.Format("{0:C}", Math.Round(Qty * UCost, 2))

                Dim tmpRefinement As New BELMETEC.CALMEVIO.BELMETEC.Refinement
                tmpRefinement = getRefinementFromOldRefinements(lbRefinement5Name.Text)
                tmpRefinement.RefinementID = BELMETEC.CALMEVIO.BELMETEC.Refinement.getRefinementID_RefinementName(lbRefinement5Name.Text)
                tmpRefinement.Quantity = CType(tbRefinement5Qty.Text, Double)
                tmpRefinement.UnitCost = CType(tbRefinement5UnitCost.Text, Double)
                Dim I As Integer = 0
                For Each Refinement As BELMETEC.CALMEVIO.BELMETEC.Refinement In TheRefinements
                    If Refinement.RefinementID = tmpRefinement.RefinementID Then
                        TheRefinements.RemoveAt(I)
                        TheRefinements.Add(tmpRefinement)
                        Exit For
                    End If
                    I += 1
                Next
                ' Shown only after the row's entry has been replaced in TheRefinements without
                ' error.
                lbRefinement5ItemCost.Visible = True
            Catch ex As Exception
                StopEvents = True
                tbRefinement5Qty.Text = "0"
                StopEvents = False
            End Try

        End If

        doCalculations()
    End Sub

    Private Sub tbRefinement5UnitCost_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement5UnitCost.Click
        tbRefinement5UnitCost.SelectAll()
    End Sub

    Private Sub tbRefinement5UnitCost_Enter(ByVal Sender As Object, ByVal e As System.EventArgs) Handles tbRefinement5UnitCost.Enter
        tbRefinement5UnitCost.SelectAll()
    End Sub

    ''' <summary>
    ''' Row 5's unit-cost handler; a cost change is stored only when row 5's quantity text parses.
    ''' </summary>
    Private Sub tbRefinement5UnitCost_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbRefinement5UnitCost.ValueChanged
        If StopEvents = True Then
            Exit Sub
        End If
        If Not tbRefinement5Qty.Text = "." Then
            Try
                Dim vResult As Double = CType(tbRefinement5UnitCost.Value, Double)
                lbRefinement5ItemCost.Text = String.Format("{0:C}", Math.Round((CType(tbRefinement5Qty.Text, Double) * CType(tbRefinement5UnitCost.Value, Double)), 2))

                Dim tmpRefinement As New BELMETEC.CALMEVIO.BELMETEC.Refinement
                tmpRefinement = getRefinementFromOldRefinements(lbRefinement5Name.Text)
                tmpRefinement.RefinementID = BELMETEC.CALMEVIO.BELMETEC.Refinement.getRefinementID_RefinementName(lbRefinement5Name.Text)
                tmpRefinement.Quantity = CType(tbRefinement5Qty.Text, Double)
                tmpRefinement.UnitCost = CType(tbRefinement5UnitCost.Text.Replace("$", ""), Double)
                Dim I As Integer = 0
                For Each Refinement As BELMETEC.CALMEVIO.BELMETEC.Refinement In TheRefinements
                    If Refinement.RefinementID = tmpRefinement.RefinementID Then
                        TheRefinements.RemoveAt(I)
                        TheRefinements.Add(tmpRefinement)
                        Exit For
                    End If
                    I += 1
                Next
            Catch ex As Exception
                StopEvents = True
                tbRefinement5UnitCost.Value = 0
                StopEvents = False
            End Try

        End If

        doCalculations()
    End Sub

    Private Sub tbRefinement6Qty_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement6Qty.Click
        tbRefinement6Qty.SelectAll()
    End Sub

    Private Sub tbRefinement6Qty_Enter(ByVal Sender As Object, ByVal e As System.EventArgs) Handles tbRefinement6Qty.Enter
        tbRefinement6Qty.SelectAll()
    End Sub

    ''' <summary>
    ''' Reprices row 6 from its quantity text, the last of the six rows handled here.
    ''' </summary>
    Private Sub tbRefinement6Qty_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbRefinement6Qty.TextChanged
        If StopEvents = True Then
            Exit Sub
        End If

        If Not tbRefinement6Qty.Text.Trim = "." Then
            Try
                Dim Qty As Double = CType(tbRefinement6Qty.Text, Double)
                Dim UCost As Double = CType(tbRefinement6UnitCost.Value, Double)


                ' Rounded to cents before formatting; {0:C} would also round for display, but this
                ' fixes the shown value at two decimals under to-even rounding.
                lbRefinement6ItemCost.Text = String.Format("{0:C}", Math.Round(Qty * UCost, 2))

                Dim tmpRefinement As New BELMETEC.CALMEVIO.BELMETEC.Refinement
                tmpRefinement = getRefinementFromOldRefinements(lbRefinement6Name.Text)
                tmpRefinement.RefinementID = BELMETEC.CALMEVIO.BELMETEC.Refinement.getRefinementID_RefinementName(lbRefinement6Name.Text)
                tmpRefinement.Quantity = CType(tbRefinement6Qty.Text, Double)
                tmpRefinement.UnitCost = CType(tbRefinement6UnitCost.Text, Double)
                Dim I As Integer = 0
                For Each Refinement As BELMETEC.CALMEVIO.BELMETEC.Refinement In TheRefinements
                    If Refinement.RefinementID = tmpRefinement.RefinementID Then
                        TheRefinements.RemoveAt(I)
                        TheRefinements.Add(tmpRefinement)
                        Exit For
                    End If
                    I += 1
                Next
                lbRefinement6ItemCost.Visible = True
            Catch ex As Exception
                StopEvents = True
                ' The flag is lowered again straight after the reset so the user's next keystroke
                ' is handled.
                tbRefinement6Qty.Text = "0"
                StopEvents = False
            End Try
        End If
        doCalculations()
    End Sub

    Private Sub tbRefinement6UnitCost_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement6UnitCost.Click
        tbRefinement6UnitCost.SelectAll()
    End Sub

    Private Sub tbRefinement6UnitCost_Enter(ByVal Sender As Object, ByVal e As System.EventArgs) Handles tbRefinement6UnitCost.Enter
        tbRefinement6UnitCost.SelectAll()
    End Sub

    ''' <summary>
    ''' Row 6's unit-cost handler, following the row 1 sequence against row 6's controls.
    ''' </summary>
    Private Sub tbRefinement6UnitCost_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbRefinement6UnitCost.ValueChanged
        If StopEvents = True Then
            Exit Sub
        End If
        If Not tbRefinement6Qty.Text = "." Then
            Try
                Dim vResult As Double = CType(tbRefinement6UnitCost.Value, Double)
                lbRefinement6ItemCost.Text = String.Format("{0:C}", Math.Round((CType(tbRefinement6Qty.Text, Double) * CType(tbRefinement6UnitCost.Value, Double)), 2))

                Dim tmpRefinement As New BELMETEC.CALMEVIO.BELMETEC.Refinement
                tmpRefinement = getRefinementFromOldRefinements(lbRefinement6Name.Text)
                tmpRefinement.RefinementID = BELMETEC.CALMEVIO.BELMETEC.Refinement.getRefinementID_RefinementName(lbRefinement6Name.Text)
                tmpRefinement.Quantity = CType(tbRefinement6Qty.Text, Double)
                tmpRefinement.UnitCost = CType(tbRefinement6UnitCost.Text.Replace("$", ""), Double)
                Dim I As Integer = 0
                For Each Refinement As BELMETEC.CALMEVIO.BELMETEC.Refinement In TheRefinements
                    If Refinement.RefinementID = tmpRefinement.RefinementID Then
                        TheRefinements.RemoveAt(I)
                        TheRefinements.Add(tmpRefinement)
                        Exit For
                    End If
                    I += 1
                Next
            Catch ex As Exception
                StopEvents = True
                tbRefinement6UnitCost.Value = 0
                StopEvents = False
            End Try

        End If

        ' doCalculations runs here whether the cost was stored, skipped for a lone dot, or reset
        ' to 0.
        doCalculations()
    End Sub

    ''' <summary>
    ''' Selects the whole add-refinement name on a click so typing replaces it.
    ''' </summary>
    Private Sub tbAddRefine1Name_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine1Name.Click
        tbAddRefine1Name.SelectAll()
    End Sub

    Private Sub tbAddRefine1Name_Enter(ByVal Sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine1Name.Enter
        tbAddRefine1Name.SelectAll()
    End Sub

    ''' <summary>
    ''' Runs validationCheckNon on leaving the box, passing the form, the box's name as a string
    ''' literal, Nothing and ThisAssessment; the literal is not checked by the compiler, so renaming
    ''' the box means changing it here too.
    ''' </summary>
    Private Sub tbAddRefine1Name_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbAddRefine1Name.Leave
        validationCheckNon(Me, "tbAddRefine1Name", Nothing, ThisAssessment)
    End Sub

    ''' <summary>
    ''' Click and Enter both select the whole add-refinement quantity so a typed value replaces it.
    ''' </summary>
    Private Sub tbAddRefine1Qty_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine1Qty.Click
        tbAddRefine1Qty.SelectAll()
    End Sub

    Private Sub tbAddRefine1Qty_Enter(ByVal Sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine1Qty.Enter
        tbAddRefine1Qty.SelectAll()
    End Sub

#End Region

End Class
