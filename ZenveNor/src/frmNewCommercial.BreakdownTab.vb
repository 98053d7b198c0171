' Drives the Breakdown tab of the commercial assessment form. Damage items from an ArrayList fill
' numbered rows with a name, a percent damaged and a revised multiplier, and then one revised
' label is nudged so that labels 1 to 7 add up to 100. handleAdjustments loads the group's damage
' items and adds sprinkler and conveyance factor percentages to the matching items. It then scales
' every multiplier back by 100/(100+added total), keeps the user's percent-damaged values through
' makeNewDamageItems, and repopulates the rows. Percent-damaged textboxes accept 0 to 100, show
' percent/100 × item cost as currency, and push each change through changeDamageCollection and
' calculateTotalEstimatedDamages. The StopEvents and FromHandleAdjustments flags are form state
' shared across these steps.
Partial Public Class frmNewCommercial
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With no argument, TheDamageItems is used, and an empty list returns before any control is
    ''' touched. Rows 1 to 8 are filled by index i 0 to 7, so the list needs an entry at every index
    ''' whose row control exists on the form.
    ''' </summary>
    Private Sub populateDamageItems(Optional ByVal DamageItems As ArrayList = Nothing)
        If DamageItems Is Nothing Then
            DamageItems = TheDamageItems
        End If
        If DamageItems.Count = 0 Then
            Exit Sub
        End If
        Dim damagetList As New ArrayList
        damagetList = DamageItems

        Dim i As Integer = 0
        Dim item As String
        Dim objs() As Control
        Dim thelabel As Label
        ' Each row's control is found by name anywhere in the form's control tree, because
        ' Controls.Find is called with searchAllChildren True; a row whose control is absent is
        ' skipped.
        Do Until i > 7
            item = "lbItem" & i + 1 & "Name"
            objs = Controls.Find(item, True)
            If objs.Length > 0 Then
                thelabel = CType(objs(0), Label)
                ' The item is read late-bound through ArrayList's Object entries, so Damage,
                ' PercentDamaged and PercentMultiplier are resolved at run time.
                thelabel.Text = damagetList.Item(i).Damage
            End If
            i += 1
        Loop


        i = 0
        Dim theTextbox As TextBox
        Do Until i > 7
            item = "tbPercentDamaged" & i + 1
            objs = Me.Controls.Find(item, True)
            If objs.Length > 0 Then
                theTextbox = CType(objs(0), TextBox)
                theTextbox.Text = damagetList.Item(i).PercentDamaged
            End If
            i += 1
        Loop
        i = 0
        Dim TheLabel2 As Label
        Do Until i > 7
            item = "lbRevised" & i + 1
            objs = Controls.Find(item, True)
            If objs.Length > 0 Then
                TheLabel2 = CType(objs(0), Label)
                TheLabel2.Visible = True
                ' The multiplier is shown to one decimal, so 12.345 displays as "12.3"; that
                ' display rounding can leave the labels away from 100, which checkRoundingPercent
                ' corrects.
                TheLabel2.Text = Format(damagetList.Item(i).PercentMultiplier, "0.0")
            End If
            i = i + 1
        Loop
        If damagetList.Count > 0 Then
            pbElement1.Visible = True
        Else
            pbElement1.Visible = False
        End If
        ' This must run after the revised labels are written, because the correction reads back
        ' their formatted text.
        checkRoundingPercent()
    End Sub
    ''' <summary>
    ''' Sums lbRevised1 to lbRevised7 and works out the excess over 100. A positive excess is taken
    ''' off the largest label, and a shortfall is added to the smallest positive label. Example:
    ''' 33.3, 33.3, 33.3 sum to 99.9, giving -0.1; the first 33.3 is the smallest positive label and
    ''' becomes 33.4, so the total is 100.0. Every found label's text must convert with CDbl.
    ''' </summary>
    Private Sub checkRoundingPercent()
        Dim objs() As Control, item As String 'This is the same process for all the labels
        Dim lb As Label
        Dim i As Integer = 1

        Dim preSum As Double

        ' Only labels 1 to 7 count toward the sum and the correction; lbRevised8, which
        ' populateDamageItems fills, is not read here.
        Do Until i > 7
            item = "lbRevised" & i
            objs = Controls.Find(item, True)
            If objs.Length > 0 Then
                lb = CType(objs(0), Label)
                preSum += CDbl(lb.Text)
            End If
            i += 1
        Loop
        Dim sum As Double
        ' Rounding to 2 places removes floating-point noise from the sum, so a total like
        ' 99.8999999 gives -0.1, and a total that is effectively 100 gives exactly 0 and leaves
        ' the labels unchanged.
        sum = Math.Round(preSum - 100, 2)

        ' preSum is reused below to hold the running highest or lowest label value.
        preSum = 0

        Dim item2 As String 'This is the same process for all the labels
        Dim lb2 As Label
        Dim i2, ActualI As Integer
        If sum <> 0 Then
            If sum > 0 Then
                'get highest
                For i2 = 1 To 7
                    item2 = "lbRevised" & i2
                    Dim objs2() As Control = Controls.Find(item2, True)
                    If objs2.Length > 0 Then
                        lb2 = CType(objs2(0), Label)
                        ' Strict less-than means that among equal highest values the first label
                        ' found is kept.
                        If preSum < CDbl(lb2.Text) Then 'finds highest
                            ActualI = i2
                            preSum = lb2.Text
                        End If
                    End If
                Next
                ' If no label was found, ActualI is still 0 and the lookup searches for
                ' "lbRevised0"; the Length check then skips the write.
                item2 = "lbRevised" & ActualI
                Dim objs3() As Control = Controls.Find(item2, True)
                If objs3.Length > 0 Then
                    lb2 = CType(objs3(0), Label)
                    ' Subtracting the positive excess lowers the largest value; for example 40.1
                    ' with an excess of 0.1 becomes 40.0.
                    lb2.Text = Format(CDbl(lb2.Text) - sum, "0.0")
                End If
            Else
                ' Starting at 100 lets any positive label below 100 become the minimum. Labels at
                ' 0 are excluded by the test below, so an empty row is never raised.
                preSum = 100
                'get lowest
                For i2 = 1 To 7
                    item2 = "lbRevised" & i2
                    Dim objs2() As Control = Controls.Find(item2, True)
                    If objs2.Length > 0 Then
                        lb2 = CType(objs2(0), Label)
                        If preSum > CDbl(lb2.Text) And CDbl(lb2.Text) > 0 Then 'finds lowest
                            ActualI = i2
                            preSum = lb2.Text
                        End If
                    End If
                Next
                'get lowest
                item2 = "lbRevised" & ActualI
                Dim objs3() As Control = Controls.Find(item2, True)
                If objs3.Length > 0 Then
                    lb2 = CType(objs3(0), Label)
                    ' sum is negative in this branch, so subtracting it raises the lowest label by
                    ' the shortfall; for example 19.9 - (-0.1) gives 20.0.
                    lb2.Text = Format(CDbl(lb2.Text) - sum, "0.0")
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Copies TheRefinements into a list and writes each one into numbered row controls starting at
    ''' 1: name, units, quantity, unit cost, and item cost as quantity × unit cost in currency
    ''' format (3 × 12.50 shows as 37.50 in the current culture's currency). StopEvents is held True
    ''' during the writes so handlers that test it ignore them, and doCalculations then runs once at
    ''' the end.
    ''' </summary>
    Private Sub PopulateRefinements()
        'This is depreciated as we no longer have a list of refinements to choose from
        '     at this time.  We have to decide if we want to bring it back and choose from a select list.
        StopEvents = True
        Dim index, rowIndex As Integer

        Dim item As String
        Dim objs() As Control
        Dim templist As New ArrayList
        For Each rf As BELMETEC.CALMEVIO.BELMETEC.Refinement In TheRefinements
            templist.Add(rf)
        Next

        index = 1
        For Each rf As BELMETEC.CALMEVIO.BELMETEC.Refinement In templist

            item = "lbRefinement" & index & "Name"
            objs = Controls.Find(item, True)
            If objs.Length > 0 Then
                Dim RefinementName As Label
                RefinementName = CType(objs(0), Label)
                RefinementName.Text = rf.Refinement
            End If

            item = "lbRefinement" & index & "Units"
            objs = Controls.Find(item, True)
            If objs.Length > 0 Then
                Dim RefinementName2 As Label
                RefinementName2 = CType(objs(0), Label)
                RefinementName2.Text = rf.Units
            End If

            item = "tbRefinement" & index & "Qty"
            objs = Controls.Find(item, True)
            If objs.Length > 0 Then
                Dim RefinementName3 As TextBox
                RefinementName3 = CType(objs(0), TextBox)
                RefinementName3.Text = rf.Quantity
            End If

            item = "tbRefinement" & index & "UnitCost"
            objs = Controls.Find(item, True)
            If objs.Length > 0 Then
                ' Unit cost lives in an Infragistics currency editor, so it is set through Value
                ' rather than Text.
                Dim RefinementName4 As Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
                RefinementName4 = CType(objs(0), Infragistics.Win.UltraWinEditors.UltraCurrencyEditor)
                RefinementName4.Value = rf.UnitCost
            End If
            item = "lbRefinement" & index & "ItemCost"
            objs = Controls.Find(item, True)
            If objs.Length > 0 Then
                Dim RefinementName5 As Label
                RefinementName5 = CType(objs(0), Label)
                RefinementName5.Text = String.Format("{0:C}", (rf.Quantity * rf.UnitCost))
            End If

            ' index has no upper limit; refinements beyond the rows present on the form find no
            ' controls and are skipped.
            index += 1
        Next
        StopEvents = False
        doCalculations()
    End Sub
    ''' <summary>
    ''' Rebuilds the damage multipliers for the selected sprinkler and conveyance options. Each
    ''' factor adds its percentage to the matching damage item, all multipliers are then scaled back
    ''' so they keep their original total, the current percent-damaged entries are carried over, and
    ''' the rows are repopulated.
    ''' </summary>
    Private Sub handleAdjustments()
        Dim sf As BELMETEC.CALMEVIO.BELMETEC.SprinklerFactorCollection
        Dim cf As BELMETEC.CALMEVIO.BELMETEC.ConveyanceFactorCollection
        Dim SprinklerIndex As Integer = Me.cbSprinkler.SelectedIndex
        Dim ConveyanceIndex As Integer = Me.cbConveyance.SelectedIndex
        Dim TotalPercent As Double = 0.0

        Dim DamageItemsList As New ArrayList
        Dim workingItems As New BELMETEC.CALMEVIO.BELMETEC.DamageItemCollection
        ' A non-zero PreviousGroupID takes priority over GroupID as the source of the damage
        ' items. Factor lookups below still use GroupID.
        If PreviousGroupID = 0 Then
            workingItems = BELMETEC.CALMEVIO.BELMETEC.DamageItem.getDamageItemByGroupID(GroupID)
        Else
            workingItems = BELMETEC.CALMEVIO.BELMETEC.DamageItem.getDamageItemByGroupID(PreviousGroupID)
        End If

        For Each item As BELMETEC.CALMEVIO.BELMETEC.DamageItem In workingItems
            DamageItemsList.Add(item)
        Next

        Dim WorkingSprinkler As BELMETEC.CALMEVIO.BELMETEC.DamageItem
        Dim NewDamageID As Integer
        Dim NewPercentMultiplier As Double
        Dim TempIncreaser, TempIncreaser2 As BELMETEC.CALMEVIO.BELMETEC.DamageItem
        Dim OldDamageID As Integer
        Dim OldPercentMultiplier As Double
        Dim index As Integer
        Dim index2 As Integer
        Dim TempAdjusters As BELMETEC.CALMEVIO.BELMETEC.SprinklerFactor
        Dim TempPercents As Double
        Dim TempMyDamageItem As BELMETEC.CALMEVIO.BELMETEC.DamageItem

        ' Factors are looked up by the combo box's SelectedIndex, which is -1 when nothing is
        ' selected.
        sf = BELMETEC.CALMEVIO.BELMETEC.SprinklerFactor.getSprinklerFactors(SprinklerIndex, GroupID)
        If sf.Count > 0 Then
            For Each item As BELMETEC.CALMEVIO.BELMETEC.SprinklerFactor In sf

                TempIncreaser = New BELMETEC.CALMEVIO.BELMETEC.DamageItem
                TempPercents = 0.0
                WorkingSprinkler = New BELMETEC.CALMEVIO.BELMETEC.DamageItem
                WorkingSprinkler = BELMETEC.CALMEVIO.BELMETEC.DamageItem.getDamageID(item.Damage)

                ' index ends as the position of the last list entry whose Damage matches the
                ' factor's damage. If it stays -1, the factor is skipped and does not count toward
                ' TotalPercent.
                index = -1
                For Each TempMyDamageItem In DamageItemsList
                    If TempMyDamageItem.Damage = WorkingSprinkler.Damage Then
                        index = DamageItemsList.LastIndexOf(TempMyDamageItem)
                    End If
                Next

                If index < 0 Then Continue For
                TempIncreaser = DamageItemsList(index)
                OldPercentMultiplier = TempIncreaser.PercentMultiplier
                ' The factor percentage is added to the current multiplier; for example 20 + 5
                ' gives 25, and the item is stored back at its index.
                TempPercents = OldPercentMultiplier + item.Percentage
                TempIncreaser.PercentMultiplier = TempPercents
                DamageItemsList(index) = TempIncreaser
                ' TotalPercent collects only the factors that were applied, and it feeds the
                ' rescale below.
                TotalPercent += item.Percentage
            Next
        End If

        cf = BELMETEC.CALMEVIO.BELMETEC.ConveyanceFactor.getConveyanceFactors(ConveyanceIndex, GroupID)
        If cf.Count > 0 Then
            For Each item As BELMETEC.CALMEVIO.BELMETEC.ConveyanceFactor In cf

                TempIncreaser2 = New BELMETEC.CALMEVIO.BELMETEC.DamageItem
                TempPercents = 0.0
                WorkingSprinkler = New BELMETEC.CALMEVIO.BELMETEC.DamageItem
                WorkingSprinkler = BELMETEC.CALMEVIO.BELMETEC.DamageItem.getDamageID(item.Damage)

                ' Same matching as the sprinkler loop, so a damage item can receive both a
                ' sprinkler and a conveyance increase.
                index2 = -1
                For Each TempMyDamageItem In DamageItemsList
                    If TempMyDamageItem.Damage = WorkingSprinkler.Damage Then
                        index2 = DamageItemsList.LastIndexOf(TempMyDamageItem)
                    End If
                Next
                If index2 < 0 Then Continue For

                TempIncreaser2 = DamageItemsList(index2)
                OldPercentMultiplier = TempIncreaser2.PercentMultiplier
                TempPercents = OldPercentMultiplier + item.Percentage
                TempIncreaser2.PercentMultiplier = TempPercents
                DamageItemsList(index2) = TempIncreaser2
                TotalPercent += item.Percentage
            Next
        End If

        Dim DowngradePercent As Double
        ' Rescales the raised multipliers back to their old total. If the added factors total 10,
        ' multipliers that summed to 100 now sum to 110, and 100/110 ≈ 0.909 brings them back; an
        ' item at 25 becomes 22.73.
        DowngradePercent = 100 / (100 + TotalPercent)

        For Each dm As BELMETEC.CALMEVIO.BELMETEC.DamageItem In DamageItemsList
            ' Rounded to 2 places here, then shown to 1 place, with checkRoundingPercent fixing
            ' the displayed total.
            dm.PercentMultiplier = Math.Round(dm.PercentMultiplier * DowngradePercent, 2)
        Next
        'Changes are made so we set the variable
        FromHandleAdjustments = True
        ' The flag makes makeNewDamageItems copy percentDamaged from the current items; it is
        ' reset straight after so the flag is True only for this call.
        TheDamageItems = makeNewDamageItems(DamageItemsList, Me.TheDamageItems)
        FromHandleAdjustments = False
        ' Repopulating the rows also runs checkRoundingPercent on the new values.
        populateDamageItems(Me.TheDamageItems)
    End Sub
    ''' <summary>
    ''' Searches only two levels: each control directly on tabCost and that control's direct
    ''' children. The name match is case-sensitive on "Refine".
    ''' </summary>
    Private Sub turnOffRefinements()
        ' This is done to not allow refinements until the cost tab is opened.  There is code that depends on a listing of all the refinements
        Dim c As Control
        Dim ct As Control

        For Each c In Me.tabCost.Controls
            For Each ct In c.Controls
                If ct.Name.Contains("Refine") Then
                    ct.Enabled = False
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Re-enables exactly the set that turnOffRefinements disables, using the same two-level,
    ''' case-sensitive name match.
    ''' </summary>
    Private Sub turnOnRefinements()
        ' This is done to not allow refinements until the cost tab is opened.  There is code that depends on a listing of all the refinements
        Dim c As Control
        Dim ct As Control

        For Each c In Me.tabCost.Controls
            For Each ct In c.Controls
                If ct.Name.Contains("Refine") Then
                    ct.Enabled = True
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' When FromHandleAdjustments is True, each new item takes percentDamaged from the working item
    ''' with the same Damage name; if several working items share a name, the last one wins. The
    ''' list passed in is changed in place and returned.
    ''' </summary>
    Private Function makeNewDamageItems(ByVal newDamageItems As ArrayList, ByVal workingDamages As ArrayList) As ArrayList
        Dim tmpNewDamageItems As New ArrayList
        If FromHandleAdjustments Then
            For Each dm As BELMETEC.CALMEVIO.BELMETEC.DamageItem In newDamageItems
                For Each dm2 As BELMETEC.CALMEVIO.BELMETEC.DamageItem In workingDamages
                    If dm.Damage = dm2.Damage Then
                        dm.percentDamaged = dm2.percentDamaged
                    End If
                Next
            Next
        End If
        Return newDamageItems
    End Function
    ''' <summary>
    ''' Shows the base replacement cost in currency format, with non-numeric text shown as zero. It
    ''' then refreshes the percent-damage controls, item costs and damage values each time the tab
    ''' is entered.
    ''' </summary>
    Private Sub tpBreakdown_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabBreakdown.Enter
        'This is needed so that the  correct total and number is shown
        Dim CurrencyText As Double
        Try
            CurrencyText = CDbl(lbTotalReplacementCostBaseCost.Text)
        Catch ex As Exception
            CurrencyText = 0.0
        End Try
        lbTotalReplacementCost.Text = String.Format("{0:C}", CurrencyText)

        enablePercentDamages()
        populateItemCost()
        populateDamageValues()
    End Sub
    ''' <summary>
    ''' Click and Enter both select the whole entry, so typing replaces the value whether the box is
    ''' reached by mouse or by keyboard.
    ''' </summary>
    Private Sub tbPercentDamaged1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPercentDamaged1.Click
        tbPercentDamaged1.SelectAll()
    End Sub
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

    ''' <summary>
    ''' Runs only while StopEvents is False. A value from 0 to 100 sets the damage value: 25 with an
    ''' item cost of 2000 gives 0.25 × 2000 = 500, shown as currency. Out-of-range or non-numeric
    ''' text resets to "0" without a message. That reset raises TextChanged again, and the nested
    ''' call then takes the valid path with 0.
    ''' </summary>
    Private Sub tbPercentDamaged1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPercentDamaged1.TextChanged
        If StopEvents = False Then
            If IsNumeric(tbPercentDamaged1.Text) Then
                If CDbl(tbPercentDamaged1.Text) >= 0 And CDbl(tbPercentDamaged1.Text) <= 100 Then
                    Try
                        ' A failed conversion, such as an empty item cost label, is swallowed and
                        ' leaves the previous damage value showing.
                        lbDamageValues1.Text = String.Format("{0:C}", Math.Round(((CDbl(tbPercentDamaged1.Text) / 100) * CDbl(lbItemCost1.Text)), 2))
                        lbDamageValues1.Visible = True
                    Catch
                    End Try
                Else
                    tbPercentDamaged1.Text = "0"
                    lbDamageValues1.Text = "0"
                    lbDamageValues1.Visible = False
                    tbPercentDamaged1.Focus()
                    tbPercentDamaged1.SelectAll()
                End If
            Else
                ' Other text is reset, a lone "." is reset, and empty text becomes "0"; that write
                ' re-fires this handler.
                If tbPercentDamaged1.Text <> "" And tbPercentDamaged1.Text <> "." Then
                    tbPercentDamaged1.Text = "0"
                    lbDamageValues1.Text = "0"
                    lbDamageValues1.Visible = False
                    tbPercentDamaged1.Focus()
                    tbPercentDamaged1.SelectAll()
                Else
                    If tbPercentDamaged1.Text = "." Then
                        tbPercentDamaged1.Text = "0"
                        lbDamageValues1.Text = "0"
                        lbDamageValues1.Visible = False
                        tbPercentDamaged1.Focus()
                        tbPercentDamaged1.SelectAll()
                    ElseIf tbPercentDamaged1.Text = "" Then
                        tbPercentDamaged1.Text = "0"
                    End If

                End If
            End If

            ' CInt rounds to the nearest integer with ties to even, so 12.5 gives 12 and 13.5
            ' gives 14; the second argument is the row number.
            changeDamageCollection(CInt(tbPercentDamaged1.Text), 1)
            calculateTotalEstimatedDamages()
        End If
    End Sub
    ''' <summary>
    ''' Unlike row 1, there is no StopEvents check, so writes from populateDamageItems also run this
    ''' handler, and invalid input shows a message box.
    ''' </summary>
    Private Sub tbPercentDamaged2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPercentDamaged2.TextChanged
        If IsNumeric(tbPercentDamaged2.Text) Then
            If CDbl(tbPercentDamaged2.Text) >= 0 And CDbl(tbPercentDamaged2.Text) <= 100 Then
                Try
                    lbDamageValues2.Text = String.Format("{0:C}", Math.Round(((CDbl(tbPercentDamaged2.Text) / 100) * CDbl(lbItemCost2.Text)), 2))
                    lbDamageValues2.Visible = True
                Catch
                End Try
            Else
                MsgBox("Invalid Entry, Value must be Between 0 and 100", MsgBoxStyle.Exclamation, "New Residential Assessment")
                tbPercentDamaged2.Text = "0"
                lbDamageValues2.Text = "0"
                lbDamageValues2.Visible = False
                tbPercentDamaged2.Focus()
                tbPercentDamaged2.SelectAll()
            End If
        Else
            If tbPercentDamaged2.Text <> "" And tbPercentDamaged2.Text <> "." Then
                MsgBox("Invalid Entry, No alpha characters or % signs, 50% should be entered as 50", MsgBoxStyle.Exclamation, "New Residential Assessment")
                ' Clearing to "" re-fires the handler, and the nested call turns the empty text
                ' into "0". The outer call then continues with "0" in the box.
                tbPercentDamaged2.Text = ""
                lbDamageValues2.Text = "0"
                lbDamageValues2.Visible = False
                tbPercentDamaged2.Focus()
                tbPercentDamaged2.SelectAll()
            Else
                If tbPercentDamaged2.Text = "." Then
                    MsgBox("Invalid Entry, round to nearest percent. 50% should be entered ad 50 not .50", MsgBoxStyle.Exclamation, "New Residential Assessment")
                    tbPercentDamaged2.Text = ""
                    lbDamageValues2.Text = "0"
                    lbDamageValues2.Visible = False
                    tbPercentDamaged2.Focus()
                    tbPercentDamaged2.SelectAll()
                ElseIf tbPercentDamaged2.Text = "" Then
                    tbPercentDamaged2.Text = "0"
                End If

            End If
        End If

        ' Reached on every path, including after a reset, so the collection and totals always
        ' reflect the box's final text.
        changeDamageCollection(CInt(tbPercentDamaged2.Text), 2)
        calculateTotalEstimatedDamages()
    End Sub
    ''' <summary>
    ''' Same validation, message boxes and update path as row 2, applied to row 3's textbox, item
    ''' cost and damage value labels.
    ''' </summary>
    Private Sub tbPercentDamaged3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPercentDamaged3.TextChanged

        If IsNumeric(tbPercentDamaged3.Text) Then
            If CDbl(tbPercentDamaged3.Text) >= 0 And CDbl(tbPercentDamaged3.Text) <= 100 Then
                Try
                    lbDamageValues3.Text = String.Format("{0:C}", Math.Round(((CDbl(tbPercentDamaged3.Text) / 100) * CDbl(lbItemCost3.Text)), 2))
                    lbDamageValues3.Visible = True
                Catch
                End Try
            Else
                MsgBox("Invalid Entry, Value must be Between 0 and 100", MsgBoxStyle.Exclamation, "New Residential Assessment")
                tbPercentDamaged3.Text = "0"
                lbDamageValues3.Text = "0"
                lbDamageValues3.Visible = False
                tbPercentDamaged3.Focus()
                tbPercentDamaged3.SelectAll()
            End If
        Else
            If tbPercentDamaged3.Text <> "" And tbPercentDamaged3.Text <> "." Then
                MsgBox("Invalid Entry, No alpha characters or % signs, 50% should be entered as 50", MsgBoxStyle.Exclamation, "New Residential Assessment")
                tbPercentDamaged3.Text = ""
                lbDamageValues3.Text = "0"
                lbDamageValues3.Visible = False
                tbPercentDamaged3.Focus()
                tbPercentDamaged3.SelectAll()
            Else
                If tbPercentDamaged3.Text = "." Then
                    MsgBox("Invalid Entry, round to nearest percent. 50% should be entered ad 50 not .50", MsgBoxStyle.Exclamation, "New Residential Assessment")
                    tbPercentDamaged3.Text = ""
                    lbDamageValues3.Text = "0"
                    lbDamageValues3.Visible = False
                    tbPercentDamaged3.Focus()
                    tbPercentDamaged3.SelectAll()
                ElseIf tbPercentDamaged3.Text = "" Then
                    tbPercentDamaged3.Text = "0"
                End If

            End If
        End If

        changeDamageCollection(CInt(tbPercentDamaged3.Text), 3)
        calculateTotalEstimatedDamages()
    End Sub
End Class
