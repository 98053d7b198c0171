' Keeps the cost-estimate tab's refinement rows in step with the form's data. Edits to rows 4 to 7
' rebuild the matching Refinement and swap it into TheRefinements, and edits to the additional
' rows write the quantity or unit cost into ThisAssessment.TheAdditionalAdjustments. Each edit
' shows the row's line cost as quantity times unit cost, rounded to two places, and then calls
' doCalculations. The shared StopEvents flag makes the row 4 to 7 handlers do nothing while it is
' True; the additional-row handlers run whether or not it is set. The Click and Enter handlers
' select the whole box so typing replaces the old value.
Imports BELMETEC.CALMEVIO.BELMETEC

Partial Public Class frmNewResidential
    Inherits System.Windows.Forms.Form

#Region "Cost Estimate Tab"

    ''' <summary>
    ''' Runs only when StopEvents is False. A lone "." (after trimming) skips parsing, so a user can
    ''' start a value like ".5" without the box being forced to 0; doCalculations still runs in that
    ''' case. Example: quantity "3" with unit cost 12.5 gives Math.Round(37.5, 2), which shows as
    ''' 37.50 in the current culture's currency format ({0:C}).
    ''' </summary>
    Private Sub tbRefinement4Qty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement4Qty.TextChanged
        If StopEvents = False Then
            If Not tbRefinement4Qty.Text.Trim = "." Then
                Try
                    'can convert to number
                    Dim temp2 As Double = CDbl(tbRefinement4Qty.Text)

                    'set the label that shows the total for the line item
                    lbRefinement4ItemCost.Text = String.Format("{0:C}", Math.Round(temp2 * Convert.ToDouble(tbRefinement4UnitCost.Value), 2))

                    ''first go fetch the refinement
                    Dim newRefinement As New Refinement
                    ' The Refinement comes from getRefinementFromOldRefinements by the row's name
                    ' label. Its RefinementID is then replaced by the ID looked up from that same
                    ' name, so the swap loop below matches on the looked-up ID.
                    newRefinement = getRefinementFromOldRefinements(lbRefinement4Name.Text)
                    newRefinement.RefinementID = BELMETEC.CALMEVIO.BELMETEC.Refinement.getRefinementID_RefinementName(lbRefinement4Name.Text)
                    newRefinement.Quantity = CDbl(tbRefinement4Qty.Text)
                    ' Quantity and unit cost are parsed again from the controls' text. If either
                    ' parse throws, control goes to the Catch, which resets the quantity box to 0.
                    newRefinement.UnitCost = CDbl(tbRefinement4UnitCost.Text)

                    'then go update the refinement in the refinement collection
                    Dim z As Integer = 0
                    ' Finds the first entry with the same RefinementID, removes it by its index z
                    ' and appends the new object, so the updated entry moves to the end of the
                    ' collection. Exit For right after the change stops the enumeration from going
                    ' on over a modified collection, which enumerators such as List's reject. If
                    ' no ID matches, TheRefinements is left unchanged.
                    For Each refine As Refinement In TheRefinements
                        If refine.RefinementID = newRefinement.RefinementID Then
                            TheRefinements.RemoveAt(z)
                            TheRefinements.Add(newRefinement)
                            Exit For
                        End If
                        z = z + 1
                    Next

                    'update the visibility
                    lbRefinement4ItemCost.Visible = True
                Catch ex As Exception
                    ' StopEvents is raised around the reset so the TextChanged raised by writing
                    ' "0" returns at once. For example, typing "a" makes CDbl throw, the box
                    ' becomes "0", and only this outer call goes on to doCalculations.
                    StopEvents = True
                    tbRefinement4Qty.Text = "0"
                    StopEvents = False
                End Try
            End If
            ' Reached after a successful update, after a reset, and for a lone ".", so totals are
            ' recomputed once per edit that is not suppressed.
            doCalculations()
        End If
    End Sub

    ''' <summary>
    ''' Selecting everything on click lets a new unit cost replace the old one instead of being
    ''' inserted into it.
    ''' </summary>
    Private Sub tbRefinement4UnitCost_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement4UnitCost.Click
        tbRefinement4UnitCost.SelectAll()
    End Sub

    Private Sub tbRefinement4UnitCost_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement4UnitCost.Enter
        tbRefinement4UnitCost.SelectAll()
    End Sub

    ''' <summary>
    ''' The guard tests the quantity box without trimming, because the quantity text is parsed with
    ''' CDbl below. If that parse fails, for example when the quantity box is empty, the Catch
    ''' resets the unit cost to 0, not the quantity.
    ''' </summary>
    Private Sub tbRefinement4UnitCost_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement4UnitCost.ValueChanged
        If StopEvents = False Then
            If Not tbRefinement4Qty.Text = "." Then
                Try
                    'try to convert to number
                    Dim temp3 As Double = Convert.ToDouble(tbRefinement4UnitCost.Value)

                    'calculate and display line item cost
                    lbRefinement4ItemCost.Text = String.Format("{0:C}", Math.Round(CDbl(tbRefinement4Qty.Text) * Convert.ToDouble(tbRefinement4UnitCost.Value), 2))

                    ''first go fetch the refinement
                    Dim newRefinement As New Refinement
                    ' The Refinement is rebuilt the same way as in the quantity handler: fetched
                    ' by name, then given the ID looked up by name.
                    newRefinement = getRefinementFromOldRefinements(lbRefinement4Name.Text)
                    newRefinement.RefinementID = BELMETEC.CALMEVIO.BELMETEC.Refinement.getRefinementID_RefinementName(lbRefinement4Name.Text)
                    newRefinement.Quantity = CDbl(tbRefinement4Qty.Text)
                    ' Any "$" in the displayed text is removed before CDbl parses it into
                    ' UnitCost. The line-cost label above uses Value instead.
                    newRefinement.UnitCost = CDbl(tbRefinement4UnitCost.Text.Replace("$", ""))

                    'then go update the refinement in the refinement collection
                    Dim z As Integer = 0
                    ' Same swap as in the quantity handler: remove at the first matching index,
                    ' append the new object, and stop enumerating at once.
                    For Each refine As Refinement In TheRefinements
                        If refine.RefinementID = newRefinement.RefinementID Then
                            TheRefinements.RemoveAt(z)
                            TheRefinements.Add(newRefinement)
                            Exit For
                        End If
                        z = z + 1
                    Next
                Catch ex As Exception
                    StopEvents = True
                    ' Writing 0 raises ValueChanged again. With StopEvents set, that nested call
                    ' skips its work and this call runs doCalculations once.
                    tbRefinement4UnitCost.Value = 0
                    StopEvents = False
                End Try
            End If
            ' Recomputes totals after a successful update, after a reset, or when the quantity box
            ' holds only ".".
            doCalculations()
        End If
    End Sub

    ''' <summary>
    ''' The row 5 handlers follow the same pattern as row 4 but use the row 5 controls.
    ''' </summary>
    Private Sub tbRefinement5Qty_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement5Qty.Click
        tbRefinement5Qty.SelectAll()
    End Sub

    Private Sub tbRefinement5Qty_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement5Qty.Enter
        tbRefinement5Qty.SelectAll()
    End Sub

    ''' <summary>
    ''' Row 5 quantity follows the same flow as row 4: skip a lone ".", show the line cost, swap the
    ''' refinement, or reset the box to "0" with events suppressed on a parse failure.
    ''' </summary>
    Private Sub tbRefinement5Qty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement5Qty.TextChanged
        If StopEvents = False Then
            If Not tbRefinement5Qty.Text.Trim = "." Then
                Try
                    'can convert to number
                    Dim temp2 As Double = CDbl(tbRefinement5Qty.Text)

                    'set the label that shows the total for the line item
                    lbRefinement5ItemCost.Text = String.Format("{0:C}", Math.Round(temp2 * Convert.ToDouble(tbRefinement5UnitCost.Value), 2))

                    ''first go fetch the refinement
                    Dim newRefinement As New Refinement
                    ' The refinement is looked up through the row 5 name label, so the label must
                    ' hold a name that both lookups recognise.
                    newRefinement = getRefinementFromOldRefinements(lbRefinement5Name.Text)
                    newRefinement.RefinementID = BELMETEC.CALMEVIO.BELMETEC.Refinement.getRefinementID_RefinementName(lbRefinement5Name.Text)
                    newRefinement.Quantity = CDbl(tbRefinement5Qty.Text)
                    newRefinement.UnitCost = CDbl(tbRefinement5UnitCost.Text)

                    'then go update the refinement in the refinement collection
                    Dim z As Integer = 0
                    ' Moves the matching row 5 refinement to the end of TheRefinements by
                    ' remove-then-add, then leaves the loop.
                    For Each refine As Refinement In TheRefinements
                        If refine.RefinementID = newRefinement.RefinementID Then
                            TheRefinements.RemoveAt(z)
                            TheRefinements.Add(newRefinement)
                            Exit For
                        End If
                        z = z + 1
                    Next

                    'update the visibility
                    lbRefinement5ItemCost.Visible = True
                Catch ex As Exception
                    ' The reset is guarded by StopEvents so the nested TextChanged does not run
                    ' doCalculations a second time.
                    StopEvents = True
                    tbRefinement5Qty.Text = "0"
                    StopEvents = False
                End Try
            End If
            doCalculations()
        End If
    End Sub

    Private Sub tbRefinement5UnitCost_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement5UnitCost.Click
        tbRefinement5UnitCost.SelectAll()
    End Sub

    Private Sub tbRefinement5UnitCost_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement5UnitCost.Enter
        tbRefinement5UnitCost.SelectAll()
    End Sub

    ''' <summary>
    ''' Row 5 unit cost. A quantity box holding only "." skips the update but still reaches
    ''' doCalculations.
    ''' </summary>
    Private Sub tbRefinement5UnitCost_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement5UnitCost.ValueChanged
        If StopEvents = False Then
            If Not tbRefinement5Qty.Text = "." Then
                Try
                    'try to convert to number
                    Dim temp3 As Double = Convert.ToDouble(tbRefinement5UnitCost.Value)

                    'calculate and display line item cost
                    lbRefinement5ItemCost.Text = String.Format("{0:C}", Math.Round(CDbl(tbRefinement5Qty.Text) * Convert.ToDouble(tbRefinement5UnitCost.Value), 2))

                    ''first go fetch the refinement
                    Dim newRefinement As New Refinement
                    newRefinement = getRefinementFromOldRefinements(lbRefinement5Name.Text)
                    newRefinement.RefinementID = BELMETEC.CALMEVIO.BELMETEC.Refinement.getRefinementID_RefinementName(lbRefinement5Name.Text)
                    newRefinement.Quantity = CDbl(tbRefinement5Qty.Text)
                    ' Strips "$" before parsing, as the row 4 unit-cost handler does.
                    newRefinement.UnitCost = CDbl(tbRefinement5UnitCost.Text.Replace("$", ""))

                    'then go update the refinement in the refinement collection
                    Dim z As Integer = 0
                    For Each refine As Refinement In TheRefinements
                        If refine.RefinementID = newRefinement.RefinementID Then
                            TheRefinements.RemoveAt(z)
                            TheRefinements.Add(newRefinement)
                            Exit For
                        End If
                        z = z + 1
                    Next
                Catch ex As Exception
                    StopEvents = True
                    ' A failed parse of either the quantity or the unit cost leaves this row's
                    ' unit cost at 0.
                    tbRefinement5UnitCost.Value = 0
                    StopEvents = False
                End Try
            End If
            doCalculations()
        End If
    End Sub

    ''' <summary>
    ''' The row 6 handlers repeat the row 4 pattern on the row 6 controls.
    ''' </summary>
    Private Sub tbRefinement6Qty_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement6Qty.Click
        tbRefinement6Qty.SelectAll()
    End Sub

    Private Sub tbRefinement6Qty_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement6Qty.Enter
        tbRefinement6Qty.SelectAll()
    End Sub

    ''' <summary>
    ''' Row 6 quantity: a lone "." skips parsing, valid text updates the label and the refinement,
    ''' and invalid text is reset to "0" with events suppressed.
    ''' </summary>
    Private Sub tbRefinement6Qty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement6Qty.TextChanged
        If StopEvents = False Then
            If Not tbRefinement6Qty.Text.Trim = "." Then
                Try
                    'can convert to number
                    Dim temp2 As Double = CDbl(tbRefinement6Qty.Text)

                    'set the label that shows the total for the line item
                    lbRefinement6ItemCost.Text = String.Format("{0:C}", Math.Round(temp2 * Convert.ToDouble(tbRefinement6UnitCost.Value), 2))

                    ''first go fetch the refinement
                    Dim newRefinement As New Refinement
                    ' The row 6 name label drives both the fetch and the ID lookup.
                    newRefinement = getRefinementFromOldRefinements(lbRefinement6Name.Text)
                    newRefinement.RefinementID = BELMETEC.CALMEVIO.BELMETEC.Refinement.getRefinementID_RefinementName(lbRefinement6Name.Text)
                    newRefinement.Quantity = CDbl(tbRefinement6Qty.Text)
                    newRefinement.UnitCost = CDbl(tbRefinement6UnitCost.Text)

                    'then go update the refinement in the refinement collection
                    Dim z As Integer = 0
                    ' Remove-at-index then append, so an edited refinement ends up last in
                    ' TheRefinements. Exit For keeps the enumeration from continuing after the
                    ' change.
                    For Each refine As Refinement In TheRefinements
                        If refine.RefinementID = newRefinement.RefinementID Then
                            TheRefinements.RemoveAt(z)
                            TheRefinements.Add(newRefinement)
                            Exit For
                        End If
                        z = z + 1
                    Next

                    'update the visibility
                    lbRefinement6ItemCost.Visible = True
                Catch ex As Exception
                    ' Suppressing events here keeps the reset from running the handler's work a
                    ' second time.
                    StopEvents = True
                    tbRefinement6Qty.Text = "0"
                    StopEvents = False
                End Try
            End If
            doCalculations()
        End If
    End Sub

    Private Sub tbRefinement6UnitCost_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement6UnitCost.Click
        tbRefinement6UnitCost.SelectAll()
    End Sub

    Private Sub tbRefinement6UnitCost_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement6UnitCost.Enter
        tbRefinement6UnitCost.SelectAll()
    End Sub

    ''' <summary>
    ''' Row 6 unit cost. It checks only for a lone "." in the quantity box; other bad quantity text
    ''' lands in the Catch and resets the unit cost.
    ''' </summary>
    Private Sub tbRefinement6UnitCost_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement6UnitCost.ValueChanged
        If StopEvents = False Then
            If Not tbRefinement6Qty.Text = "." Then
                Try
                    'try to convert to number
                    Dim temp3 As Double = Convert.ToDouble(tbRefinement6UnitCost.Value)

                    'calculate and display line item cost
                    lbRefinement6ItemCost.Text = String.Format("{0:C}", Math.Round(CDbl(tbRefinement6Qty.Text) * Convert.ToDouble(tbRefinement6UnitCost.Value), 2))

                    ''first go fetch the refinement
                    Dim newRefinement As New Refinement
                    newRefinement = getRefinementFromOldRefinements(lbRefinement6Name.Text)
                    newRefinement.RefinementID = BELMETEC.CALMEVIO.BELMETEC.Refinement.getRefinementID_RefinementName(lbRefinement6Name.Text)
                    newRefinement.Quantity = CDbl(tbRefinement6Qty.Text)
                    ' "$" is removed from the unit-cost text before CDbl.
                    newRefinement.UnitCost = CDbl(tbRefinement6UnitCost.Text.Replace("$", ""))

                    'then go update the refinement in the refinement collection
                    Dim z As Integer = 0
                    For Each refine As Refinement In TheRefinements
                        If refine.RefinementID = newRefinement.RefinementID Then
                            TheRefinements.RemoveAt(z)
                            TheRefinements.Add(newRefinement)
                            Exit For
                        End If
                        z = z + 1
                    Next
                Catch ex As Exception
                    StopEvents = True
                    ' Setting Value to 0 with StopEvents on means the nested ValueChanged does
                    ' nothing.
                    tbRefinement6UnitCost.Value = 0
                    StopEvents = False
                End Try
            End If
            doCalculations()
        End If
    End Sub

    ''' <summary>
    ''' The row 7 handlers are the last of the row-bound refinements and repeat the row 4 pattern.
    ''' </summary>
    Private Sub tbRefinement7Qty_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement7Qty.Click
        tbRefinement7Qty.SelectAll()
    End Sub

    Private Sub tbRefinement7Qty_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement7Qty.Enter
        tbRefinement7Qty.SelectAll()
    End Sub

    ''' <summary>
    ''' Row 7 quantity: same guard, line-cost display and swap as the earlier rows. For example,
    ''' quantity 2 and unit cost 19.999 show Math.Round(39.998, 2) = 40.00.
    ''' </summary>
    Private Sub tbRefinement7Qty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement7Qty.TextChanged
        If StopEvents = False Then
            If Not tbRefinement7Qty.Text.Trim = "." Then
                Try
                    'can convert to number
                    Dim temp2 As Double = CDbl(tbRefinement7Qty.Text)

                    'set the label that shows the total for the line item
                    lbRefinement7ItemCost.Text = String.Format("{0:C}", Math.Round(temp2 * Convert.ToDouble(tbRefinement7UnitCost.Value), 2))

                    ''first go fetch the refinement
                    Dim newRefinement As New Refinement
                    ' The ID from getRefinementID_RefinementName overwrites whatever ID the
                    ' fetched refinement carried.
                    newRefinement = getRefinementFromOldRefinements(lbRefinement7Name.Text)
                    newRefinement.RefinementID = BELMETEC.CALMEVIO.BELMETEC.Refinement.getRefinementID_RefinementName(lbRefinement7Name.Text)
                    newRefinement.Quantity = CDbl(tbRefinement7Qty.Text)
                    newRefinement.UnitCost = CDbl(tbRefinement7UnitCost.Text)

                    'then go update the refinement in the refinement collection
                    Dim z As Integer = 0
                    ' The first refinement with a matching ID is replaced and moved to the end.
                    ' Later duplicates with the same ID, if any, are left alone.
                    For Each refine As Refinement In TheRefinements
                        If refine.RefinementID = newRefinement.RefinementID Then
                            TheRefinements.RemoveAt(z)
                            TheRefinements.Add(newRefinement)
                            Exit For
                        End If
                        z = z + 1
                    Next

                    'update the visibility
                    lbRefinement7ItemCost.Visible = True
                Catch ex As Exception
                    ' The reset to "0" is suppressed so only this call goes on to doCalculations.
                    StopEvents = True
                    tbRefinement7Qty.Text = "0"
                    StopEvents = False
                End Try
            End If
            doCalculations()
        End If
    End Sub

    Private Sub tbRefinement7UnitCost_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement7UnitCost.Click
        tbRefinement7UnitCost.SelectAll()
    End Sub

    Private Sub tbRefinement7UnitCost_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement7UnitCost.Enter
        tbRefinement7UnitCost.SelectAll()
    End Sub

    ''' <summary>
    ''' Row 7 unit cost: same flow as the other unit-cost handlers, with the quantity text parsed by
    ''' CDbl.
    ''' </summary>
    Private Sub tbRefinement7UnitCost_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement7UnitCost.ValueChanged
        If StopEvents = False Then
            If Not tbRefinement7Qty.Text = "." Then
                Try
                    'try to convert to number
                    Dim temp3 As Double = Convert.ToDouble(tbRefinement7UnitCost.Value)

                    'calculate and display line item cost
                    lbRefinement7ItemCost.Text = String.Format("{0:C}", Math.Round(CDbl(tbRefinement7Qty.Text) * Convert.ToDouble(tbRefinement7UnitCost.Value), 2))

                    ''first go fetch the refinement
                    Dim newRefinement As New Refinement
                    newRefinement = getRefinementFromOldRefinements(lbRefinement7Name.Text)
                    newRefinement.RefinementID = BELMETEC.CALMEVIO.BELMETEC.Refinement.getRefinementID_RefinementName(lbRefinement7Name.Text)
                    newRefinement.Quantity = CDbl(tbRefinement7Qty.Text)
                    ' The "$" is stripped before parsing the unit cost for row 7.
                    newRefinement.UnitCost = CDbl(tbRefinement7UnitCost.Text.Replace("$", ""))

                    'then go update the refinement in the refinement collection
                    Dim z As Integer = 0
                    For Each refine As Refinement In TheRefinements
                        If refine.RefinementID = newRefinement.RefinementID Then
                            TheRefinements.RemoveAt(z)
                            TheRefinements.Add(newRefinement)
                            Exit For
                        End If
                        z = z + 1
                    Next
                Catch ex As Exception
                    StopEvents = True
                    ' A parse failure sets the row 7 unit cost to 0 without re-entering the
                    ' handler's work.
                    tbRefinement7UnitCost.Value = 0
                    StopEvents = False
                End Try
            End If
            doCalculations()
        End If
    End Sub

    ''' <summary>
    ''' The additional refinement rows are not kept in TheRefinements. Their values go to
    ''' ThisAssessment.TheAdditionalAdjustments.
    ''' </summary>
    Private Sub tbAddRefine1Name_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine1Name.Click
        tbAddRefine1Name.SelectAll()
    End Sub

    Private Sub tbAddRefine1Name_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine1Name.Enter
        tbAddRefine1Name.SelectAll()
    End Sub

    ''' <summary>
    ''' When focus leaves the name box, validationCheck is called with the form, the control's name
    ''' as a string, Nothing and ThisAssessment.
    ''' </summary>
    Private Sub tbAddRefine1Name_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine1Name.Leave
        validationCheck(Me, "tbAddRefine1Name", Nothing, ThisAssessment)
    End Sub

    Private Sub tbAddRefine1Qty_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine1Qty.Click
        tbAddRefine1Qty.SelectAll()
    End Sub

    Private Sub tbAddRefine1Qty_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine1Qty.Enter
        tbAddRefine1Qty.SelectAll()
    End Sub

    ''' <summary>
    ''' Unlike rows 4 to 7, this handler does not check StopEvents, and a lone "." exits before
    ''' doCalculations. When the text does not parse, writing "0" raises TextChanged again. That
    ''' nested call parses "0", stores 0 and runs doCalculations, and then this call stores 0 and
    ''' runs doCalculations once more.
    ''' </summary>
    Private Sub tbAddRefine1Qty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine1Qty.TextChanged
        If tbAddRefine1Qty.Text = "." Then
            Exit Sub
        End If
        Try
            ' temp2 is not used; the parse is there only to detect text that CDbl cannot convert.
            Dim temp2 As Double = CDbl(tbAddRefine1Qty.Text)
        Catch ex As Exception
            StopEvents = True
            tbAddRefine1Qty.Text = "0"
            ' After the reset the whole "0" is selected, so the next keystroke replaces it.
            tbAddRefine1Qty.SelectAll()
            StopEvents = False
        End Try
        ' Any failure while computing the line cost is ignored, leaving the label's previous text
        ' and visibility unchanged.
        Try
            lbAddRefine1ItemCost.Text = String.Format("{0:C}", Math.Round(CDbl(tbAddRefine1Qty.Text) * Convert.ToDouble(tbAddRefine1UnitCost.Value), 2))
            lbAddRefine1ItemCost.Visible = True
        Catch ex As Exception

        End Try
        ' By this point the text is either the parsed quantity or the reset "0". For example,
        ' "2.5" stores 2.5 and "x" stores 0.
        ThisAssessment.TheAdditionalAdjustments.AddRefine1Qty = CDbl(tbAddRefine1Qty.Text)
        doCalculations()
    End Sub

    Private Sub tbAddRefine1UnitCost_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine1UnitCost.Click
        tbAddRefine1UnitCost.SelectAll()
    End Sub

    Private Sub tbAddRefine1UnitCost_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine1UnitCost.Enter
        tbAddRefine1UnitCost.SelectAll()
    End Sub

    ''' <summary>
    ''' Also runs regardless of StopEvents. The reset assigns the string "0" to Value, which Visual
    ''' Basic converts implicitly.
    ''' </summary>
    Private Sub tbAddRefine1UnitCost_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine1UnitCost.ValueChanged
        Try
            Dim temp3 As Double = Convert.ToDouble(tbAddRefine1UnitCost.Value)
        Catch ex As Exception
            StopEvents = True
            tbAddRefine1UnitCost.Value = "0"
            StopEvents = False
        End Try
        Try
            ' The line cost uses the quantity text and Value. A bad quantity only leaves the label
            ' as it was, because the Catch is empty.
            lbAddRefine1ItemCost.Text = String.Format("{0:C}", Math.Round(CDbl(tbAddRefine1Qty.Text) * Convert.ToDouble(tbAddRefine1UnitCost.Value), 2))
            lbAddRefine1ItemCost.Visible = True
        Catch ex As Exception

        End Try

        ' The stored unit cost is parsed from the control's displayed text, while the label above
        ' uses Value. A parse failure here is not caught inside this handler.
        ThisAssessment.TheAdditionalAdjustments.AddRefine1UnitCost = CDbl(tbAddRefine1UnitCost.Text)
        doCalculations()
    End Sub

    ''' <summary>
    ''' The second additional row repeats the first additional row's handlers on its own controls.
    ''' </summary>
    Private Sub tbAddRefine2Name_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine2Name.Click
        tbAddRefine2Name.SelectAll()
    End Sub

    Private Sub tbAddRefine2Name_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine2Name.Enter
        tbAddRefine2Name.SelectAll()
    End Sub

    Private Sub tbAddRefine2Name_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine2Name.Leave
        ' Validation for the second additional name box passes the control's name as a string, as
        ' the first one does.
        validationCheck(Me, "tbAddRefine2Name", Nothing, ThisAssessment)
    End Sub

    Private Sub tbAddRefine2Qty_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine2Qty.Click
        tbAddRefine2Qty.SelectAll()
    End Sub

    Private Sub tbAddRefine2Qty_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine2Qty.Enter
        tbAddRefine2Qty.SelectAll()
    End Sub

    ''' <summary>
    ''' A lone "." exits early. Otherwise invalid text is reset to "0", which re-enters this handler
    ''' because there is no StopEvents check.
    ''' </summary>
    Private Sub tbAddRefine2Qty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine2Qty.TextChanged
        If tbAddRefine2Qty.Text = "." Then
            Exit Sub
        End If
        Try
            Dim temp2 As Double = CDbl(tbAddRefine2Qty.Text)
        Catch ex As Exception
            StopEvents = True
            tbAddRefine2Qty.Text = "0"
            tbAddRefine2Qty.SelectAll()
            StopEvents = False
        End Try
        Try
            ' Line cost for the second additional row; a failure here is ignored and the label is
            ' left as it was.
            lbAddRefine2ItemCost.Text = String.Format("{0:C}", Math.Round(CDbl(tbAddRefine2Qty.Text) * Convert.ToDouble(tbAddRefine2UnitCost.Value), 2))
            lbAddRefine2ItemCost.Visible = True
        Catch ex As Exception

        End Try

        ' Stores the parsed quantity, or 0 after a reset, in TheAdditionalAdjustments, then
        ' recomputes totals.
        ThisAssessment.TheAdditionalAdjustments.AddRefine2Qty = CDbl(tbAddRefine2Qty.Text)
        doCalculations()
    End Sub

    Private Sub tbAddRefine2UnitCost_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine2UnitCost.Click
        tbAddRefine2UnitCost.SelectAll()
    End Sub

    Private Sub tbAddRefine2UnitCost_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine2UnitCost.Enter
        tbAddRefine2UnitCost.SelectAll()
    End Sub

    ''' <summary>
    ''' Second additional unit cost: the same validate, label, store and recalculate sequence as the
    ''' first additional row.
    ''' </summary>
    Private Sub tbAddRefine2UnitCost_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine2UnitCost.ValueChanged
        Try
            Dim temp3 As Double = Convert.ToDouble(tbAddRefine2UnitCost.Value)
        Catch ex As Exception
            StopEvents = True
            tbAddRefine2UnitCost.Value = "0"
            StopEvents = False
        End Try
        Try
            lbAddRefine2ItemCost.Text = String.Format("{0:C}", Math.Round(CDbl(tbAddRefine2Qty.Text) * Convert.ToDouble(tbAddRefine2UnitCost.Value), 2))
            lbAddRefine2ItemCost.Visible = True
        Catch ex As Exception

        End Try

        ' Parsed from Text rather than Value, as in the first additional row.
        ThisAssessment.TheAdditionalAdjustments.AddRefine2UnitCost = CDbl(tbAddRefine2UnitCost.Text)
        doCalculations()
    End Sub

    ''' <summary>
    ''' The third additional row's name and quantity boxes select their whole contents on click or
    ''' entry.
    ''' </summary>
    Private Sub tbAddRefine3Name_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine3Name.Click
        tbAddRefine3Name.SelectAll()
    End Sub

    Private Sub tbAddRefine3Name_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine3Name.Enter
        tbAddRefine3Name.SelectAll()
    End Sub

    Private Sub tbAddRefine3Name_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine3Name.Leave
        ' Runs validationCheck for the third additional name box when focus leaves it.
        validationCheck(Me, "tbAddRefine3Name", Nothing, ThisAssessment)
    End Sub

    Private Sub tbAddRefine3Qty_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine3Qty.Click
        tbAddRefine3Qty.SelectAll()
    End Sub

    ''' <summary>
    ''' Entering the quantity box by keyboard selects its text, just as a click does.
    ''' </summary>
    Private Sub tbAddRefine3Qty_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddRefine3Qty.Enter
        tbAddRefine3Qty.SelectAll()
    End Sub

#End Region

End Class
