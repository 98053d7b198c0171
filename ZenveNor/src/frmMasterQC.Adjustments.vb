' Turns a property's construction choices into damage percentages for each category, then corrects
' rounding. handleAdjustments appends the residence type's damage items to workingDamageItems and
' adds each chosen component's factor percentages to the matching items. It then applies special
' cases for certain ID combinations and for StoryID 3, and rescales every item against 100 plus
' the sum of the added percentages. checkRoundingPercent, with percentAdjustment, nudges the
' one-decimal percentages in that same list until their total sits close to 100, giving the
' leftover to the largest item. checkRoundingDollars does the same for the labels lbItemCost1 to
' lbItemCost12, measured against a given total cost.
Imports BELMETEC.CALMEVIO.BELMETEC

Partial Public Class frmMasterQC
    Inherits Form


#Region "Handle Adjustments"
    'Common adjustments between PO19 and Non-PO19

    Public Shared Sub handleAdjustments(ByVal theRow As DataRow, ByVal wProperty As TheProperty)
        'Common between non-po19 and po19

        Dim foundationID As Integer = wProperty.TheAdjustments.FoundationID
        ' The five component IDs, each paired with ResidenceTypeID, select factor rows. StoryID
        ' has no factor table here; it only drives the special cases and the story-3 scaling
        ' further down. damageItemTotal collects every factor percentage added and becomes the
        ' amount by which the final denominator exceeds 100.
        Dim roofID As Integer = wProperty.TheAdjustments.RoofingID
        Dim SuperStructureID As Integer = wProperty.TheAdjustments.SuperstructureID
        Dim HVACID As Integer = wProperty.TheAdjustments.HVACID
        Dim ExteriorFinishID As Integer = wProperty.TheAdjustments.ExteriorFinishID
        Dim StoryID As Integer = wProperty.TheAdjustments.StoryID
        Dim damageItemTotal As Double = 0

        'First place replacement percentage for each damage in array list

        Dim theDamageItemCollection As New DamageItemCollection

        ' Items are appended to workingDamageItems without clearing it first, so entries already
        ' in the list stay there and later name lookups see both old and new entries.
        theDamageItemCollection = DamageItem.getDamageItemByTypeID(wProperty.ResidenceTypeID)

        For Each theDamageItemObj As DamageItem In theDamageItemCollection

            workingDamageItems.Add(theDamageItemObj)

        Next


        ' Each factor row names a damage category and a percentage. The percentage is added to the
        ' PercentMultiplier of the working item with that name and also to damageItemTotal. For
        ' example, a row of 5 on an item at 20 makes the item 25 and raises the final denominator
        ' by 5.
        Dim theFoundationFactorCollection As FoundationFactorCollection = FoundationFactor.getFoundationFactors(foundationID, wProperty.ResidenceTypeID)

        'Loop  
        If theFoundationFactorCollection.Count > 0 Then

            For Each theFoundationFactorObj As FoundationFactor In theFoundationFactorCollection
                Dim workingDamageItem As New DamageItem
                Dim selectedPercent As Double = Nothing
                Dim dblPercent As Double
                Dim fundationDamage As New DamageItem
                ' getDamageID is used only for its Damage name; the match against the working list
                ' is by that name, not by any ID.
                fundationDamage = DamageItem.getDamageID(theFoundationFactorObj.Damage)
                Dim ithRow As Integer
                ' The scan leaves ithRow at the position of the last matching item. If nothing
                ' matches, ithRow keeps its value from the previous pass, because VB does not
                ' reset a Dim without an initializer inside a loop body; on the first pass that
                ' value is 0.
                For Each damageItemObj As DamageItem In workingDamageItems
                    If damageItemObj.Damage = fundationDamage.Damage Then
                        ithRow = workingDamageItems.LastIndexOf(damageItemObj)
                    End If
                Next
                workingDamageItem = workingDamageItems(ithRow)
                dblPercent = workingDamageItem.PercentMultiplier
                selectedPercent = dblPercent + theFoundationFactorObj.Percentage
                workingDamageItem.PercentMultiplier = selectedPercent
                workingDamageItems(ithRow) = workingDamageItem

                damageItemTotal = damageItemTotal + theFoundationFactorObj.Percentage
            Next
        End If
        ' Superstructure factors follow the foundation pattern exactly, and the roofing, exterior
        ' finish and HVAC blocks below repeat it with their own IDs.
        Dim theSuperStructureFactorCollection As SuperStructureFactorCollection = SuperStructureFactor.getSuperStructureFactors(SuperStructureID, wProperty.ResidenceTypeID)
        'Loop  
        If theSuperStructureFactorCollection.Count > 0 Then
            For Each theSuperStructureFactorObj As SuperStructureFactor In theSuperStructureFactorCollection
                Dim workingDamageItem As New DamageItem
                Dim selectedPercent As Double = Nothing
                Dim dblPercent As Double
                Dim SuperStructureDamage As New DamageItem
                SuperStructureDamage = DamageItem.getDamageID(theSuperStructureFactorObj.Damage)
                Dim ithRow As Integer
                For Each damageItemObj As DamageItem In workingDamageItems
                    If damageItemObj.Damage = SuperStructureDamage.Damage Then
                        ithRow = workingDamageItems.LastIndexOf(damageItemObj)
                    End If
                Next
                workingDamageItem = workingDamageItems(ithRow)
                dblPercent = workingDamageItem.PercentMultiplier
                selectedPercent = dblPercent + theSuperStructureFactorObj.Percentage
                workingDamageItem.PercentMultiplier = selectedPercent
                workingDamageItems(ithRow) = workingDamageItem
                damageItemTotal = damageItemTotal + theSuperStructureFactorObj.Percentage
            Next
        End If
        Dim theRoofingFactorCollection As RoofingFactorCollection = RoofingFactor.getRoofingFactors(roofID, wProperty.ResidenceTypeID)
        If theRoofingFactorCollection.Count > 0 Then
            'Loop  
            For Each theRoofingFactorObj As RoofingFactor In theRoofingFactorCollection
                Dim workingDamageItem As New DamageItem
                Dim selectedPercent As Double = Nothing
                Dim dblPercent As Double
                Dim roofDamage As New DamageItem
                roofDamage = DamageItem.getDamageID(theRoofingFactorObj.Damage)
                Dim ithRow As Integer
                For Each damageItemObj As DamageItem In workingDamageItems
                    If damageItemObj.Damage = roofDamage.Damage Then
                        ithRow = workingDamageItems.LastIndexOf(damageItemObj)
                    End If
                Next
                workingDamageItem = workingDamageItems(ithRow)
                dblPercent = workingDamageItem.PercentMultiplier
                selectedPercent = dblPercent + theRoofingFactorObj.Percentage
                workingDamageItem.PercentMultiplier = selectedPercent
                workingDamageItems(ithRow) = workingDamageItem
                damageItemTotal = damageItemTotal + theRoofingFactorObj.Percentage
            Next
        End If
        Dim theExteriorFinishFactorCollection As ExteriorFinishFactorCollection = ExteriorFinishFactor.getExteriorFinishFactors(ExteriorFinishID, wProperty.ResidenceTypeID)
        If theExteriorFinishFactorCollection.Count > 0 Then
            'Loop  
            For Each theExteriorFinishFactorObj As ExteriorFinishFactor In theExteriorFinishFactorCollection
                Dim workingDamageItem As New DamageItem
                Dim selectedPercent As Double = Nothing
                Dim dblPercent As Double
                Dim exteriorDamage As New DamageItem
                exteriorDamage = DamageItem.getDamageID(theExteriorFinishFactorObj.Damage)
                Dim ithRow As Integer
                For Each damageItemObj As DamageItem In workingDamageItems
                    If damageItemObj.Damage = exteriorDamage.Damage Then
                        ithRow = workingDamageItems.LastIndexOf(damageItemObj)
                    End If
                Next
                workingDamageItem = workingDamageItems(ithRow)
                dblPercent = workingDamageItem.PercentMultiplier
                selectedPercent = dblPercent + theExteriorFinishFactorObj.Percentage
                workingDamageItem.PercentMultiplier = selectedPercent
                workingDamageItems(ithRow) = workingDamageItem
                damageItemTotal = damageItemTotal + theExteriorFinishFactorObj.Percentage
            Next
        End If
        Dim theHVACFactorCollection As HVACFactorCollection = HVACFactor.getHVACFactors(HVACID, wProperty.ResidenceTypeID)

        If theHVACFactorCollection.Count > 0 Then
            'Loop  
            For Each theHVACFactorObj As HVACFactor In theHVACFactorCollection
                Dim workingDamageItem As New DamageItem
                Dim selectedPercent As Double = Nothing
                Dim dblPercent As Double
                Dim HVACDamage As New DamageItem
                HVACDamage = DamageItem.getDamageID(theHVACFactorObj.Damage)
                Dim ithRow As Integer
                For Each damageItemObj As DamageItem In workingDamageItems
                    If damageItemObj.Damage = HVACDamage.Damage Then
                        ithRow = workingDamageItems.LastIndexOf(damageItemObj)
                    End If
                Next
                workingDamageItem = workingDamageItems(ithRow)
                dblPercent = workingDamageItem.PercentMultiplier
                selectedPercent = dblPercent + theHVACFactorObj.Percentage
                workingDamageItem.PercentMultiplier = selectedPercent
                workingDamageItems(ithRow) = workingDamageItem
                damageItemTotal = damageItemTotal + theHVACFactorObj.Percentage
            Next
        End If
        ' The special cases form one If/Else chain, so at most one of the four cases runs, and
        ' their order matters because this first condition also satisfies the second and third.
        ' Here the fixed constant is added to damageItemTotal, and both the HVAC and Exterior
        ' Finish items drop to 0 whatever factors were added above.
        If HVACID = 3 And StoryID = 3 And ExteriorFinishID = 5 Then
            damageItemTotal += 1.63291673
            For Each theDamItem As DamageItem In workingDamageItems
                If theDamItem.Damage = "HVAC" Then
                    theDamItem.PercentMultiplier = 0
                End If
                If theDamItem.Damage = "Exterior Finish" Then
                    theDamItem.PercentMultiplier = 0
                End If
                If theDamItem.Damage = "Superstructure" Then
                End If
            Next
        Else
            ' Exterior finish 5 on story 3 without HVAC 3 zeroes only the Exterior Finish item and
            ' adds nothing to damageItemTotal, so the final denominator stays as the factors made
            ' it.
            If ExteriorFinishID = 5 And StoryID = 3 Then
                For Each theDamItem As DamageItem In workingDamageItems
                    If theDamItem.Damage = "Superstructure" Then
                    End If
                    If theDamItem.Damage = "Exterior Finish" Then

                        theDamItem.PercentMultiplier = 0

                    End If
                Next
            Else
                ' HVAC 3 on story 3 zeroes the HVAC item and adds the same constant to
                ' damageItemTotal as the first case.
                If HVACID = 3 And StoryID = 3 Then
                    damageItemTotal += 1.63291673
                    For Each theDamItem As DamageItem In workingDamageItems
                        If theDamItem.Damage = "HVAC" Then

                            theDamItem.PercentMultiplier = 0

                        End If
                    Next
                Else
                    ' For residence types 2 and 3 not caught above, the HVAC 3 and exterior finish
                    ' 5 adjustments are applied independently, so both can run. The Superstructure
                    ' increment is added to the item but not to damageItemTotal, unlike the HVAC
                    ' constant.
                    If (wProperty.ResidenceTypeID = 3 Or wProperty.ResidenceTypeID = 2) And (ExteriorFinishID = 5 Or HVACID = 3) Then
                        If HVACID = 3 Then
                            damageItemTotal += 1.63291673
                            For Each theDamItem As DamageItem In workingDamageItems
                                If theDamItem.Damage = "HVAC" Then

                                    theDamItem.PercentMultiplier = 0

                                End If
                            Next
                        End If
                        If ExteriorFinishID = 5 Then
                            For Each theDamItem As DamageItem In workingDamageItems
                                If theDamItem.Damage = "Exterior Finish" Then

                                    theDamItem.PercentMultiplier = 0

                                End If
                                If theDamItem.Damage = "Superstructure" Then

                                    theDamItem.PercentMultiplier = theDamItem.PercentMultiplier + 1.377018567

                                End If
                            Next
                        End If
                    End If
                End If
            End If
        End If

        ' Story 3 scales twelve named categories: each value is first rounded to one decimal, then
        ' multiplied by a fixed factor. Items with any other name are left unrounded. For example,
        ' a Foundation value of 10.04 becomes 10.0 × 0.378929676 = 3.78929676. Interior Finish and
        ' Cabinets and Countertops use a factor of 1, so they are only rounded.
        If StoryID = 3 Then
            For Each theDamItem As DamageItem In workingDamageItems
                Select Case theDamItem.Damage
                    Case Is = "Foundation"
                        theDamItem.PercentMultiplier = Math.Round(theDamItem.PercentMultiplier, 1) * 0.378929676
                    Case Is = "Superstructure"
                        theDamItem.PercentMultiplier = Math.Round(theDamItem.PercentMultiplier, 1) * 1.135061554
                    Case Is = "Roof Covering"
                        theDamItem.PercentMultiplier = Math.Round(theDamItem.PercentMultiplier, 1) * 0.535172705
                    Case Is = "Exterior Finish"
                        theDamItem.PercentMultiplier = Math.Round(theDamItem.PercentMultiplier, 1) * 1.219769811
                    Case Is = "Interior Finish"
                        theDamItem.PercentMultiplier = Math.Round(theDamItem.PercentMultiplier, 1) * 1
                    Case Is = "Doors and Windows"
                        theDamItem.PercentMultiplier = Math.Round(theDamItem.PercentMultiplier, 1) * 0.937007192
                    Case Is = "Cabinets and Countertops"
                        theDamItem.PercentMultiplier = Math.Round(theDamItem.PercentMultiplier, 1) * 1
                    Case Is = "Floor Finish"
                        theDamItem.PercentMultiplier = Math.Round(theDamItem.PercentMultiplier, 1) * 1.741860104
                    Case Is = "Plumbing"
                        theDamItem.PercentMultiplier = Math.Round(theDamItem.PercentMultiplier, 1) * 1.3147098
                    Case Is = "Electrical"
                        theDamItem.PercentMultiplier = Math.Round(theDamItem.PercentMultiplier, 1) * 1.19677798
                    Case Is = "Appliances"
                        theDamItem.PercentMultiplier = Math.Round(theDamItem.PercentMultiplier, 1) * 0.860471512
                    Case Is = "HVAC"
                        theDamItem.PercentMultiplier = Math.Round(theDamItem.PercentMultiplier, 1) * 0.717916701
                End Select
            Next
        End If
        'Make adjustments
        Dim workingPercent As Double
        ' Every item is divided by 100 plus the added percentages and scaled back to a percentage:
        ' an item at 12 with damageItemTotal 20 becomes 12 / 120 × 100 = 10. The results total 100
        ' only when the multipliers summed to 100 plus damageItemTotal. Zeroed items, the story-3
        ' factors and the superstructure increment break that, and the gap is what
        ' checkRoundingPercent measures. If damageItemTotal is -100, the Double division yields
        ' infinity or NaN rather than an exception.
        workingPercent = 100 + damageItemTotal

        For Each theDamItem As DamageItem In workingDamageItems
            Dim dblDamageItemPercentage As Double
            dblDamageItemPercentage = theDamItem.PercentMultiplier
            Dim dblDamageItemNumerator As Double
            dblDamageItemNumerator = dblDamageItemPercentage / workingPercent

            Dim newDamageItemPercentage As Double
            newDamageItemPercentage = dblDamageItemNumerator * 100
            theDamItem.PercentMultiplier = newDamageItemPercentage
            ' Clamping a negative result to 0 raises the total above what the division produced.
            If (theDamItem.PercentMultiplier) < 0 Then
                theDamItem.PercentMultiplier = 0
            End If
        Next

    End Sub

    ''' <summary>
    ''' Brings the item percentages back to a total near 100. It measures the excess over 100, lets
    ''' percentAdjustment shrink or grow every item in proportion, and repeats while needed. It then
    ''' subtracts what remains from the largest item. For example, a total of 101.5 gives diffAmount
    ''' 1.5, and an item at 40 loses 0.6 to become 39.4 on the first pass.
    ''' </summary>
    Private Sub checkRoundingPercent()


        For Each DamageItem As DamageItem In workingDamageItems

            If DamageItem.PercentMultiplier.ToString.Length > 0 Then

                ' checkTotal is added to rather than assigned, so this first sum depends on
                ' checkTotal being 0 on entry. It is reset to 0 right after the difference is
                ' taken, and every later sum relies on that reset.
                checkTotal = checkTotal + DamageItem.PercentMultiplier

            End If

        Next

        Dim diffAmount As Double = 0

        ' Rounding to two decimals keeps floating-point noise, such as a total of 100.0000001,
        ' from counting as a difference. A zero difference leaves every item untouched.
        diffAmount = Math.Round(checkTotal - 100, 2)


        checkTotal = 0

        Dim percentSum As Double = 0
        Dim iRow As Integer = 0
        Dim indexNum As Integer

        If diffAmount <> 0 Then
            If diffAmount > 0 Then
                percentAdjustment(diffAmount)
                percentSum = 0
                For Each DamageItem As DamageItem In workingDamageItems
                    If DamageItem.PercentMultiplier.ToString.Length > 0 Then
                        checkTotal = checkTotal + DamageItem.PercentMultiplier
                        ' While summing, the scan tracks the largest value in percentSum and its
                        ' position in indexNum. iRow advances for every item, so indexNum lines up
                        ' with list positions.
                        If percentSum < DamageItem.PercentMultiplier Then
                            indexNum = iRow
                            percentSum = DamageItem.PercentMultiplier
                        End If
                    End If
                    iRow = iRow + 1
                Next
                diffAmount = Math.Round(checkTotal - 100, 2)
                ' Each pass spreads the remaining difference over all items and rounds them again,
                ' until the total is within 0.3 of 100 or a pass changes nothing. The leftover is
                ' given to the largest item below.
                While diffAmount >= 0.3 Or diffAmount <= -0.3
                    Dim previousDiff As Double = diffAmount

                    checkTotal = 0
                    iRow = 0

                    percentAdjustment(diffAmount)

                    For Each DamageItem As DamageItem In workingDamageItems
                        If DamageItem.PercentMultiplier.ToString.Length > 0 Then
                            checkTotal = checkTotal + DamageItem.PercentMultiplier

                            ' percentSum is not reset inside the loop, so indexNum moves only if
                            ' an item exceeds the largest value seen in any earlier pass;
                            ' otherwise the earlier position is kept.
                            If percentSum < DamageItem.PercentMultiplier Then
                                indexNum = iRow
                                percentSum = DamageItem.PercentMultiplier
                            End If
                        End If
                        iRow = iRow + 1
                    Next
                    diffAmount = Math.Round(checkTotal - 100, 2)
                    If diffAmount = previousDiff Then Exit While
                End While
                Dim maxDamageItem As DamageItem
                maxDamageItem = workingDamageItems.Item(indexNum)
                If maxDamageItem.PercentMultiplier.ToString.Length > 0 Then
                    ' Format returns a one-decimal string that converts back to Double on
                    ' assignment. For example, an item at 30.0 with 0.12 left over becomes 29.88,
                    ' stored as 29.9, so the total can still differ from 100 by that item's
                    ' rounding.
                    maxDamageItem.PercentMultiplier = Format(maxDamageItem.PercentMultiplier - diffAmount, "0.0")
                    workingDamageItems.Item(indexNum) = maxDamageItem
                End If

            Else
                ' With a negative difference, percentAdjustment grows each item, because
                ' subtracting a negative share adds to it. percentSum is reset before the first
                ' scan so the largest item is found afresh.
                checkTotal = 0
                iRow = 0
                percentAdjustment(diffAmount)
                percentSum = 0
                For Each DamageItem As DamageItem In workingDamageItems
                    If DamageItem.PercentMultiplier.ToString.Length > 0 Then
                        checkTotal = checkTotal + DamageItem.PercentMultiplier
                        If percentSum < DamageItem.PercentMultiplier Then
                            indexNum = iRow
                            percentSum = DamageItem.PercentMultiplier
                        End If
                    End If
                    iRow = iRow + 1
                Next
                diffAmount = Math.Round(checkTotal - 100, 2)

                ' This loop stops when the difference equals exactly 0.3, while the loop for a
                ' positive difference continues at 0.3. Both stop when a pass changes nothing.
                While diffAmount > 0.3 Or diffAmount < -0.3
                    Dim previousDiff As Double = diffAmount
                    checkTotal = 0
                    iRow = 0
                    percentAdjustment(diffAmount)
                    For Each DamageItem As DamageItem In workingDamageItems
                        If DamageItem.PercentMultiplier.ToString.Length > 0 Then
                            checkTotal = checkTotal + DamageItem.PercentMultiplier
                            If percentSum < DamageItem.PercentMultiplier Then
                                indexNum = iRow
                                percentSum = DamageItem.PercentMultiplier
                            End If
                        End If
                        iRow = iRow + 1
                    Next
                    diffAmount = Math.Round(checkTotal - 100, 2)
                    If diffAmount = previousDiff Then Exit While
                End While
                Dim maxDamageItem As DamageItem
                ' As in the positive branch, subtracting the leftover difference from the largest
                ' item closes the gap; a negative leftover raises it.
                maxDamageItem = workingDamageItems.Item(indexNum)
                If maxDamageItem.PercentMultiplier.ToString.Length > 0 Then
                    maxDamageItem.PercentMultiplier = Format(maxDamageItem.PercentMultiplier - diffAmount, "0.0")
                    workingDamageItems.Item(indexNum) = maxDamageItem
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Moves each item by its own share of theDiff: an item at 40 with theDiff 2 loses 2 × 40 / 100
    ''' = 0.8 and becomes 39.2. The shares come from current values that sum to about 100 + theDiff.
    ''' So the total falls by theDiff plus theDiff² / 100, and the one-decimal rounding of each item
    ''' leaves the small residue the caller keeps chasing.
    ''' </summary>
    Private Sub percentAdjustment(ByVal theDiff As Double)

        For Each theDamageItem As DamageItem In workingDamageItems

            If theDamageItem.PercentMultiplier.ToString.Length > 0 Then
                Dim temp1 As Double = 0
                Dim temp2 As Double = 0

                temp1 = theDiff * (theDamageItem.PercentMultiplier / 100)
                temp2 = theDamageItem.PercentMultiplier - temp1
                ' Format yields a string in the current culture's number format, and assigning it
                ' to the Double converts it back, so each item ends every pass rounded to 0.1.
                temp2 = Format(temp2, "0.0")
                theDamageItem.PercentMultiplier = temp2

            End If

        Next

    End Sub


    ''' <summary>
    ''' Reconciles the dollar labels with the total replacement cost. It finds lbItemCost1 to
    ''' lbItemCost12 anywhere among the form's nested controls, skips names that aren't found, and
    ''' sums their values. If that sum differs from the total, it changes one label by the rounded
    ''' difference and writes it back as currency. Any exception, including text that won't convert
    ''' to Double, is swallowed; since the single write is the last step, a failure leaves the
    ''' labels unchanged.
    ''' </summary>
    Private Sub checkRoundingDollars(ByVal TotalReplacementCost As String)

        Try

            Dim theTotalCost As Double = CType(TotalReplacementCost, Double)
            Dim sumTotal As Double = 0
            For kColumnsToCheck As Integer = 1 To 12
                Dim preAdjustedName As String = "lbItemCost" & kColumnsToCheck
                Dim theLabels() As Control = Me.Controls.Find(preAdjustedName, True)


                If theLabels.Length > 0 Then
                    Dim preTotalCost As Label = CType(theLabels(0), Label)
                    sumTotal = sumTotal + CType(preTotalCost.Text, Double)
                End If
            Next
            Dim adjustmentToMake As Double
            ' A positive value means the labels add up to more than the total; for example, labels
            ' summing to 1000.01 against 1000.00 give 0.01 to take off one label.
            adjustmentToMake = Math.Round(sumTotal - theTotalCost, 2)

            Dim changeColumn As Integer = 0

            If adjustmentToMake <> 0 Then

                If adjustmentToMake > 0 Then
                    For kColumnsToCheck As Integer = 1 To 12
                        Dim preTotalCost As Label
                        Dim iterName As String = "lbItemCost" & kColumnsToCheck
                        Dim theIteration() As Control = Me.Controls.Find(iterName, True)
                        If theIteration.Length > 0 Then
                            ' Column 1 seeds the search: sumTotal is reused as the running
                            ' maximum, starting from lbItemCost1's value. A later label replaces
                            ' it only if strictly larger, so ties keep the lower column. If
                            ' lbItemCost1 isn't found, sumTotal still holds the whole sum,
                            ' changeColumn normally stays 0, and the lookup of lbItemCost0 decides
                            ' whether anything changes.
                            If kColumnsToCheck = 1 Then
                                preTotalCost = CType(theIteration(0), Label)
                                changeColumn = kColumnsToCheck
                                sumTotal = CType(preTotalCost.Text, Double)
                            Else
                                preTotalCost = CType(theIteration(0), Label)
                                If sumTotal < CType(preTotalCost.Text, Double) Then
                                    changeColumn = kColumnsToCheck
                                    sumTotal = CType(preTotalCost.Text, Double)
                                End If

                            End If
                        End If

                    Next

                    Dim biggestColumn As String = "lbItemCost" & changeColumn
                    Dim theLabel() As Control = Me.Controls.Find(biggestColumn, True)
                    If (theLabel.Length > 0) Then
                        Dim thisOne As Label = CType(theLabel(0), Label)

                        ' Subtracting the positive adjustment lowers the largest cost, for example
                        ' from 400.00 to 399.99, written in the current culture's currency format.
                        thisOne.Text = String.Format("{0:C}", CType(thisOne.Text, Double) - adjustmentToMake)

                    End If
                Else
                    For kColumnsToCheck As Integer = 1 To 12
                        Dim preTotalCost As Label
                        Dim iterName As String = "lbItemCost" & kColumnsToCheck
                        Dim theIteration() As Control = Me.Controls.Find(iterName, True)
                        If theIteration.Length > 0 Then
                            ' In this branch, column 1 only sets the default column and does not
                            ' reset sumTotal, so the running value starts from the full sum. Each
                            ' later label that is positive and below the running value takes its
                            ' place. The search ends at the smallest positive cost among columns 2
                            ' to 12, or at column 1 if none is below the sum; column 1's own
                            ' amount is never compared.
                            If kColumnsToCheck = 1 Then
                                preTotalCost = CType(theIteration(0), Label)
                                changeColumn = kColumnsToCheck
                            Else
                                preTotalCost = CType(theIteration(0), Label)
                                If sumTotal > CType(preTotalCost.Text, Double) And CType(preTotalCost.Text, Double) > 0 Then
                                    changeColumn = kColumnsToCheck
                                    sumTotal = CType(preTotalCost.Text, Double)
                                End If

                            End If
                        End If

                    Next
                    Dim biggestColumn As String = "lbItemCost" & changeColumn
                    Dim theLabel() As Control = Me.Controls.Find(biggestColumn, True)
                    If (theLabel.Length > 0) Then
                        Dim thisOne As Label = CType(theLabel(0), Label)
                        ' adjustmentToMake is negative here, so the chosen label, despite the name
                        ' biggestColumn the smallest positive one, goes up. For example, labels
                        ' summing to 999.98 against 1000.00 give -0.02, and a 50.00 label becomes
                        ' 50.02.
                        thisOne.Text = String.Format("{0:C}", CType(thisOne.Text, Double) - adjustmentToMake)

                    End If
                End If

            End If

        Catch ex As Exception
        End Try

    End Sub


#End Region

End Class
