' Builds percentage weights for each damage item of a residential property. Damage items for the
' residence type go into the shared workingDamageItems collection, and each item's
' PercentMultiplier is raised by the matching foundation, superstructure, roofing, exterior-finish
' and HVAC factor percentages. Every percentage applied is also summed into a running total. Set
' combinations of HVAC, story and exterior-finish IDs then zero some items or add fixed constants,
' and story ID 3 rescales each category. Last, each multiplier becomes its share of 100 plus that
' total, and the results are read back from workingDamageItems.
#Region "Imports"

Imports BELMETEC.CALMEVIO.BELMETEC.DataAccess


#End Region

Partial Public Class ReportUtility
    Inherits DataAccess

    ''' <summary>
    ''' Results are written into workingDamageItems rather than returned, and the report rows are
    ''' not touched here. theRow is not read in this method.
    ''' </summary>
    Public Shared Sub handleAdjustments(ByVal theRow As DataRow, ByVal wProperty As TheProperty)
        'These Adjustments are to be made based on the Property Item.
        Dim theFactors As Integer = wProperty.TheAdjustments.FoundationID
        Dim theRoofingID As Integer = wProperty.TheAdjustments.RoofingID
        Dim theSuperstructureID As Integer = wProperty.TheAdjustments.SuperstructureID
        Dim theHVACID As Integer = wProperty.TheAdjustments.HVACID
        Dim theFinishID As Integer = wProperty.TheAdjustments.ExteriorFinishID
        Dim theStoryID As Integer = wProperty.TheAdjustments.StoryID

        ' Sum of every factor percentage actually applied, plus any fixed constants added below.
        ' It becomes the denominator offset in the final normalisation.
        Dim totalPercentage As Double = 0.0

        'Start by populating the workingDamageItem collection.
        Dim dmgItems As New DamageItemCollection
        ' The item list depends only on the residence type, so properties of the same type start
        ' from the same set of categories.
        dmgItems = DamageItem.getDamageItemByTypeID(wProperty.ResidenceTypeID)
        Dim dItem As DamageItem
        For Each dItem In dmgItems
            workingDamageItems.Add(dItem)
        Next

        Dim floAdjs As FoundationFactorCollection
        ' Factors are filtered by both the chosen foundation ID and the residence type. An empty
        ' result skips the block and leaves multipliers and total unchanged.
        floAdjs = FoundationFactor.getFoundationFactors(theFactors, wProperty.ResidenceTypeID)
        If (floAdjs.Count > 0) Then
            'Look for Factors: Foundation.
            Dim flo As FoundationFactor
            For Each flo In floAdjs
                'The flo variable has the Factor with appropriate percentages.
                Dim tempDI As New DamageItem
                Dim diValue As Double = 0.0
                Dim dItem2 As DamageItem = New DamageItem
                ' The factor only carries a damage name, so the full DamageItem is fetched to
                ' compare against the working list by its Damage text.
                dItem2 = DamageItem.getDamageID(flo.Damage)
                Dim arrayID As Integer = -1

                ' Each match overwrites arrayID, so when the same Damage name appears more than
                ' once, the position of the last matching entry is the one adjusted.
                For Each dItem In workingDamageItems
                    If (dItem.Damage = dItem2.Damage) Then
                        arrayID = workingDamageItems.LastIndexOf(dItem)
                    End If
                Next
                ' A factor with no matching item in the working list is skipped entirely, so its
                ' percentage is not added to totalPercentage either.
                If (arrayID < 0) Then Continue For
                tempDI = workingDamageItems(arrayID)
                Dim storeIt As Double = tempDI.PercentMultiplier
                ' Factors add to the current value rather than replacing it. For example, a
                ' multiplier of 5 with a factor of 2 becomes 7, and the total also grows by 2.
                diValue = storeIt + flo.Percentage
                tempDI.PercentMultiplier = diValue
                workingDamageItems(arrayID) = tempDI
                totalPercentage += flo.Percentage
            Next
        End If


        ' Same lookup-and-add pattern as the foundation block, driven by the superstructure ID.
        ' Several categories can target the same damage item, and their percentages accumulate.
        Dim superAdjs As SuperStructureFactorCollection
        superAdjs = SuperStructureFactor.getSuperStructureFactors(theSuperstructureID, wProperty.ResidenceTypeID)
        If (superAdjs.Count > 0) Then
            'Look for Factors: Superstructure.
            Dim sup As SuperStructureFactor
            For Each sup In superAdjs
                'The sup variable has the Factor with appropriate percentages.
                Dim tempDI As New DamageItem
                Dim diValue As Double = 0.0
                Dim dItem2 As DamageItem = New DamageItem
                dItem2 = DamageItem.getDamageID(sup.Damage)
                Dim arrayID As Integer = -1

                For Each dItem In workingDamageItems
                    If (dItem.Damage = dItem2.Damage) Then
                        arrayID = workingDamageItems.LastIndexOf(dItem)
                    End If
                Next
                If (arrayID < 0) Then Continue For
                tempDI = workingDamageItems(arrayID)
                Dim storeIt As Double = tempDI.PercentMultiplier
                diValue = storeIt + sup.Percentage
                tempDI.PercentMultiplier = diValue
                workingDamageItems(arrayID) = tempDI
                totalPercentage += sup.Percentage
            Next
        End If

        ' Same pattern again, for the roofing ID.
        Dim roofAdjs As RoofingFactorCollection
        roofAdjs = RoofingFactor.getRoofingFactors(theRoofingID, wProperty.ResidenceTypeID)
        If (roofAdjs.Count > 0) Then
            'Look for Factors: Roofing.
            Dim roof As RoofingFactor
            For Each roof In roofAdjs
                'The roof variable has the Factor with appropriate percentages.
                Dim tempDI As New DamageItem
                Dim diValue As Double = 0.0
                Dim dItem2 As DamageItem = New DamageItem
                dItem2 = DamageItem.getDamageID(roof.Damage)
                Dim arrayID As Integer = -1 'To keep track of the array's position.

                For Each dItem In workingDamageItems
                    If (dItem.Damage = dItem2.Damage) Then
                        arrayID = workingDamageItems.LastIndexOf(dItem)
                    End If
                Next
                If (arrayID < 0) Then Continue For
                tempDI = workingDamageItems(arrayID)
                Dim storeIt As Double = tempDI.PercentMultiplier
                diValue = storeIt + roof.Percentage
                tempDI.PercentMultiplier = diValue
                workingDamageItems(arrayID) = tempDI
                totalPercentage += roof.Percentage
            Next
        End If

        ' Same pattern, for the exterior-finish ID.
        Dim exFAdjs As ExteriorFinishFactorCollection
        exFAdjs = ExteriorFinishFactor.getExteriorFinishFactors(theFinishID, wProperty.ResidenceTypeID)
        If (exFAdjs.Count > 0) Then
            Dim finish As ExteriorFinishFactor
            For Each finish In exFAdjs
                'The finish variable has the Factor with appropriate percentages.
                Dim tempDI As New DamageItem
                Dim diValue As Double = 0.0
                Dim dItem2 As DamageItem = New DamageItem
                dItem2 = DamageItem.getDamageID(finish.Damage)
                Dim arrayID As Integer = -1

                For Each dItem In workingDamageItems
                    If (dItem.Damage = dItem2.Damage) Then
                        arrayID = workingDamageItems.LastIndexOf(dItem)
                    End If
                Next
                If (arrayID < 0) Then Continue For
                tempDI = workingDamageItems(arrayID)
                Dim storeIt As Double = tempDI.PercentMultiplier
                diValue = storeIt + finish.Percentage
                tempDI.PercentMultiplier = diValue
                workingDamageItems(arrayID) = tempDI
                totalPercentage += finish.Percentage
            Next
        End If
        ' Same pattern, for the HVAC ID. Its results can be zeroed again by the special cases that
        ' follow.
        Dim hvacAdjs As HVACFactorCollection
        hvacAdjs = HVACFactor.getHVACFactors(theHVACID, wProperty.ResidenceTypeID)
        If (hvacAdjs.Count > 0) Then
            Dim hvac As HVACFactor
            For Each hvac In hvacAdjs
                'The hvac factor has the Factor with the appropriate percentages in it.
                Dim tempDI As New DamageItem
                Dim diValue As Double = 0.0
                Dim dItem2 As DamageItem = New DamageItem
                dItem2 = DamageItem.getDamageID(hvac.Damage)
                Dim arrayID As Integer = -1

                For Each dItem In workingDamageItems
                    If (dItem.Damage = dItem2.Damage) Then
                        arrayID = workingDamageItems.LastIndexOf(dItem)
                    End If
                Next
                If (arrayID < 0) Then Continue For
                tempDI = workingDamageItems(arrayID)
                Dim storeIt As Double = tempDI.PercentMultiplier
                diValue = storeIt + hvac.Percentage
                tempDI.PercentMultiplier = diValue
                workingDamageItems(arrayID) = tempDI
                totalPercentage += hvac.Percentage
            Next
        End If

        ' The special cases form an ElseIf chain, so only the first matching combination runs.
        ' HVAC 3 with story 3 and finish 5 takes this branch and never reaches the narrower checks
        ' below.
        If (theHVACID = 3 And theStoryID = 3 And theFinishID = 5) Then
            'These adjustments are only game if the Property has these values.
            totalPercentage = totalPercentage + 1.63291673
            For Each di As DamageItem In workingDamageItems
                'Adjust the percentage if the Damage Item is found.
                If (di.Damage = "HVAC") Then
                    di.PercentMultiplier = 0
                End If
                If (di.Damage = "Exterior Finish") Then
                    di.PercentMultiplier = 0
                End If
                If (di.Damage = "Superstructure") Then
                End If
            Next
        ElseIf (theFinishID = 5 And theStoryID = 3) Then
            ' Finish 5 with story 3 (without HVAC 3) only clears Exterior Finish and adds nothing
            ' to the total.
            For Each di As DamageItem In workingDamageItems
                If (di.Damage = "Superstructure") Then
                End If
                If (di.Damage = "Exterior Finish") Then
                    di.PercentMultiplier = 0
                End If
            Next
        ElseIf (theHVACID = 3 And theStoryID = 3) Then
            ' HVAC 3 with story 3 clears the HVAC item and adds the same fixed constant used in
            ' the first branch.
            totalPercentage = totalPercentage + 1.63291673
            For Each di As DamageItem In workingDamageItems
                If (di.Damage = "HVAC") Then
                    di.PercentMultiplier = 0
                End If
            Next
        ElseIf ((wProperty.ResidenceTypeID = 3 Or wProperty.ResidenceTypeID = 2) And (theHVACID = 3 Or theFinishID = 5)) Then
            ' This branch runs only for residence types 2 or 3, and its two inner checks are
            ' independent, so both can apply when HVAC is 3 and finish is 5.
            If (theHVACID = 3) Then
                totalPercentage = totalPercentage + 1.63291673
                For Each di As DamageItem In workingDamageItems
                    If (di.Damage = "HVAC") Then
                        di.PercentMultiplier = 0
                    End If
                Next
            End If
            If (theFinishID = 5) Then
                For Each di As DamageItem In workingDamageItems
                    If (di.Damage = "Exterior Finish") Then
                        di.PercentMultiplier = 0
                    End If
                    If (di.Damage = "Superstructure") Then
                        ' Here Superstructure is raised by a fixed amount, but the total is not
                        ' raised to match.
                        di.PercentMultiplier = di.PercentMultiplier + 1.377018567
                    End If
                Next
            End If

        End If

        ' Runs after the special cases, so a multiplier already zeroed stays zero. Categories not
        ' listed keep their value unrounded.
        If theStoryID = 3 Then
            For Each di As DamageItem In workingDamageItems
                Select Case di.Damage
                    Case "Foundation"
                        ' Each value is rounded to one decimal before scaling, using Math.Round's
                        ' default round-half-to-even. For example, 7.26 becomes 7.3, then 7.3 ×
                        ' 0.378929676 ≈ 2.766.
                        di.PercentMultiplier = Math.Round(di.PercentMultiplier, 1) * 0.378929676
                    Case "Superstructure"
                        di.PercentMultiplier = Math.Round(di.PercentMultiplier, 1) * 1.135061554
                    Case "Roof Covering"
                        di.PercentMultiplier = Math.Round(di.PercentMultiplier, 1) * 0.535172705
                    Case "Exterior Finish"
                        di.PercentMultiplier = Math.Round(di.PercentMultiplier, 1) * 1.219769811
                    Case "Interior Finish"
                        di.PercentMultiplier = Math.Round(di.PercentMultiplier, 1) * 1.0
                    Case "Doors and Windows"
                        di.PercentMultiplier = Math.Round(di.PercentMultiplier, 1) * 0.937007192
                    Case "Cabinets and Countertops"
                        di.PercentMultiplier = Math.Round(di.PercentMultiplier, 1) * 1.0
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

        Dim keyValue As Double
        ' Dividing by 100 plus the total rescales each multiplier to a percentage of that grown
        ' base. For example, with a total of 10, a multiplier of 22 becomes 22 / 110 × 100 = 20.
        keyValue = 100.0 + totalPercentage
        For Each di As DamageItem In workingDamageItems
            Dim dPercentage As Double = di.PercentMultiplier
            Dim key As Double = dPercentage / keyValue
            key = key * 100
            di.PercentMultiplier = key
            ' Negative factor percentages can drive a multiplier below zero, so the result is
            ' floored at 0. The total used in the divisor is not changed by this clamp.
            If (di.PercentMultiplier < 0) Then
                di.PercentMultiplier = 0
            End If
        Next

    End Sub
End Class
