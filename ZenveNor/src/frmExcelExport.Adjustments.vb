' Rebalances the per-item damage percentages held in the shared workingDamageItems collection that
' the export uses. handleAdjustments (residential) and handleAdjustmentsNon (grouped by storeys
' and use) append the base items, add the database factor percentages for each selected building
' feature, and record the total added in bucketOfChange. They then rescale the shares against 100
' plus that total. checkRoundingPercent can then pull a drifted total back to 100 by repeated
' proportional passes through percentAdjustment, followed by one final correction on the largest
' share. getGroupID must run before the group-based lookup, because it sets the shared GroupID
' that lookup reads.
Imports Infragistics.Win.UltraWinGrid
Imports System.Data.SqlClient
Imports System.Drawing.Imaging
Imports Microsoft.Reporting.WinForms
Imports BELMETEC.CALMEVIO.BELMETEC
Imports System.Drawing.Printing
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinToolbars
Imports Microsoft.ApplicationBlocks.ExceptionManagement

Partial Public Class frmExcelExport
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Nudges the item percentages so they total 100. It first shrinks or grows every share in
    ''' proportion to the surplus or shortfall, repeating while the gap stays large. It then hands
    ''' the small leftover gap to the single largest share.
    ''' </summary>
    Private Sub checkRoundingPercent()
        ' The sum adds onto whatever checkTotal already holds. The method sets it to zero only
        ' after the difference is taken, and it leaves it holding the last recounted sum on exit.
        For Each workDamageItem As DamageItem In workingDamageItems
            If workDamageItem.PercentMultiplier.ToString.Length > 0 Then
                checkTotal = checkTotal + workDamageItem.PercentMultiplier
            End If
        Next
        Dim theDiff As Double = 0.0
        theDiff = checkTotal - 100.0
        ' Rounding to two decimals keeps floating-point residue such as 1E-14 from counting as a
        ' difference. A total that is off only by such residue therefore leaves every item
        ' untouched.
        theDiff = Math.Round((theDiff), 2)
        checkTotal = 0.0
        Dim theLargestPercent As Double = 0.0
        ' Left unassigned, this is 0. If no share is positive, the final correction lands on the
        ' first item.
        Dim theLargestItemIndex As Integer
        Dim tempIndex As Integer = 0
        If theDiff <> 0.0 Then
            Dim nextItem As DamageItem
            Dim fooItemShort As DamageItem


            ' Surplus branch: the shares total more than 100, so each pass shrinks them.
            If theDiff > 0.0 Then

                ' One proportional pass, then a rescan that recounts the total and finds the
                ' largest share. Ties keep the earlier index because the comparison is strict.
                percentAdjustment(theDiff)

                theLargestPercent = 0.0
                For Each workDamageItem As DamageItem In workingDamageItems

                    If workDamageItem.PercentMultiplier.ToString.Length > 0 Then
                        checkTotal = checkTotal + workDamageItem.PercentMultiplier

                        If theLargestPercent < workDamageItem.PercentMultiplier Then
                            theLargestItemIndex = tempIndex
                            theLargestPercent = workDamageItem.PercentMultiplier
                        End If

                    End If
                    tempIndex += 1
                Next

                theDiff = Math.Round((checkTotal - 100.0), 2)
                ' Each pass rescales again until the remaining difference is under 0.3, or until a
                ' pass changes nothing because every share's change rounds away.
                ' One-decimal rounding on every item keeps one pass from landing exactly on 100.
                While theDiff >= 0.3 Or theDiff <= -0.3
                    ' A pass that leaves the rounded difference unchanged stops the loop. Without
                    ' this, one-decimal rounding that absorbs every change would make the loop
                    ' spin forever.
                    Dim previousDiff As Double = theDiff

                    checkTotal = 0.0
                    tempIndex = 0
                    percentAdjustment(theDiff)

                    For Each workDamageItem As DamageItem In workingDamageItems
                        If workDamageItem.PercentMultiplier.ToString.Length > 0 Then
                            checkTotal = checkTotal + workDamageItem.PercentMultiplier
                            ' theLargestPercent is not reset inside the loop. The index therefore
                            ' moves only to an item above the largest value seen in any earlier
                            ' pass.
                            If theLargestPercent < workDamageItem.PercentMultiplier Then
                                theLargestItemIndex = tempIndex
                                theLargestPercent = workDamageItem.PercentMultiplier
                            End If

                        End If
                        tempIndex += 1
                    Next
                    theDiff = Math.Round((checkTotal - 100.0), 2)
                    If theDiff = previousDiff Then Exit While

                End While

                ' The leftover difference is subtracted from the largest share and the result is
                ' rounded to one decimal. Example: a leftover of 0.2 turns a largest share of 39.8
                ' into 39.6. If the loop stopped on a stalled pass, the whole remaining
                ' difference, even 0.3 or more, lands on this one item.
                nextItem = workingDamageItems.Item(theLargestItemIndex)
                If nextItem.PercentMultiplier.ToString.Length > 0 Then
                    nextItem.PercentMultiplier = Format((nextItem.PercentMultiplier - theDiff), "0.0")
                    workingDamageItems.Item(theLargestItemIndex) = nextItem

                End If

            Else
                'less than 100
                checkTotal = 0.0
                ' Shortfall branch: theDiff is negative here. Each pass of percentAdjustment
                ' therefore adds to the shares, and the final correction adds the leftover to the
                ' largest share.
                tempIndex = 0
                percentAdjustment(theDiff)

                theLargestPercent = 0.0

                For Each workDamageItem As DamageItem In workingDamageItems
                    If workDamageItem.PercentMultiplier.ToString.Length > 0 Then
                        checkTotal = checkTotal + workDamageItem.PercentMultiplier

                        If theLargestPercent < workDamageItem.PercentMultiplier Then
                            theLargestItemIndex = tempIndex
                            theLargestPercent = workDamageItem.PercentMultiplier
                        End If

                    End If
                    tempIndex += 1
                Next

                ' Recounted after the first pass. This decides whether the loop below runs at all.
                theDiff = Math.Round((checkTotal - 100.0), 2)

                ' This branch repeats only while the difference is strictly beyond 0.3, while the
                ' branch above also repeats at exactly 0.3. Both stop when a pass changes nothing.
                While theDiff > 0.3 Or theDiff < -0.3
                    Dim previousDiff As Double = theDiff

                    checkTotal = 0.0
                    tempIndex = 0
                    percentAdjustment(theDiff)

                    For Each workDamageItem As DamageItem In workingDamageItems
                        If workDamageItem.PercentMultiplier.ToString.Length > 0 Then
                            checkTotal = checkTotal + workDamageItem.PercentMultiplier


                            If theLargestPercent < workDamageItem.PercentMultiplier Then
                                theLargestItemIndex = tempIndex
                                theLargestPercent = workDamageItem.PercentMultiplier
                            End If

                        End If
                        tempIndex += 1
                    Next

                    theDiff = Math.Round((checkTotal - 100.0), 2)
                    If theDiff = previousDiff Then Exit While

                End While

                ' Subtracting a negative theDiff raises the largest share. Example: a leftover of
                ' -0.2 turns 30.0 into 30.2.
                fooItemShort = workingDamageItems.Item(theLargestItemIndex)
                If fooItemShort.PercentMultiplier.ToString.Length > 0 Then
                    fooItemShort.PercentMultiplier = Format((fooItemShort.PercentMultiplier - theDiff), "0.0")
                    workingDamageItems.Item(theLargestItemIndex) = fooItemShort

                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves every share by its proportional part of theDiff, computed as share − theDiff × share /
    ''' 100, then rounds it to one decimal. Example: with a surplus of 0.5, 40 becomes 39.8 and 60.5
    ''' becomes 60.1975, which rounds to 60.2. The pair then totals 100.0.
    ''' </summary>
    Private Sub percentAdjustment(ByVal theDiff As Double)
        For Each adjustingDamageItem As DamageItem In workingDamageItems
            If adjustingDamageItem.PercentMultiplier.ToString.Length > 0 Then
                Dim thePercentAmount As Double = 0.0
                Dim theMathFix As Double = 0.0
                thePercentAmount = theDiff * (adjustingDamageItem.PercentMultiplier / 100)
                theMathFix = adjustingDamageItem.PercentMultiplier - thePercentAmount
                ' Format returns a string, so the assignment converts it back to a number. The net
                ' effect is rounding to one decimal.
                theMathFix = Format(theMathFix, "0.0")
                adjustingDamageItem.PercentMultiplier = theMathFix

            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds the residential share list. It loads the base items for the residence type, adds each
    ''' feature factor's percentage to its matching item, and applies fixed overrides for certain
    ''' feature combinations. It then applies per-item multipliers for storey 3 and finally
    ''' expresses every share as a percentage of 100 + bucketOfChange.
    ''' </summary>
    Public Shared Sub handleAdjustments(ByVal theRow As System.Data.DataRow, ByVal wProperty As TheProperty)
        Dim foundationID As Integer = wProperty.TheAdjustments.FoundationID
        Dim roofingID As Integer = wProperty.TheAdjustments.RoofingID
        Dim superstructureID As Integer = wProperty.TheAdjustments.SuperstructureID
        Dim hvacID As Integer = wProperty.TheAdjustments.HVACID
        Dim exteriorFinishID As Integer = wProperty.TheAdjustments.ExteriorFinishID
        Dim storyID As Integer = wProperty.TheAdjustments.StoryID

        Dim bucketOfChange As Double = 0.0

        'get the damage items

        Dim wDamageItemsByResidence As New DamageItemCollection
        ' Items are appended to the shared collection. Nothing here empties it first, so any items
        ' already present are also adjusted and rescaled below.
        wDamageItemsByResidence = DamageItem.getDamageItemByTypeID(wProperty.ResidenceTypeID)

        For Each wDamageItem As DamageItem In wDamageItemsByResidence
            workingDamageItems.Add(wDamageItem)
        Next

        Dim foundationFactors As FoundationFactorCollection
        ' Each factor collection below follows the same steps. Find the item whose Damage matches
        ' the factor, add the factor's Percentage to that item, and add the same Percentage to
        ' bucketOfChange. The final rescale then divides by the enlarged total.
        foundationFactors = FoundationFactor.getFoundationFactors(foundationID, wProperty.ResidenceTypeID)

        If foundationFactors.Count > 0 Then
            For Each fooFactor As FoundationFactor In foundationFactors
                Dim nextAdjustment As New DamageItem()
                Dim nextPercent As Double = 0.0
                Dim fooDamage As New DamageItem()
                ' The factor's Damage value is resolved to a damage item first. Only its Damage
                ' text is then compared against the working items.
                fooDamage = DamageItem.getDamageID(fooFactor.Damage)
                ' A VB local declared without an initializer inside a loop is not reset on each
                ' pass. If no item matches, the factor is added to the item found for the previous
                ' factor, or to index 0 on the first pass.
                Dim workIndex As Integer
                For Each adjustingDamageItem As DamageItem In workingDamageItems
                    If adjustingDamageItem.Damage = fooDamage.Damage Then
                        ' LastIndexOf makes the last matching item win if several items share the
                        ' same Damage.
                        workIndex = workingDamageItems.LastIndexOf(adjustingDamageItem)
                    End If
                Next
                nextAdjustment = workingDamageItems.Item(workIndex)
                Dim fooOTotal As Double = nextAdjustment.PercentMultiplier
                nextPercent = fooOTotal + (fooFactor.Percentage)
                nextAdjustment.PercentMultiplier = nextPercent

                workingDamageItems.Item(workIndex) = nextAdjustment
                ' Negative factor percentages lower bucketOfChange, which shrinks the divisor of
                ' the final rescale.
                bucketOfChange = bucketOfChange + fooFactor.Percentage
            Next

        End If

        Dim superStructureFactors As SuperStructureFactorCollection
        ' Same add-and-track steps as the foundation factors, keyed on the superstructure ID.
        superStructureFactors = SuperStructureFactor.getSuperStructureFactors(superstructureID, wProperty.ResidenceTypeID)

        If superStructureFactors.Count > 0 Then
            For Each fooFactor As SuperStructureFactor In superStructureFactors
                Dim nextAdjustment As New DamageItem()
                Dim nextPercent As Double = 0.0
                Dim fooDamage As New DamageItem()
                fooDamage = DamageItem.getDamageID(fooFactor.Damage)
                Dim workIndex As Integer
                For Each adjustingDamageItem As DamageItem In workingDamageItems
                    If adjustingDamageItem.Damage = fooDamage.Damage Then
                        workIndex = workingDamageItems.LastIndexOf(adjustingDamageItem)
                    End If
                Next
                nextAdjustment = workingDamageItems.Item(workIndex)
                Dim fooOTotal As Double = nextAdjustment.PercentMultiplier
                nextPercent = fooOTotal + (fooFactor.Percentage)
                nextAdjustment.PercentMultiplier = nextPercent

                workingDamageItems.Item(workIndex) = nextAdjustment
                bucketOfChange = bucketOfChange + fooFactor.Percentage
            Next

        End If

        Dim roofingFactors As RoofingFactorCollection
        ' Same add-and-track steps, keyed on the roofing ID.
        roofingFactors = RoofingFactor.getRoofingFactors(roofingID, wProperty.ResidenceTypeID)

        If roofingFactors.Count > 0 Then

            For Each fooFactor As RoofingFactor In roofingFactors
                Dim nextAdjustment As New DamageItem()
                Dim nextPercent As Double = 0.0
                Dim fooDamage As New DamageItem()
                fooDamage = DamageItem.getDamageID(fooFactor.Damage)
                Dim workIndex As Integer
                For Each adjustingDamageItem As DamageItem In workingDamageItems
                    If adjustingDamageItem.Damage = fooDamage.Damage Then
                        workIndex = workingDamageItems.LastIndexOf(adjustingDamageItem)
                    End If
                Next
                nextAdjustment = workingDamageItems.Item(workIndex)
                Dim fooOTotal As Double = nextAdjustment.PercentMultiplier
                nextPercent = fooOTotal + (fooFactor.Percentage)
                nextAdjustment.PercentMultiplier = nextPercent

                workingDamageItems.Item(workIndex) = nextAdjustment
                bucketOfChange = bucketOfChange + fooFactor.Percentage
            Next
        End If
        Dim exteriorFinishFactors As ExteriorFinishFactorCollection

        ' Same add-and-track steps, keyed on the exterior finish ID.
        exteriorFinishFactors = ExteriorFinishFactor.getExteriorFinishFactors(exteriorFinishID, wProperty.ResidenceTypeID)
        If exteriorFinishFactors.Count > 0 Then

            For Each fooFactor As ExteriorFinishFactor In exteriorFinishFactors
                Dim nextAdjustment As New DamageItem()
                Dim nextPercent As Double = 0.0
                Dim fooDamage As New DamageItem()
                fooDamage = DamageItem.getDamageID(fooFactor.Damage)
                Dim workIndex As Integer
                For Each adjustingDamageItem As DamageItem In workingDamageItems
                    If adjustingDamageItem.Damage = fooDamage.Damage Then
                        workIndex = workingDamageItems.LastIndexOf(adjustingDamageItem)
                    End If
                Next
                nextAdjustment = workingDamageItems.Item(workIndex)
                Dim fooOTotal As Double = nextAdjustment.PercentMultiplier
                nextPercent = fooOTotal + (fooFactor.Percentage)
                nextAdjustment.PercentMultiplier = nextPercent

                workingDamageItems.Item(workIndex) = nextAdjustment
                bucketOfChange = bucketOfChange + fooFactor.Percentage
            Next
        End If
        Dim HVACFactors As HVACFactorCollection


        ' Same add-and-track steps, keyed on the HVAC ID.
        HVACFactors = HVACFactor.getHVACFactors(hvacID, wProperty.ResidenceTypeID)
        If HVACFactors.Count > 0 Then

            For Each fooFactor As HVACFactor In HVACFactors
                Dim nextAdjustment As New DamageItem()
                Dim nextPercent As Double = 0.0
                Dim fooDamage As New DamageItem()
                fooDamage = DamageItem.getDamageID(fooFactor.Damage)
                Dim workIndex As Integer
                For Each adjustingDamageItem As DamageItem In workingDamageItems
                    If adjustingDamageItem.Damage = fooDamage.Damage Then
                        workIndex = workingDamageItems.LastIndexOf(adjustingDamageItem)
                    End If
                Next
                nextAdjustment = workingDamageItems.Item(workIndex)
                Dim fooOTotal As Double = nextAdjustment.PercentMultiplier
                nextPercent = fooOTotal + (fooFactor.Percentage)
                nextAdjustment.PercentMultiplier = nextPercent

                workingDamageItems.Item(workIndex) = nextAdjustment
                bucketOfChange = bucketOfChange + fooFactor.Percentage
            Next
        End If

        'come here for business cohort
        If hvacID = 3 And storyID = 3 And exteriorFinishID = 5 Then
            ' Case for HVAC 3, storey 3 and exterior finish 5 together. The fixed 1.63291673 goes
            ' only into the divisor, and the HVAC and Exterior Finish shares are zeroed. Zeroing
            ' runs after the factor loops, so any factor already added to those two items is
            ' discarded.
            bucketOfChange = bucketOfChange + 1.63291673

            For Each foo_DamageItem As DamageItem In workingDamageItems

                If foo_DamageItem.Damage = "HVAC" Then
                    foo_DamageItem.PercentMultiplier = 0
                End If
                If foo_DamageItem.Damage = "Exterior Finish" Then
                    foo_DamageItem.PercentMultiplier = 0
                End If
                If foo_DamageItem.Damage = "Superstructure" Then
                End If
            Next
        ElseIf exteriorFinishID = 5 And storyID = 3 Then

            ' Case for exterior finish 5 with storey 3 but not HVAC 3: only the Exterior Finish
            ' share is zeroed, and bucketOfChange is unchanged.
            For Each foo_DamageItem As DamageItem In workingDamageItems

                If foo_DamageItem.Damage = "Superstructure" Then
                End If
                If foo_DamageItem.Damage = "Exterior Finish" Then
                    foo_DamageItem.PercentMultiplier = 0
                End If
            Next
        ElseIf hvacID = 3 And storyID = 3 Then
            ' Case for HVAC 3 with storey 3 but not exterior finish 5: the HVAC share is zeroed
            ' and the same fixed amount is added to the divisor.
            bucketOfChange = bucketOfChange + 1.63291673

            For Each foo_DamageItem As DamageItem In workingDamageItems

                If foo_DamageItem.Damage = "HVAC" Then
                    foo_DamageItem.PercentMultiplier = 0
                End If

            Next

        ElseIf (wProperty.ResidenceTypeID = 3 Or wProperty.ResidenceTypeID = 2) And (hvacID = 3 Or exteriorFinishID = 5) Then
            ' Reached only for residence types 2 or 3 that failed every storey-3 case above. HVAC
            ' 3 and exterior finish 5 are each handled independently here, so both can apply
            ' together.
            If hvacID = 3 Then
                bucketOfChange = bucketOfChange + 1.63291673
                For Each foo_DamageItem As DamageItem In workingDamageItems
                    If foo_DamageItem.Damage = "HVAC" Then
                        foo_DamageItem.PercentMultiplier = 0
                    End If
                Next
            End If
            If exteriorFinishID = 5 Then
                For Each foo_DamageItem As DamageItem In workingDamageItems
                    If foo_DamageItem.Damage = "Exterior Finish" Then
                        foo_DamageItem.PercentMultiplier = 0
                    End If
                    If foo_DamageItem.Damage = "Superstructure" Then
                        ' Here the Superstructure share is raised directly by 1.377018567, but
                        ' bucketOfChange is not. The rescaled total can therefore exceed 100.
                        foo_DamageItem.PercentMultiplier = foo_DamageItem.PercentMultiplier + 1.377018567
                    End If
                Next

            End If
        End If



        ' For storey 3 only, each named share is first rounded to one decimal and then multiplied
        ' by its fixed factor. Names outside this list keep their unrounded value.
        If storyID = 3 Then
            For Each foo_DamageItem As DamageItem In workingDamageItems

                Select Case foo_DamageItem.Damage

                    Case "Foundation"
                        ' Example: a Foundation share of 10.04 rounds to 10.0 and becomes about
                        ' 3.789.
                        foo_DamageItem.PercentMultiplier = Math.Round((foo_DamageItem.PercentMultiplier), 1) * 0.378929676
                    Case "Superstructure"
                        foo_DamageItem.PercentMultiplier = Math.Round((foo_DamageItem.PercentMultiplier), 1) * 1.135061554
                    Case "Roof Covering"
                        foo_DamageItem.PercentMultiplier = Math.Round((foo_DamageItem.PercentMultiplier), 1) * 0.535172705

                    Case "Exterior Finish"
                        foo_DamageItem.PercentMultiplier = Math.Round((foo_DamageItem.PercentMultiplier), 1) * 1.219769811
                    Case "Interior Finish"
                        foo_DamageItem.PercentMultiplier = Math.Round((foo_DamageItem.PercentMultiplier), 1) * 1
                    Case "Doors and Windows"
                        foo_DamageItem.PercentMultiplier = Math.Round((foo_DamageItem.PercentMultiplier), 1) * 0.937007192
                    Case "Cabinets and Countertops"
                        foo_DamageItem.PercentMultiplier = Math.Round((foo_DamageItem.PercentMultiplier), 1) * 1
                    Case "Floor Finish"
                        foo_DamageItem.PercentMultiplier = Math.Round((foo_DamageItem.PercentMultiplier), 1) * 1.741860104
                    Case "Plumbing"
                        foo_DamageItem.PercentMultiplier = Math.Round((foo_DamageItem.PercentMultiplier), 1) * 1.3147098
                    Case "Electrical"
                        foo_DamageItem.PercentMultiplier = Math.Round((foo_DamageItem.PercentMultiplier), 1) * 1.19677798
                    Case "Appliances"
                        foo_DamageItem.PercentMultiplier = Math.Round((foo_DamageItem.PercentMultiplier), 1) * 0.860471512

                    Case "HVAC"
                        foo_DamageItem.PercentMultiplier = Math.Round((foo_DamageItem.PercentMultiplier), 1) * 0.717916701

                End Select

            Next
        End If

        Dim multiplierCollection As Double
        Dim nextPunch As Double
        ' The divisor is 100 + bucketOfChange, not the real sum of the shares. The zeroing, the
        ' Superstructure boost and the storey multipliers therefore leave the final total away
        ' from 100. checkRoundingPercent in this class pulls such a total back to 100.
        nextPunch = 100.0 + bucketOfChange
        Dim thePCT As Double

        For Each adjustingDamageItem As DamageItem In workingDamageItems

            multiplierCollection = adjustingDamageItem.PercentMultiplier
            ' Example: with bucketOfChange 5, a share of 21 becomes 21 / 105 × 100 = 20.
            thePCT = multiplierCollection / nextPunch
            thePCT = thePCT * 100
            adjustingDamageItem.PercentMultiplier = thePCT
            ' A negative factor can drive a share below zero, so such a share is clamped to 0. The
            ' clamp is applied after the rescale.
            If adjustingDamageItem.PercentMultiplier < 0 Then
                adjustingDamageItem.PercentMultiplier = 0.0
            End If
        Next

    End Sub

    ''' <summary>
    ''' Non-residential counterpart of handleAdjustments. It selects items by the group found from
    ''' storeys and structure use. It applies only the sprinkler and conveyance factors and rescales
    ''' by 100 / (100 + bucketOfChange), rounding to two decimals.
    ''' </summary>
    Public Shared Sub handleAdjustmentsNon(ByVal theRow As System.Data.DataRow, ByVal wProperty As TheProperty)

        Dim sprinklerID As Integer
        ' The sprinkler factor lookup uses only IDs 1 and 2. Adjustment ID 3 maps to 2, and every
        ' other value, including 0, maps to 1.
        If wProperty.TheAdjustments.SprinklerID = 3 Then
            sprinklerID = 2
        Else
            sprinklerID = 1
        End If

        Dim conveyanceID As Integer = wProperty.TheAdjustments.ConveyanceID

        ' This must run before the two group lookups below, because it sets the shared GroupID
        ' that they read.
        getGroupID(wProperty)
        Dim bucketOfChange As Double = 0.0

        'get the damage items
        Dim wDamageItemsByGroup As New DamageItemCollection
        ' The items are appended to the shared collection without clearing it first, as in the
        ' residential path.
        wDamageItemsByGroup = DamageItem.getDamageItemByGroupID(GroupID)

        For Each wDamageItem As DamageItem In wDamageItemsByGroup
            workingDamageItems.Add(wDamageItem)
        Next

        Dim sprinklerFactors As SprinklerFactorCollection
        ' Same add-and-track steps as in handleAdjustments: each factor's Percentage goes onto its
        ' matching item and into bucketOfChange. The same carry-over of workIndex applies when
        ' nothing matches.
        sprinklerFactors = SprinklerFactor.getSprinklerFactors(sprinklerID, GroupID)

        If sprinklerFactors.Count > 0 Then
            For Each fooFactor As SprinklerFactor In sprinklerFactors
                Dim nextAdjustment As New DamageItem()
                Dim nextPercent As Double = 0.0
                Dim fooDamage As New DamageItem()
                fooDamage = DamageItem.getDamageID(fooFactor.Damage)
                Dim workIndex As Integer
                For Each adjustingDamageItem As DamageItem In workingDamageItems
                    If adjustingDamageItem.Damage = fooDamage.Damage Then
                        workIndex = workingDamageItems.LastIndexOf(adjustingDamageItem)
                    End If
                Next
                nextAdjustment = workingDamageItems.Item(workIndex)
                Dim fooOTotal As Double = nextAdjustment.PercentMultiplier
                nextPercent = fooOTotal + (fooFactor.Percentage)
                nextAdjustment.PercentMultiplier = nextPercent

                workingDamageItems.Item(workIndex) = nextAdjustment
                bucketOfChange = bucketOfChange + fooFactor.Percentage
            Next

        End If

        Dim conveyanceFactors As ConveyanceFactorCollection

        ' Same add-and-track steps, keyed on the conveyance ID and the same GroupID.
        conveyanceFactors = ConveyanceFactor.getConveyanceFactors(conveyanceID, GroupID)

        If conveyanceFactors.Count > 0 Then

            For Each fooFactor As ConveyanceFactor In conveyanceFactors
                Dim nextAdjustment As New DamageItem()
                Dim nextPercent As Double = 0.0
                Dim fooDamage As New DamageItem()
                fooDamage = DamageItem.getDamageID(fooFactor.Damage)
                Dim workIndex As Integer
                For Each adjustingDamageItem As DamageItem In workingDamageItems
                    If adjustingDamageItem.Damage = fooDamage.Damage Then
                        workIndex = workingDamageItems.LastIndexOf(adjustingDamageItem)
                    End If
                Next
                nextAdjustment = workingDamageItems.Item(workIndex)
                Dim fooOTotal As Double = nextAdjustment.PercentMultiplier
                nextPercent = fooOTotal + (fooFactor.Percentage)
                nextAdjustment.PercentMultiplier = nextPercent

                workingDamageItems.Item(workIndex) = nextAdjustment
                bucketOfChange = bucketOfChange + fooFactor.Percentage
            Next
        End If

        Dim nextPunch As Double
        ' The scale factor is computed once and applied to every item. Example: bucketOfChange 25
        ' gives 100 / 125 = 0.8, so a share of 30 becomes 24.
        nextPunch = 100.0 / (100.0 + bucketOfChange)
        For Each adjustingDamageItem As DamageItem In workingDamageItems
            ' Rounded to two decimals. Unlike the residential path, negative shares are not
            ' clamped to zero here.
            adjustingDamageItem.PercentMultiplier = Math.Round((adjustingDamageItem.PercentMultiplier * nextPunch), 2)
        Next

    End Sub
    ''' <summary>
    ''' Sets the shared GroupID from the groups that match the property's storeys and structure use.
    ''' </summary>
    Public Shared Sub getGroupID(ByVal wProperty As TheProperty)
        Dim wGroups As New TheGroupCollection

        wGroups = TheGroup.getGroupByStoriesIDAndUseID(wProperty.StoriesID, wProperty.StructureUseID)
        ' With several matches the last one wins. With none, GroupID keeps whatever value it
        ' already held.
        For Each fooGroup As TheGroup In wGroups
            GroupID = fooGroup.GroupID
        Next
    End Sub

End Class
