' Works out a damage loss amount by spreading a replacement cost across building damage components
' by percentage and weighting each component's share by a per-component factor.
' handleAdjustmentsNonRes starts from the percentages stored for a group. It adds sprinkler and
' conveyance factor percentages, rescales the set back to 100, and forces the rounded total to
' exactly 100 by adjusting one item, then passes the result to makeNewDamageItemsNonRes.
' makeNewDamageItems works on twelve components: it turns each percentage into a cost and pushes
' any rounding drift onto one component so the costs sum to the replacement cost. It then adds up
' the factor-weighted costs. Both methods round percentages to one decimal through Format strings,
' which Option Strict Off converts back to Double implicitly.
#Region "Imports Statements"

Option Explicit On
Option Strict Off

Imports System.collections.specialized
Imports System.io
Imports System.text
Imports System.Data.OleDb
Imports ZenveNor.clsUtility


#End Region

Partial Public Class frmNewBulkEditor
    Inherits System.Windows.Forms.Form

#Region "Damage Section"

#Region "Functions"

    ''' <summary>
    ''' Returns the summed factor-weighted component costs. Each numeric parameter after
    ''' replacementCost is a percentage applied to the component whose Damage name matches it. The
    ''' items list is read by index 0 to 11, so it needs at least twelve entries. When
    ''' FromHandleAdjustments is False nothing is computed and 0 is returned.
    ''' </summary>
    Private Function makeNewDamageItems(ByVal FromHandleAdjustments As Boolean, _
                                      ByVal theDamageItems As ArrayList, _
                                      ByVal workingDamages As ArrayList, _
                                      ByVal replacementCost As Double, _
                                      ByVal foundation As Double, _
                                      ByVal superstructure As Double, _
                                      ByVal roofCovering As Double, _
                                      ByVal exteriorFinish As Double, _
                                      ByVal interiorFinish As Double, _
                                      ByVal doorWindows As Double, _
                                      ByVal cabCounters As Double, _
                                      ByVal floorFinish As Double, _
                                      ByVal plumbing As Double, _
                                      ByVal electrical As Double, _
                                      ByVal appliances As Double, _
                                      ByVal hvac As Double, _
                                      ByVal skirting As Double) As Double

        ' Never set to True in this method, so the correction below always subtracts
        ' CostDifference from the chosen component.
        Dim newFactorValues As Boolean
        Dim CostDifference As Double
        Dim DamageComponent As String
        ' The names are the reverse of their use: LargestDamageCostIndex holds the lowest non-zero
        ' cost item (negative branch) and SmallestDamageCostIndex holds the highest cost item
        ' (positive branch).
        Dim LargestDamageCostIndex As Integer
        Dim SmallestDamageCostIndex As Integer
        Dim tempWorkingDamages As New ArrayList
        Dim theResult As Double
        DamageComponent = String.Empty
        newFactorValues = False


        ' Stays 0.0 unless the FromHandleAdjustments branch runs.
        Dim DamageLoss As Double = 0.0
        If FromHandleAdjustments = True Then
            Dim tempSetting As Double

            ' Copies percentDamaged by matching Damage names. If several working items share a
            ' name, the last one wins. Items with no match keep their own value.
            For Each d As BELMETEC.CALMEVIO.BELMETEC.DamageItem In theDamageItems
                For Each w As BELMETEC.CALMEVIO.BELMETEC.DamageItem In workingDamages
                    If d.Damage = w.Damage Then
                        d.percentDamaged = w.percentDamaged
                    End If
                Next
            Next
            'code changed to totally work from the replacement cost of the item
            'everything else is secondary.
            Try
                tempSetting = replacementCost
                ' Sums each component's rounded cost so the total can be compared with
                ' replacementCost. An exception in this block goes to the empty Catch, leaving
                ' whatever DamageComponent and CostDifference held at that moment.
                For x As Integer = 0 To 11
                    Dim tempResult As Double

                    ' Rounds the percentage to one decimal and converts the Format string back to
                    ' Double, e.g. 12.36 becomes 12.4.
                    Dim temp As Double = Format(Math.Round(theDamageItems(x).PercentMultiplier, 1), "0.0")


                    ' Cost of one component, e.g. 12.4% of 85,000 gives 10,540.00.
                    tempResult = Math.Round(temp / 100 * replacementCost, 2)

                    If tempResult.ToString.Length > 0 Then
                        theResult = theResult + tempResult
                    End If
                Next
                ' A positive value means the rounded costs overshoot the replacement cost. A
                ' negative value means they fall short. Example: replacementCost 100.05 with three
                ' items at 33.3, 33.3 and 33.4 gives costs 33.32, 33.32 and 33.42, which sum to
                ' 100.06, so CostDifference is 0.01.
                CostDifference = Math.Round((theResult - tempSetting), 2)

                If CostDifference <> 0 Then
                    If CostDifference > 0 Then
                        'iterate through the Items to find the one with the Highest value
                        For x As Integer = 0 To 11
                            Dim tempResult As Double
                            Dim temp As Double = Format(Math.Round(theDamageItems(x).PercentMultiplier, 1), "0.0")
                            tempResult = Math.Round(temp / 100 * replacementCost, 2)
                            If tempResult.ToString.Length > 0 Then
                                If (x = 0) Then
                                    SmallestDamageCostIndex = x
                                    theResult = tempResult
                                Else
                                    If theResult < tempResult Then
                                        SmallestDamageCostIndex = x
                                        theResult = tempResult
                                    End If
                                End If
                            End If
                        Next
                        DamageComponent = theDamageItems(SmallestDamageCostIndex).Damage
                        newFactorValues = False
                    Else

                        ' Finds the lowest cost above zero to receive the shortfall. Item 0 seeds
                        ' the search even when its cost is 0, and in that case no later item can
                        ' replace it, so index 0 is chosen.
                        For x As Integer = 0 To 11
                            Dim tempResult As Double

                            Dim temp As Double = Format(Math.Round(theDamageItems(x).PercentMultiplier, 1), "0.0")

                            tempResult = Math.Round(temp / 100 * replacementCost, 2)

                            If tempResult.ToString.Length > 0 Then
                                If (x = 0) Then
                                    LargestDamageCostIndex = x
                                    theResult = tempResult
                                Else
                                    If theResult > tempResult And tempResult > 0 Then
                                        LargestDamageCostIndex = x
                                        theResult = tempResult
                                    End If
                                End If
                            End If
                        Next

                        ' Only the Damage name is kept; the correction is applied by name in the
                        ' loop below.
                        DamageComponent = theDamageItems(LargestDamageCostIndex).Damage
                        ' CostDifference is negative here, so subtracting it adds the shortfall.
                        newFactorValues = False
                    End If

                End If

            Catch ex As Exception
            End Try


            ' Recomputes every cost exactly as in the Try block, so the corrected component is
            ' adjusted from the same rounded figure that was compared.
            For y As Integer = 0 To 11

                Dim damagecostthing As Double
                Dim damagePercent As Double = Format(Math.Round(theDamageItems(y).PercentMultiplier, 1), "0.0")

                damagecostthing = Math.Round(damagePercent / 100 * replacementCost, 2)

                ' Components are matched by exact Damage text. An item whose name is not listed
                ' here adds nothing to DamageLoss. In every case only the component named in
                ' DamageComponent gets the CostDifference correction.
                Select Case theDamageItems(y).Damage
                    Case "Foundation"
                        If DamageComponent = "Foundation" Then
                            If newFactorValues = True Then
                                damagecostthing += CostDifference
                            Else
                                damagecostthing -= CostDifference
                            End If
                        End If
                        ' The factor is a percentage of the component cost, e.g. a 10,540.00 cost
                        ' with foundation 50 adds 5,270.00.
                        DamageLoss += (damagecostthing * (foundation / 100))
                    Case "Superstructure"
                        If DamageComponent = "Superstructure" Then
                            If newFactorValues = True Then
                                damagecostthing += CostDifference
                            Else
                                damagecostthing -= CostDifference
                            End If
                        End If
                        ' Same correction and weighting as Foundation, using the superstructure
                        ' percentage.
                        DamageLoss += (damagecostthing * (superstructure / 100))
                    Case "Roof Covering"
                        If DamageComponent = "Roof Covering" Then
                            If newFactorValues = True Then
                                damagecostthing += CostDifference
                            Else
                                damagecostthing -= CostDifference
                            End If
                        End If
                        ' Same pattern, weighted by roofCovering.
                        DamageLoss += (damagecostthing * (roofCovering / 100))
                    Case "Exterior Finish"
                        If DamageComponent = "Exterior Finish" Then
                            If newFactorValues = True Then
                                damagecostthing += CostDifference
                            Else
                                damagecostthing -= CostDifference
                            End If
                        End If
                        ' Same pattern, weighted by exteriorFinish.
                        DamageLoss += (damagecostthing * (exteriorFinish / 100))
                    Case "Interior Finish"
                        If DamageComponent = "Interior Finish" Then
                            If newFactorValues = True Then
                                damagecostthing += CostDifference
                            Else
                                damagecostthing -= CostDifference
                            End If
                        End If
                        ' Same pattern, weighted by interiorFinish.
                        DamageLoss += (damagecostthing * (interiorFinish / 100))
                    Case "Doors and Windows"
                        If DamageComponent = "Doors and Windows" Then
                            If newFactorValues = True Then
                                damagecostthing += CostDifference
                            Else
                                damagecostthing -= CostDifference
                            End If
                        End If
                        ' Same pattern, weighted by doorWindows.
                        DamageLoss += (damagecostthing * (doorWindows / 100))
                    Case "Cabinets and Countertops"
                        If DamageComponent = "Cabinets and Countertops" Then
                            If newFactorValues = True Then
                                damagecostthing += CostDifference
                            Else
                                damagecostthing -= CostDifference
                            End If
                        End If
                        ' Same pattern, weighted by cabCounters.
                        DamageLoss += (damagecostthing * (cabCounters / 100))
                    Case "Floor Finish"
                        If DamageComponent = "Floor Finish" Then
                            If newFactorValues = True Then
                                damagecostthing += CostDifference
                            Else
                                damagecostthing -= CostDifference
                            End If
                        End If
                        ' Same pattern, weighted by floorFinish.
                        DamageLoss += (damagecostthing * (floorFinish / 100))
                    Case "Plumbing"
                        If DamageComponent = "Plumbing" Then
                            If newFactorValues = True Then
                                damagecostthing += CostDifference
                            Else
                                damagecostthing -= CostDifference
                            End If
                        End If
                        ' Same pattern, weighted by plumbing.
                        DamageLoss += (damagecostthing * (plumbing / 100))
                    Case "Electrical"
                        If DamageComponent = "Electrical" Then
                            If newFactorValues = True Then
                                damagecostthing += CostDifference
                            Else
                                damagecostthing -= CostDifference
                            End If
                        End If
                        ' Same pattern, weighted by electrical.
                        DamageLoss += (damagecostthing * (electrical / 100))
                    Case "Appliances"
                        If DamageComponent = "Appliances" Then
                            If newFactorValues = True Then
                                damagecostthing += CostDifference
                            Else
                                damagecostthing -= CostDifference
                            End If
                        End If
                        ' Same pattern, weighted by appliances.
                        DamageLoss += (damagecostthing * (appliances / 100))
                    Case "HVAC"
                        If DamageComponent = "HVAC" Then
                            If newFactorValues = True Then
                                damagecostthing += CostDifference
                            Else
                                damagecostthing -= CostDifference
                            End If
                        End If
                        ' Same pattern, weighted by hvac.
                        DamageLoss += (damagecostthing * (hvac / 100))
                    Case "Skirting / Forms Piers"
                        If DamageComponent = "Skirting / Forms Piers" Then
                            If newFactorValues = True Then
                                damagecostthing += CostDifference
                            Else
                                damagecostthing -= CostDifference
                            End If
                        End If
                        ' Same pattern, weighted by skirting. The Damage text must include the
                        ' spaces around the slash to match.
                        DamageLoss += (damagecostthing * (skirting / 100))
                End Select
            Next
        End If

        ' The sum of all weighted costs, not the corrected costs themselves.
        Return DamageLoss

    End Function

    ''' <summary>
    ''' Builds the adjusted percentage list for a group and returns whatever
    ''' makeNewDamageItemsNonRes computes from it. The percentage checks and corrections cover items
    ''' 0 to 6 only, so the group needs at least seven damage items.
    ''' </summary>
    Private Function handleAdjustmentsNonRes(ByVal replacementCost As Double, _
                                       ByVal TheDamagedItems As ArrayList, _
                                       ByVal theSprinklerID As Integer, _
                                       ByVal theConveyanceID As Integer, _
                                       ByVal theStoriesID As Integer, _
                                       ByVal GroupID As Integer, _
                                       ByVal foundation As Double, _
                                       ByVal superstructure As Double, _
                                       ByVal roofCovering As Double, _
                                       ByVal plumbing As Double, _
                                       ByVal electrical As Double, _
                                       ByVal interiors As Double, _
                                       ByVal hvac As Double) As Double


        'This function is called to adjust the damaage loss when a Sprinkler, Conveyance, or a Story value was selected 
        'when the page opened.  It will get the damage percentage for each damage item and then use those percentages 
        'to calculate the Cost of each damage item for each part of the estimation.

        Dim theResult As Double
        ' Despite its name, this total also accumulates the conveyance percentages, and both kinds
        ' feed the rescaling ratio.
        Dim SprinklerFactorTotalPercentages As Double = 0.0
        Dim CostDifference As Double
        Dim AdjustmentPercent As Double
        Dim theDamageItems As New BELMETEC.CALMEVIO.BELMETEC.DamageItemCollection
        Dim futureItems As New ArrayList
        ' Replaces the empty collection created above with the items stored for GroupID.
        theDamageItems = BELMETEC.CALMEVIO.BELMETEC.DamageItem.getDamageItemByGroupID(GroupID)

        'This loop adds the Damage Items to an ArrayList that is used 
        'to keep track of the percentage multiplier.
        For Each dmg As BELMETEC.CALMEVIO.BELMETEC.DamageItem In theDamageItems
            futureItems.Add(dmg)
        Next

        Dim sprinklerFactors As BELMETEC.CALMEVIO.BELMETEC.SprinklerFactorCollection
        ' The lookup is made with the sprinkler ID minus one together with the group.
        sprinklerFactors = BELMETEC.CALMEVIO.BELMETEC.SprinklerFactor.getSprinklerFactors(theSprinklerID - 1, GroupID)

        'This loops adds the Sprinklers percentages to the PercentMultiplier of the appropriate 
        'Damage Item
        If sprinklerFactors.Count > 0 Then
            For Each s As BELMETEC.CALMEVIO.BELMETEC.SprinklerFactor In sprinklerFactors
                Dim tempIndex As Integer
                Dim storedPercentage As Double

                Dim tempDamageItem As New BELMETEC.CALMEVIO.BELMETEC.DamageItem
                Dim tempSprinklerAdjust As Double = Nothing

                Dim tempDmgItem As New BELMETEC.CALMEVIO.BELMETEC.DamageItem
                ' Resolves the factor's damage item and then locates it in futureItems by Damage
                ' name, taking the last matching index. A Dim without an initializer inside a VB
                ' loop keeps its value between passes, so if nothing matches, tempIndex still
                ' holds the previous factor's index (0 on the first pass).
                tempDmgItem = BELMETEC.CALMEVIO.BELMETEC.DamageItem.getDamageID(s.Damage)
                For Each t As BELMETEC.CALMEVIO.BELMETEC.DamageItem In futureItems
                    If t.Damage = tempDmgItem.Damage Then
                        tempIndex = futureItems.LastIndexOf(t)
                    End If
                Next
                tempDamageItem = futureItems(tempIndex)
                storedPercentage = tempDamageItem.PercentMultiplier
                ' Adds the factor's percentage on top of the item's current multiplier, e.g. 20
                ' plus 5 gives 25.
                tempSprinklerAdjust = storedPercentage + s.Percentage
                tempDamageItem.PercentMultiplier = tempSprinklerAdjust
                ' Writes the changed item back into the same slot, so later factors for the same
                ' component stack on the updated value.
                futureItems.Item(tempIndex) = tempDamageItem
                SprinklerFactorTotalPercentages += s.Percentage
            Next
        End If

        Dim conveyanceFactors As BELMETEC.CALMEVIO.BELMETEC.ConveyanceFactorCollection
        conveyanceFactors = BELMETEC.CALMEVIO.BELMETEC.ConveyanceFactor.getConveyanceFactors(theConveyanceID - 1, GroupID)
        'This loops adds the Conveyance percentages to the PercentMultiplier of the appropriate 
        'Damage Item
        If conveyanceFactors.Count > 0 Then
            For Each c As BELMETEC.CALMEVIO.BELMETEC.ConveyanceFactor In conveyanceFactors
                Dim tempIndex As Integer
                Dim storedPercentage As Double

                Dim tempDamageItem As New BELMETEC.CALMEVIO.BELMETEC.DamageItem
                Dim tempConvPercentage As Double = Nothing

                Dim tempDmgItem As New BELMETEC.CALMEVIO.BELMETEC.DamageItem
                ' Matched the same way as sprinkler factors, so conveyance percentages stack on
                ' top of any sprinkler additions for the same item.
                tempDmgItem = BELMETEC.CALMEVIO.BELMETEC.DamageItem.getDamageID(c.Damage)
                For Each t As BELMETEC.CALMEVIO.BELMETEC.DamageItem In futureItems
                    If t.Damage = tempDmgItem.Damage Then
                        tempIndex = futureItems.LastIndexOf(t)
                    End If
                Next
                tempDamageItem = futureItems(tempIndex)
                storedPercentage = tempDamageItem.PercentMultiplier
                tempConvPercentage = storedPercentage + c.Percentage
                tempDamageItem.PercentMultiplier = tempConvPercentage
                futureItems.Item(tempIndex) = tempDamageItem
                ' Added to the same running total, so one ratio rescales both kinds of additions
                ' together.
                SprinklerFactorTotalPercentages += c.Percentage
            Next
        End If

        'This created a ratio to multiply each PercentMultiplier by to make sure 
        'that all of the Percentages add up to 100%
        Dim ratio As Double = 100 / (100 + SprinklerFactorTotalPercentages)

        'This loops multiplies each PercentMultiplier by the ratio
        For Each i As BELMETEC.CALMEVIO.BELMETEC.DamageItem In futureItems
            ' Rounding to two decimals here, and to one decimal in the checks below, can leave the
            ' total slightly off 100.
            i.PercentMultiplier = Math.Round(i.PercentMultiplier * ratio, 2)
        Next

        CostDifference = 0
        'This loops makes sure that all of the PercentMultipliers add
        'up to 100%.  If they are not equal to 100%, the difference will
        'be stored in the variable CostDifference. 
        For x As Integer = 0 To 6
            Dim tempResult As Double = Format(Math.Round(futureItems(x).PercentMultiplier, 1), "0.0")
            If tempResult.ToString.Length > 0 Then
                theResult += tempResult
            End If
        Next
        ' Example: if the rounded values total 100.1, CostDifference is 0.1. If they total 99.9,
        ' it is -0.1.
        CostDifference = Math.Round((theResult - 100), 2)
        theResult = 0.0
        AdjustmentPercent = 0.0
        'If CostDifference is not 0, the difference will need to be adjusted to 
        'one of the PercentMultipliers
        If CostDifference <> 0 Then
            'If CostDifference is positive, the difference will need to be removed 
            'from the Percent Multiplier with the largest value to make sure that 
            'no values become negative.
            If CostDifference > 0 Then
                Dim LargestDamageCostIndex As Integer
                ' AdjustmentPercent starts at 0, so the first strictly larger value wins and ties
                ' keep the earlier index. If every value is 0, index 0 is used.
                For x As Integer = 0 To 6
                    Dim tempResult As Double = Format(Math.Round(futureItems(x).PercentMultiplier, 1), "0.0")
                    If tempResult.ToString.Length > 0 Then
                        If AdjustmentPercent < tempResult Then
                            LargestDamageCostIndex = x
                            AdjustmentPercent = tempResult
                        End If
                    End If
                Next
                'This subtracts the CostDifference from the highest percentage
                Dim adjustedPercent As Double = Format(Math.Round(futureItems(LargestDamageCostIndex).PercentMultiplier, 1), "0.0")
                If adjustedPercent.ToString.Length > 0 Then
                    ' Subtracts the overshoot and stores a one-decimal string that is converted
                    ' implicitly, e.g. 40.0 minus 0.1 gives 39.9.
                    futureItems(LargestDamageCostIndex).PercentMultiplier = Format(adjustedPercent - CostDifference, "0.0")
                End If

                'If CostDifference is negative, the difference will need to be added 
                'to the smallest Percent Multiplier that is above zero
            Else
                ' Seeding with 100 lets any value between 0 and 100 win the search for the
                ' smallest positive multiplier. If none qualifies, the index stays 0.
                theResult = 100.0
                Dim LargestDamageCostIndex As Integer

                For x As Integer = 0 To 6
                    Dim tempResult As Double = Format(Math.Round(futureItems(x).PercentMultiplier, 1), "0.0")
                    If tempResult.ToString.Length > 0 Then
                        If theResult > tempResult And tempResult > 0 Then
                            LargestDamageCostIndex = x
                            theResult = tempResult
                        End If
                    End If
                Next
                'This adds the CostDifference to the smallest percentage
                Dim adjustedPercent As Double = Format(Math.Round(futureItems(LargestDamageCostIndex).PercentMultiplier, 1), "0.0")
                If adjustedPercent.ToString.Length > 0 Then
                    ' CostDifference is negative here, so subtracting it raises the smallest
                    ' positive item, e.g. 5.0 minus -0.1 gives 5.1.
                    futureItems(LargestDamageCostIndex).PercentMultiplier = Format(adjustedPercent - CostDifference, "0.0")
                End If
            End If

        End If
        ' Passes True together with the adjusted list, the caller's damaged items, the replacement
        ' cost and the seven component factors, and returns its result unchanged.
        Return makeNewDamageItemsNonRes(True, futureItems, TheDamagedItems, replacementCost, foundation, superstructure, roofCovering, plumbing, electrical, interiors, hvac)
    End Function


#End Region

#End Region

End Class
