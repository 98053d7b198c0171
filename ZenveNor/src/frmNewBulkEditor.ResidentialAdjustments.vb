' Adjusts the per-category damage percentages for one residence type and passes them on to build
' the damage items. The single function loads the category items for the type and adds percentage
' factors looked up from the chosen foundation, superstructure, roofing, exterior finish and HVAC
' IDs. It then applies fixed special cases keyed on particular IDs and rescales each category when
' the story ID is 3. Next it divides every share by 100 plus the summed factors, and repeatedly
' trims or grows the first twelve shares, rounded to one decimal, until their total sits near 100.
' The adjusted list goes to makeNewDamageItems, whose result is returned.
Imports BELMETEC.CALMEVIO.BELMETEC

Partial Public Class frmNewBulkEditor
    Inherits Form

    ''' <summary>
    ''' Returns whatever makeNewDamageItems computes from the adjusted list. The ID parameters
    ''' select the factor rows and special cases. The Double parameters, replacementCost and
    ''' TheDamagedItems are not read here and only pass through to makeNewDamageItems.
    ''' </summary>
    Private Function handleAdjustmentsRes(ByVal replacementCost As Double, ByVal TheDamagedItems As ArrayList, ByVal theFoundationID As Integer, ByVal theRoofingID As Integer, ByVal theSuperStructureID As Integer, _
                                    ByVal theHVACID As Integer, ByVal theExteriorFinishID As Integer, ByVal theStoryID As Integer, _
                                    ByVal resTypeId As Integer, _
                                    ByVal foundation As Double, ByVal superstructure As Double, ByVal roofCovering As Double, _
                           ByVal exteriorFinish As Double, ByVal interiorFinish As Double, ByVal doorWindows As Double, ByVal cabCounters As Double, _
                           ByVal floorFinish As Double, ByVal plumbing As Double, ByVal electrical As Double, _
                           ByVal appliances As Double, ByVal hvac As Double, ByVal skirting As Double) As Double
        Dim foundationFactors As FoundationFactorCollection
        ' Denominator for step 1 below: 100 plus onePercent.
        Dim foundationPercentCheck As Double
        ' Running sum of every factor percentage added to a category, plus the special-case
        ' constants. Step 1 divides by 100 plus this sum so the added points are spread back out
        ' of the total.
        Dim onePercent As Double = 0
        Dim theDamageItems As DamageItemCollection
        ' Working list that every later step indexes by position. The normalization reads indices
        ' 0 to 11, so the type must supply at least twelve items, otherwise ArrayList.Item throws.
        Dim sortedDamageItems As New ArrayList
        theDamageItems = New DamageItemCollection
        ' Their PercentMultiplier values are the starting shares that every later step edits.
        theDamageItems = DamageItem.getDamageItemByTypeID(resTypeId) 'Load All the items by Occupancy ID
        For Each theDamageItem As DamageItem In theDamageItems
            sortedDamageItems.Add(theDamageItem) 'Add them to the ArrayList
        Next
        'Copy the Damage Items from the Data Base
        'Foundation Factors
        foundationFactors = FoundationFactor.getFoundationFactors(theFoundationID, resTypeId)
        ' Each factor names a category. Its Percentage is added to that category's current share
        ' and to onePercent. An empty collection leaves both unchanged.
        If foundationFactors.Count > 0 Then
            For Each fF As FoundationFactor In foundationFactors
                Dim di As New DamageItem
                Dim onePercentFound As Double = 0
                Dim d As New DamageItem
                Dim rate As Double
                ' The factor's Damage is resolved through getDamageID, and items are then matched
                ' on the returned item's Damage text.
                d = DamageItem.getDamageID(fF.Damage)
                ' location has no initializer, so VB keeps its value from the previous factor in
                ' this loop, or 0 on the first pass. A factor with no matching item therefore
                ' adjusts that earlier position.
                Dim location As Integer
                For Each di In sortedDamageItems
                    If di.Damage = d.Damage Then
                        ' The scan does not stop at a match, so when several items share a Damage
                        ' name the last one is used.
                        location = sortedDamageItems.LastIndexOf(di)
                    End If
                Next
                ' Reads the item at the matched position rather than relying on di, which after
                ' the loop refers to the list's final item.
                di = CType(sortedDamageItems.Item(location), DamageItem)
                rate = di.PercentMultiplier
                ' Example: a category at 12.0 receiving a factor of 1.5 becomes 13.5, and
                ' onePercent grows by 1.5.
                onePercentFound = rate + fF.Percentage
                di.PercentMultiplier = onePercentFound
                sortedDamageItems.Item(location) = di
                onePercent = onePercent + fF.Percentage
            Next
        End If
        'SuperStructure Factors
        Dim superStructureFactors As SuperStructureFactorCollection
        superStructureFactors = SuperStructureFactor.getSuperStructureFactors(theSuperStructureID, resTypeId)
        ' Same add-and-accumulate pattern, using factors for the chosen superstructure and
        ' residence type.
        If superStructureFactors.Count > 0 Then
            For Each sF As SuperStructureFactor In superStructureFactors
                Dim di As New DamageItem
                Dim onePercentFound As Double = 0
                Dim d As New DamageItem
                Dim rate As Double
                d = DamageItem.getDamageID(sF.Damage)
                Dim location As Integer
                For Each di In sortedDamageItems
                    If di.Damage = d.Damage Then
                        location = sortedDamageItems.LastIndexOf(di)
                    End If
                Next
                di = CType(sortedDamageItems.Item(location), DamageItem)
                rate = di.PercentMultiplier
                onePercentFound = rate + sF.Percentage
                di.PercentMultiplier = onePercentFound
                sortedDamageItems.Item(location) = di
                onePercent = onePercent + sF.Percentage
            Next
        End If
        'Roofing Factors
        Dim roofingFactors As RoofingFactorCollection
        roofingFactors = RoofingFactor.getRoofingFactors(theRoofingID, resTypeId)
        ' Same pattern for the chosen roofing.
        If roofingFactors.Count > 0 Then
            For Each rF As RoofingFactor In roofingFactors
                Dim di As New DamageItem
                Dim onePercentFound As Double = 0
                Dim d As New DamageItem
                Dim rate As Double
                d = DamageItem.getDamageID(rF.Damage)
                Dim location As Integer
                For Each di In sortedDamageItems
                    If di.Damage = d.Damage Then
                        location = sortedDamageItems.LastIndexOf(di)
                    End If
                Next
                di = CType(sortedDamageItems.Item(location), DamageItem)
                rate = di.PercentMultiplier
                onePercentFound = rate + rF.Percentage
                di.PercentMultiplier = onePercentFound
                sortedDamageItems.Item(location) = di
                onePercent = onePercent + rF.Percentage
            Next
        End If
        'Exterior Finish
        Dim exteriorFinishFactors As ExteriorFinishFactorCollection
        exteriorFinishFactors = ExteriorFinishFactor.getExteriorFinishFactors(theExteriorFinishID, resTypeId)
        ' Same pattern for the chosen exterior finish.
        If exteriorFinishFactors.Count > 0 Then
            For Each eF As ExteriorFinishFactor In exteriorFinishFactors
                Dim di As New DamageItem
                Dim onePercentFound As Double = 0
                Dim d As New DamageItem
                Dim rate As Double
                d = DamageItem.getDamageID(eF.Damage)
                Dim location As Integer
                For Each di In sortedDamageItems
                    If di.Damage = d.Damage Then
                        location = sortedDamageItems.LastIndexOf(di)
                    End If
                Next
                di = CType(sortedDamageItems.Item(location), DamageItem)
                rate = di.PercentMultiplier
                onePercentFound = rate + eF.Percentage
                di.PercentMultiplier = onePercentFound
                sortedDamageItems.Item(location) = di
                onePercent = onePercent + eF.Percentage
            Next
        End If
        'HVAC Factors
        Dim HVACFactors As HVACFactorCollection
        HVACFactors = HVACFactor.getHVACFactors(theHVACID, resTypeId)
        ' Same pattern for the chosen HVAC. This is the last factor source, so onePercent now
        ' holds every factor percentage.
        If HVACFactors.Count > 0 Then
            For Each hVACF As HVACFactor In HVACFactors
                Dim di As New DamageItem
                Dim onePercentFound As Double = 0
                Dim d As New DamageItem
                Dim rate As Double
                d = DamageItem.getDamageID(hVACF.Damage)
                Dim location As Integer
                For Each di In sortedDamageItems
                    If di.Damage = d.Damage Then
                        location = sortedDamageItems.LastIndexOf(di)
                    End If
                Next
                di = CType(sortedDamageItems.Item(location), DamageItem)
                rate = di.PercentMultiplier
                onePercentFound = rate + hVACF.Percentage
                di.PercentMultiplier = onePercentFound
                sortedDamageItems.Item(location) = di
                onePercent = onePercent + hVACF.Percentage
            Next
        End If
        'Special Case Split Level
        If theHVACID = 3 And theStoryID = 3 And theExteriorFinishID = 5 Then
            ' Only the first matching branch of this If chain runs. HVAC 3 with story 3 and
            ' exterior finish 5 lands here and skips the later rules. The constant goes into
            ' onePercent, and the HVAC and Exterior Finish shares are zeroed.
            onePercent = onePercent + 1.63291673

            For Each di As DamageItem In sortedDamageItems

                If di.Damage = "HVAC" Then
                    di.PercentMultiplier = 0
                End If
                If di.Damage = "Exterior Finish" Then
                    di.PercentMultiplier = 0
                End If
                If di.Damage = "Superstructure" Then
                End If

            Next

        ElseIf theExteriorFinishID = 5 And theStoryID = 3 Then  'Special Case for Other Brick & Split Level


            ' Exterior finish 5 on story 3 without HVAC 3 zeroes only the Exterior Finish share
            ' and adds nothing to onePercent.
            For Each di As DamageItem In sortedDamageItems
                If di.Damage = "Superstructure" Then
                End If
                If di.Damage = "Exterior Finish" Then
                    di.PercentMultiplier = 0
                End If

            Next
        ElseIf theHVACID = 3 And theStoryID = 3 Then
            ' HVAC 3 on story 3 with any other exterior finish zeroes the HVAC share and adds the
            ' same constant as above to onePercent.
            onePercent = onePercent + 1.63291673
            For Each di As DamageItem In sortedDamageItems
                If di.Damage = "HVAC" Then
                    di.PercentMultiplier = 0
                End If
            Next
        ElseIf (resTypeId = 3 Or resTypeId = 2) And (theHVACID = 3 Or theExteriorFinishID = 5) Then  'Special Case for Split_Level & Duplex

            ' This branch is reached only when the story ID is not 3, because every story-3 case
            ' with HVAC 3 or exterior finish 5 was taken above. The HVAC and exterior finish parts
            ' are tested separately, so both can apply together.
            If theHVACID = 3 Then

                onePercent = onePercent + 1.63291673

                For Each di As DamageItem In sortedDamageItems
                    If di.Damage = "HVAC" Then
                        di.PercentMultiplier = 0
                    End If

                Next


            End If
            If theExteriorFinishID = 5 Then
                For Each di As DamageItem In sortedDamageItems
                    If di.Damage = "Exterior Finish" Then
                        di.PercentMultiplier = 0
                    End If
                    If di.Damage = "Superstructure" Then
                        ' Unlike the other special cases, the Superstructure share is raised here
                        ' by a constant directly, not through onePercent.
                        di.PercentMultiplier = di.PercentMultiplier + 1.377018567
                    End If

                Next
            End If
        End If


        ' For story ID 3, each listed category is rounded to one decimal and then scaled. Names
        ' not listed keep their value, and shares zeroed above stay zero. Example: a Foundation
        ' share of 10.04 rounds to 10.0 and becomes 3.78929676. Math.Round uses round-half-to-even
        ' by default.
        If theStoryID = 3 Then
            For Each di As DamageItem In sortedDamageItems

                Select Case di.Damage
                    Case "Foundation"
                        di.PercentMultiplier = Math.Round(di.PercentMultiplier, 1) * 0.378929676
                    Case "Superstructure"
                        di.PercentMultiplier = Math.Round(di.PercentMultiplier, 1) * 1.135061554
                    Case "Roof Covering"
                        di.PercentMultiplier = Math.Round(di.PercentMultiplier, 1) * 0.535172705
                    Case "Exterior Finish"
                        di.PercentMultiplier = Math.Round(di.PercentMultiplier, 1) * 1.219769811
                    Case "Interior Finish"
                        di.PercentMultiplier = Math.Round(di.PercentMultiplier, 1) * 1
                    Case "Doors and Windows"
                        di.PercentMultiplier = Math.Round(di.PercentMultiplier, 1) * 0.937007192
                    Case "Cabinets and Countertops"
                        di.PercentMultiplier = Math.Round(di.PercentMultiplier, 1) * 1
                    Case "Floor Finish"
                        di.PercentMultiplier = Math.Round(di.PercentMultiplier, 1) * 1.741860104
                    Case "Plumbing"
                        di.PercentMultiplier = Math.Round(di.PercentMultiplier, 1) * 1.3147098
                    Case "Electrical"
                        di.PercentMultiplier = Math.Round(di.PercentMultiplier, 1) * 1.19677798
                    Case "Appliances"
                        di.PercentMultiplier = Math.Round(di.PercentMultiplier, 1) * 0.860471512
                    Case "HVAC"
                        di.PercentMultiplier = Math.Round(di.PercentMultiplier, 1) * 0.717916701

                End Select


            Next

        End If

        'This is the optimisation section
        'Repeat untill the persentge modifiers ad up to 100+/- 0.3
        'Step 1:add all the justments up to One Percent
        foundationPercentCheck = 100 + onePercent
        ' Step 1 divides each share by 100 plus onePercent and scales it back to a percentage, so
        ' shares totalling 100 + onePercent come back to 100. Example: with onePercent 5, a share
        ' of 21 becomes 21 / 105 * 100 = 20. Negative results are clamped to 0.
        For Each di As DamageItem In sortedDamageItems
            Dim multiplier As Double
            Dim onePercentCalc As Double
            multiplier = di.PercentMultiplier
            onePercentCalc = multiplier / foundationPercentCheck
            onePercentCalc = onePercentCalc * 100
            di.PercentMultiplier = onePercentCalc
            If di.PercentMultiplier < 0 Then
                di.PercentMultiplier = 0
            End If
        Next
        'Step 2:
        Dim differenceFound As Double = 0
        Dim total As Double = 0
        ' Largest rounded share seen so far, used to pick where the final residual goes.
        Dim margin As Double = 0

        ' Position of that largest share among the first twelve.
        Dim largetstDamageItemLocation As Integer = 0


        ' The first twelve shares are rounded to one decimal and summed. differenceFound is how
        ' far that sum is from 100, rounded to two places. Items past index 11 are not counted.
        For x As Integer = 0 To 11
            Dim InitialCalc2 As Double = 0

            ' Format yields text such as "12.3", which is converted back to Double on assignment,
            ' so each value becomes its one-decimal rounding.
            InitialCalc2 = Format(Math.Round(sortedDamageItems.Item(x).PercentMultiplier, 1), "0.0")
            If InitialCalc2.ToString.Length > 0 Then

                total = total + InitialCalc2
            End If
        Next
        differenceFound = Math.Round(total - 100, 2)
        total = 0
        margin = 0
        ' A total of exactly 100 skips all adjustment, and the shares keep their unrounded values
        ' from step 1.
        If differenceFound <> 0 Then
            If differenceFound > 0 Then
                ' Over 100: each share loses differenceFound percent of itself. Example: with a
                ' total of 102.0, a share of 25.0 becomes 25.0 - 2 * 0.25 = 24.5. Results are
                ' rounded to one decimal again, which is why the total can still miss 100.
                For x As Integer = 0 To 11
                    Dim InitialCalc2 As Double = 0

                    InitialCalc2 = Format(Math.Round(sortedDamageItems.Item(x).PercentMultiplier, 1), "0.0")
                    If InitialCalc2.ToString.Length > 0 Then
                        Dim newMultiplierValue As Double = 0
                        Dim initalCalcEdit As Double = 0
                        newMultiplierValue = differenceFound * (InitialCalc2 / 100)
                        initalCalcEdit = InitialCalc2 - newMultiplierValue
                        initalCalcEdit = Format(initalCalcEdit, "0.0")
                        sortedDamageItems.Item(x).PercentMultiplier = initalCalcEdit
                    End If
                Next 'The PercentMultiplierS have been Adjusted to give a total of 100 + or - 3 decimal places
                '****Start the Loop**** Find the Highest Percent Multiplier
                margin = 0

                ' Re-sums the rounded shares and records where the largest one is. The strict
                ' comparison keeps the earliest position on ties.
                For x As Integer = 0 To 11
                    Dim InitialCalc2 As Double = 0

                    InitialCalc2 = Format(Math.Round(sortedDamageItems.Item(x).PercentMultiplier, 1), "0.0")
                    If InitialCalc2.ToString.Length > 0 Then

                        total = total + InitialCalc2
                        If margin < InitialCalc2 Then
                            largetstDamageItemLocation = x
                            margin = InitialCalc2
                        End If
                    End If
                Next
                differenceFound = Math.Round(total - 100, 2)
                ' Each pass reapplies the proportional cut to the newly rounded values. It stops
                ' once the total is strictly within 0.3 of 100, or when a pass changes nothing.
                Do Until differenceFound < 0.3 And differenceFound > -0.3
                    Dim previousDifference As Double = differenceFound

                    total = 0
                    For x As Integer = 0 To 11
                        Dim InitialCalc2 As Double = 0

                        InitialCalc2 = Format(Math.Round(sortedDamageItems.Item(x).PercentMultiplier, 1), "0.0")
                        If InitialCalc2.ToString.Length > 0 Then
                            Dim newMultiplierValue As Double = 0
                            Dim initalCalcEdit As Double = 0
                            newMultiplierValue = differenceFound * (InitialCalc2 / 100)
                            initalCalcEdit = InitialCalc2 - newMultiplierValue
                            initalCalcEdit = Format(initalCalcEdit, "0.0")
                            sortedDamageItems.Item(x).PercentMultiplier = initalCalcEdit

                        End If
                    Next
                    ' margin is not reset inside the loop, so the largest position only moves when
                    ' a share exceeds the largest value already seen in this branch.
                    For x As Integer = 0 To 11
                        Dim InitialCalc2 As Double = 0

                        InitialCalc2 = Format(Math.Round(sortedDamageItems.Item(x).PercentMultiplier, 1), "0.0")
                        If InitialCalc2.ToString.Length > 0 Then

                            total = total + InitialCalc2
                            If margin < InitialCalc2 Then
                                largetstDamageItemLocation = x
                                margin = InitialCalc2
                            End If
                        End If
                    Next
                    differenceFound = Math.Round(total - 100, 2)
                    If differenceFound = previousDifference Then Exit Do
                Loop
                ' The residual left after the loop is taken from the largest item
                ' so that the rounded total lands on 100. With a total of 100.2 and a largest item
                ' of 25.0, that item becomes 24.8.
                Dim lastAdustment As Double = 0
                lastAdustment = Format(Math.Round(sortedDamageItems.Item(largetstDamageItemLocation).PercentMultiplier, 1), "0.0")
                If lastAdustment.ToString.Length > 0 Then
                    ' If a pass pushed the total below 100, differenceFound is negative here and
                    ' the largest share grows instead of shrinking.
                    sortedDamageItems.Item(largetstDamageItemLocation).PercentMultiplier = Format(lastAdustment - differenceFound, "0.0")
                End If

            Else 'Need to add to the total
                total = 0

                ' Under 100: the same formula with a negative differenceFound adds to each share.
                ' Example: with a total of 98.0, a share of 20.0 becomes 20.0 - (-2 * 0.2) = 20.4.
                For x As Integer = 0 To 11
                    Dim InitialCalc2 As Double = 0

                    InitialCalc2 = Format(Math.Round(sortedDamageItems.Item(x).PercentMultiplier, 1), "0.0")
                    If InitialCalc2.ToString.Length > 0 Then
                        Dim newMultiplierValue As Double = 0
                        Dim initalCalcEdit As Double = 0
                        newMultiplierValue = differenceFound * (InitialCalc2 / 100)
                        initalCalcEdit = InitialCalc2 - newMultiplierValue
                        initalCalcEdit = Format(initalCalcEdit, "0.0")
                        sortedDamageItems.Item(x).PercentMultiplier = initalCalcEdit

                    End If
                Next 'The PercentMultiplierS have been Adjusted to give a total of 100 + or - 3 decimal places
                '****Start the Loop**** Find the Highest Percent Multiplier
                margin = 0

                ' Re-sums and finds the largest share exactly as in the over-100 branch, starting
                ' from margin 0.
                For x As Integer = 0 To 11
                    Dim InitialCalc2 As Double = 0

                    InitialCalc2 = Format(Math.Round(sortedDamageItems.Item(x).PercentMultiplier, 1), "0.0")
                    If InitialCalc2.ToString.Length > 0 Then

                        total = total + InitialCalc2
                        If margin < InitialCalc2 Then
                            largetstDamageItemLocation = x
                            margin = InitialCalc2
                        End If
                    End If
                Next
                differenceFound = Math.Round(total - 100, 2)
                ' Unlike the over-100 branch, this bound is inclusive, so a difference of exactly
                ' ±0.3 ends the loop. A pass that changes nothing also ends it.
                Do Until differenceFound <= 0.3 And differenceFound >= -0.3
                    Dim previousDifference As Double = differenceFound

                    total = 0
                    For x As Integer = 0 To 11
                        Dim InitialCalc2 As Double = 0

                        InitialCalc2 = Format(Math.Round(sortedDamageItems.Item(x).PercentMultiplier, 1), "0.0")
                        If InitialCalc2.ToString.Length > 0 Then
                            Dim newMultiplierValue As Double = 0
                            Dim initalCalcEdit As Double = 0
                            newMultiplierValue = differenceFound * (InitialCalc2 / 100)
                            initalCalcEdit = InitialCalc2 - newMultiplierValue
                            initalCalcEdit = Format(initalCalcEdit, "0.0")
                            sortedDamageItems.Item(x).PercentMultiplier = initalCalcEdit

                        End If
                    Next
                    ' As above, margin carries over between passes, so the recorded position
                    ' favours the largest value seen since the branch began.
                    For x As Integer = 0 To 11
                        Dim InitialCalc2 As Double = 0

                        InitialCalc2 = Format(Math.Round(sortedDamageItems.Item(x).PercentMultiplier, 1), "0.0")
                        If InitialCalc2.ToString.Length > 0 Then

                            total = total + InitialCalc2
                            If margin < InitialCalc2 Then
                                largetstDamageItemLocation = x
                                margin = InitialCalc2
                            End If
                        End If
                    Next
                    differenceFound = Math.Round(total - 100, 2)
                    If differenceFound = previousDifference Then Exit Do
                Loop
                Dim lastAdustment As Double = 0
                lastAdustment = Format(Math.Round(sortedDamageItems.Item(largetstDamageItemLocation).PercentMultiplier, 1), "0.0")
                If lastAdustment.ToString.Length > 0 Then
                    ' Subtracting a negative residual raises the largest share. Example: with a
                    ' total of 99.8 and a largest share of 25.0, that share becomes 25.2.
                    sortedDamageItems.Item(largetstDamageItemLocation).PercentMultiplier = Format(lastAdustment - differenceFound, "0.0")
                End If
            End If


        End If
        ' The normalized list goes to makeNewDamageItems with True as the first argument, along
        ' with the caller's damaged-item list, replacement cost and per-category values, and its
        ' result becomes this function's result.
        Return makeNewDamageItems(True, sortedDamageItems, TheDamagedItems, replacementCost, foundation, superstructure, roofCovering, exteriorFinish, interiorFinish, doorWindows, cabCounters, floorFinish, _
                                  plumbing, electrical, appliances, hvac, skirting)


    End Function

End Class
