' Recomputes the damage percentages shown on the residential form from the selected construction
' options, and builds working copies of the square-foot shape data. handleAdjustments starts from
' one residence type's damage items and adds each selected option's factor percentages to the
' matching items. The options are foundation, superstructure, roofing, exterior finish and HVAC.
' It then applies fixed rules for certain option-id combinations and for story id 3. Finally it
' rescales every item by 100 over 100 plus the summed adjustments and passes the list to
' makeNewDamageItems and populateDamageItems. loadSquareFoot uses CloneSquareFoot to copy the
' property's and the assessment's square-foot records, giving every record a new GUID.
Imports BELMETEC.CALMEVIO.BELMETEC
Imports System.Math

Partial Public Class frmNewResidential
    Inherits System.Windows.Forms.Form

    Private Sub handleAdjustments()

        ' These selected ids drive every factor lookup and special case below. In VB, CInt of
        ' Nothing gives 0, so a combo with no selection yields 0, which matches none of the
        ' special-case ids 3 and 5.
        Dim Foundationid As Integer = CInt(cbFoundation.SelectedValue)
        Dim RoofCoveringid As Integer = CInt(cbRoofing.SelectedValue)
        Dim StructureID As Integer = CInt(cbSuperStructure.SelectedValue)
        Dim HVACID As Integer = CInt(cbHVAC.SelectedValue)
        Dim ExteriorFinish As Integer = CInt(cbExteriorFinish.SelectedValue)
        Dim StoryID As Integer = CInt(cbStory.SelectedValue)

        ' Sum of every factor percentage that found a matching damage item, plus the fixed HVAC
        ' additions further down. It is only used as the offset in the final rescaling denominator
        ' of 100 plus this value.
        Dim AdjustmentPercent As Double = 0
        ' The base items are copied into an ArrayList so each factor block can find an entry's
        ' position and write it back by index.
        Dim WorkingDamageItems As New ArrayList()
        Dim TempDamageItems As New DamageItemCollection()

        ' Only the base damage items come from PreviousSelectedResType when it is nonzero. Every
        ' factor lookup below still uses SelectedResType.
        If Me.PreviousSelectedResType = 0 Then ' if previous = 0 then we are assessing an effective year
            TempDamageItems = DamageItem.getDamageItemByTypeID(Me.SelectedResType)
        Else
            TempDamageItems = DamageItem.getDamageItemByTypeID(Me.PreviousSelectedResType)
        End If

        For Each tmpDamageItem As DamageItem In TempDamageItems
            WorkingDamageItems.Add(tmpDamageItem)
        Next
        ' Each selected foundation factor names a damage category and a percentage. The loop finds
        ' the working item for that category and raises its PercentMultiplier by that percentage.
        ' The other four option blocks repeat the same steps.
        Dim TheSelectedFoundationFactors As FoundationFactorCollection = FoundationFactor.getFoundationFactors(Foundationid, Me.SelectedResType)
        If TheSelectedFoundationFactors.Count > 0 Then
            For Each tmpSelectedFoundationFactor As FoundationFactor In TheSelectedFoundationFactors
                Dim TmpFactoredDamageItem As New DamageItem()
                Dim TotalFactors As Double = 0.0
                Dim ActualDamage As New DamageItem()
                Dim TmpDamageItemPercentMultiplier As Double
                Dim index As Integer = -1

                ' getDamageID turns the factor's Damage key into a damage item; only that item's
                ' Damage name is used, in the comparison below.
                ActualDamage = DamageItem.getDamageID(tmpSelectedFoundationFactor.Damage)
                ' Walks the whole list without stopping, so index ends at the position of the last
                ' item whose Damage name matches. It stays -1 when none matches.
                For Each wda As DamageItem In WorkingDamageItems
                    If wda.Damage = ActualDamage.Damage Then
                        index = WorkingDamageItems.LastIndexOf(wda)
                    End If
                Next
                ' A factor whose category has no working item is skipped entirely. It changes no
                ' item and is not added to AdjustmentPercent, so the denominator only counts
                ' percentages that were applied.
                If index < 0 Then Continue For
                TmpFactoredDamageItem = WorkingDamageItems(index)
                TmpDamageItemPercentMultiplier = TmpFactoredDamageItem.PercentMultiplier
                ' Example: an item at 10 with a factor of 2 becomes 12, and AdjustmentPercent
                ' grows by 2.
                TotalFactors = TmpDamageItemPercentMultiplier + tmpSelectedFoundationFactor.Percentage
                TmpFactoredDamageItem.PercentMultiplier = TotalFactors
                WorkingDamageItems(index) = TmpFactoredDamageItem

                AdjustmentPercent = AdjustmentPercent + tmpSelectedFoundationFactor.Percentage
            Next
        End If

        ' Same steps for the superstructure option. Blocks add independently, so factors from
        ' different options aimed at the same category stack on one item.
        Dim TheSelectedSuperStructureFactors As SuperStructureFactorCollection = SuperStructureFactor.getSuperStructureFactors(StructureID, Me.SelectedResType)
        If TheSelectedSuperStructureFactors.Count > 0 Then
            For Each tmpSelectedSuperStructureFactor As SuperStructureFactor In TheSelectedSuperStructureFactors
                Dim TmpFactoredDamageItem As New DamageItem()
                Dim TotalFactors As Double = 0.0
                Dim ActualDamage As New DamageItem()
                Dim TmpDamageItemPercentMultiplier As Double
                Dim index As Integer = -1

                ActualDamage = DamageItem.getDamageID(tmpSelectedSuperStructureFactor.Damage)
                For Each wda As DamageItem In WorkingDamageItems
                    If wda.Damage = ActualDamage.Damage Then
                        index = WorkingDamageItems.LastIndexOf(wda)
                    End If
                Next
                If index < 0 Then Continue For
                TmpFactoredDamageItem = WorkingDamageItems(index)
                TmpDamageItemPercentMultiplier = TmpFactoredDamageItem.PercentMultiplier
                TotalFactors = TmpDamageItemPercentMultiplier + tmpSelectedSuperStructureFactor.Percentage
                TmpFactoredDamageItem.PercentMultiplier = TotalFactors
                WorkingDamageItems(index) = TmpFactoredDamageItem

                AdjustmentPercent = AdjustmentPercent + tmpSelectedSuperStructureFactor.Percentage
            Next
        End If

        ' Same steps for the roofing option, keyed by RoofCoveringid.
        Dim TheSelectedRoofingFactors As RoofingFactorCollection = RoofingFactor.getRoofingFactors(RoofCoveringid, Me.SelectedResType)
        If TheSelectedRoofingFactors.Count > 0 Then
            For Each tmpSelectedRoofingFactor As RoofingFactor In TheSelectedRoofingFactors
                Dim TmpFactoredDamageItem As New DamageItem()
                Dim TotalFactors As Double = 0.0
                Dim ActualDamage As New DamageItem()
                Dim TmpDamageItemPercentMultiplier As Double
                Dim index As Integer = -1

                ActualDamage = DamageItem.getDamageID(tmpSelectedRoofingFactor.Damage)
                For Each wda As DamageItem In WorkingDamageItems
                    If wda.Damage = ActualDamage.Damage Then
                        index = WorkingDamageItems.LastIndexOf(wda)
                    End If
                Next
                If index < 0 Then Continue For
                TmpFactoredDamageItem = WorkingDamageItems(index)
                TmpDamageItemPercentMultiplier = TmpFactoredDamageItem.PercentMultiplier
                TotalFactors = TmpDamageItemPercentMultiplier + tmpSelectedRoofingFactor.Percentage
                TmpFactoredDamageItem.PercentMultiplier = TotalFactors
                WorkingDamageItems(index) = TmpFactoredDamageItem

                AdjustmentPercent = AdjustmentPercent + tmpSelectedRoofingFactor.Percentage
            Next
        End If

        ' Same steps for the exterior finish option.
        Dim TheSelectedExteriorFinishFactors As ExteriorFinishFactorCollection = ExteriorFinishFactor.getExteriorFinishFactors(ExteriorFinish, Me.SelectedResType)
        If TheSelectedExteriorFinishFactors.Count > 0 Then
            For Each tmpSelectedExteriorFinishFactor As ExteriorFinishFactor In TheSelectedExteriorFinishFactors
                Dim TmpFactoredDamageItem As New DamageItem()
                Dim TotalFactors As Double = 0.0
                Dim ActualDamage As New DamageItem()
                Dim TmpDamageItemPercentMultiplier As Double
                Dim index As Integer = -1

                ActualDamage = DamageItem.getDamageID(tmpSelectedExteriorFinishFactor.Damage)
                For Each wda As DamageItem In WorkingDamageItems
                    If wda.Damage = ActualDamage.Damage Then
                        index = WorkingDamageItems.LastIndexOf(wda)
                    End If
                Next
                If index < 0 Then Continue For
                TmpFactoredDamageItem = WorkingDamageItems(index)
                TmpDamageItemPercentMultiplier = TmpFactoredDamageItem.PercentMultiplier
                TotalFactors = TmpDamageItemPercentMultiplier + tmpSelectedExteriorFinishFactor.Percentage
                TmpFactoredDamageItem.PercentMultiplier = TotalFactors
                WorkingDamageItems(index) = TmpFactoredDamageItem

                AdjustmentPercent = AdjustmentPercent + tmpSelectedExteriorFinishFactor.Percentage
            Next
        End If

        ' Same steps for the HVAC option. It runs last of the factor blocks, so the special cases
        ' below see all five options' additions already applied.
        Dim TheSelectedHeatForceAirAdjustFactor As HVACFactorCollection = HVACFactor.getHVACFactors(HVACID, Me.SelectedResType)
        If TheSelectedHeatForceAirAdjustFactor.Count > 0 Then
            For Each tmpSelectedHVACFactor As HVACFactor In TheSelectedHeatForceAirAdjustFactor
                Dim TmpFactoredDamageItem As New DamageItem()
                Dim TotalFactors As Double = 0.0
                Dim ActualDamage As New DamageItem()
                Dim TmpDamageItemPercentMultiplier As Double
                Dim index As Integer = -1

                ActualDamage = DamageItem.getDamageID(tmpSelectedHVACFactor.Damage)
                For Each Wda As DamageItem In WorkingDamageItems
                    If Wda.Damage = ActualDamage.Damage Then
                        index = WorkingDamageItems.LastIndexOf(Wda)
                    End If
                Next
                If index < 0 Then Continue For
                TmpFactoredDamageItem = WorkingDamageItems(index)
                TmpDamageItemPercentMultiplier = TmpFactoredDamageItem.PercentMultiplier
                TotalFactors = TmpDamageItemPercentMultiplier + tmpSelectedHVACFactor.Percentage
                TmpFactoredDamageItem.PercentMultiplier = TotalFactors
                WorkingDamageItems(index) = TmpFactoredDamageItem

                AdjustmentPercent = AdjustmentPercent + tmpSelectedHVACFactor.Percentage
            Next
        End If

        ' Only the first matching branch of this ElseIf chain runs. The first three branches all
        ' require story id 3. So the fourth branch can only run when story id is not 3, since any
        ' story-3 case with HVAC id 3 or exterior finish id 5 is taken earlier.
        If HVACID = 3 And StoryID = 3 And ExteriorFinish = 5 Then 'hvac pkg and split level and no ext finish
            ' Raises the denominator offset while the HVAC item is set to 0. This removes the HVAC
            ' share, and the final rescaling slightly lowers every other item.
            AdjustmentPercent += 1.63291673
            For Each TmpDamageItem As DamageItem In WorkingDamageItems
                If TmpDamageItem.Damage = "HVAC" Then
                    TmpDamageItem.PercentMultiplier = 0
                End If
                If TmpDamageItem.Damage = "Exterior Finish" Then
                    TmpDamageItem.PercentMultiplier = 0
                End If
                If TmpDamageItem.Damage = "Superstructure" Then

                End If
            Next
        ElseIf ExteriorFinish = 5 And StoryID = 3 Then 'no ext finish and split level
            ' In this branch only the Exterior Finish item changes. AdjustmentPercent is left as
            ' is, so no extra scaling-down occurs.
            For Each TmpDamageItem As DamageItem In WorkingDamageItems
                If TmpDamageItem.Damage = "Superstructure" Then

                End If
                If TmpDamageItem.Damage = "Exterior Finish" Then
                    TmpDamageItem.PercentMultiplier = 0
                End If
            Next
        ElseIf HVACID = 3 And StoryID = 3 Then 'hvac pkg and split level
            AdjustmentPercent += 1.63291673
            For Each TmpDamageItem As DamageItem In WorkingDamageItems
                If TmpDamageItem.Damage = "HVAC" Then
                    TmpDamageItem.PercentMultiplier = 0
                End If
            Next
        ElseIf (Me.SelectedResType = 3 Or Me.SelectedResType = 2) And (HVACID = 3 Or ExteriorFinish = 5) Then 'hvac pkg or Wall Sheathing
            If HVACID = 3 Then
                AdjustmentPercent += 1.63291673
                For Each TmpDamageItem As DamageItem In WorkingDamageItems
                    If TmpDamageItem.Damage = "HVAC" Then
                        TmpDamageItem.PercentMultiplier = 0
                    End If
                Next
            End If
            If ExteriorFinish = 5 Then
                For Each TmpDamageItem As DamageItem In WorkingDamageItems
                    If TmpDamageItem.Damage = "Exterior Finish" Then
                        TmpDamageItem.PercentMultiplier = 0
                    End If
                    If TmpDamageItem.Damage = "Superstructure" Then
                        ' The Superstructure item gains a fixed 1.377018567 here. It is not added
                        ' to AdjustmentPercent, so it raises that item's final share without
                        ' lowering the others.
                        TmpDamageItem.PercentMultiplier = TmpDamageItem.PercentMultiplier + 1.377018567
                    End If
                Next
            End If
        End If

        'split level cases
        If StoryID = 3 Then ' StoyID 3 SPLIT LEVEL
            ' Runs after the special cases, so items already set to 0 stay 0. Each listed category
            ' is rounded to one decimal, with Math.Round's default midpoint-to-even, and then
            ' multiplied by its own factor. Example: a Foundation value of 12.34 becomes 12.3 ×
            ' 0.378929676 ≈ 4.661. Categories not listed keep their values unrounded.
            For Each TmpDamageItem As DamageItem In WorkingDamageItems
                Select Case TmpDamageItem.Damage
                    Case "Foundation"
                        TmpDamageItem.PercentMultiplier = Round(TmpDamageItem.PercentMultiplier, 1) * 0.378929676
                    Case "Superstructure"
                        TmpDamageItem.PercentMultiplier = Round(TmpDamageItem.PercentMultiplier, 1) * 1.135061554
                    Case "Roof Covering"
                        TmpDamageItem.PercentMultiplier = Round(TmpDamageItem.PercentMultiplier, 1) * 0.535172705
                    Case "Exterior Finish"
                        TmpDamageItem.PercentMultiplier = Round(TmpDamageItem.PercentMultiplier, 1) * 1.219769811
                    ' A factor of 1 still changes the value, because of the rounding to one
                    ' decimal.
                    Case "Interior Finish"
                        TmpDamageItem.PercentMultiplier = Round(TmpDamageItem.PercentMultiplier, 1) * 1
                    Case "Doors and Windows"
                        TmpDamageItem.PercentMultiplier = Round(TmpDamageItem.PercentMultiplier, 1) * 0.937007192
                    Case "Cabinets and Countertops"
                        TmpDamageItem.PercentMultiplier = Round(TmpDamageItem.PercentMultiplier, 1) * 1
                    Case "Floor Finish"
                        TmpDamageItem.PercentMultiplier = Round(TmpDamageItem.PercentMultiplier, 1) * 1.741860104
                    Case "Plumbing"
                        TmpDamageItem.PercentMultiplier = Round(TmpDamageItem.PercentMultiplier, 1) * 1.3147098
                    Case "Electrical"
                        TmpDamageItem.PercentMultiplier = Round(TmpDamageItem.PercentMultiplier, 1) * 1.19677798
                    Case "Appliances"
                        TmpDamageItem.PercentMultiplier = Round(TmpDamageItem.PercentMultiplier, 1) * 0.860471512
                    Case "HVAC"
                        TmpDamageItem.PercentMultiplier = Round(TmpDamageItem.PercentMultiplier, 1) * 0.717916701
                End Select
            Next
        End If

        ' Normalises every item against the adjustments. Example: with AdjustmentPercent 4, an
        ' item at 13 becomes 13 / 104 × 100 = 12.5. As this is Double division, a total of 0
        ' yields infinity or NaN rather than an exception.
        Dim TotalMultipliers As Double = 100 + AdjustmentPercent
        For Each Wda As DamageItem In WorkingDamageItems
            Dim TotalDamageAmount As Double = Wda.PercentMultiplier
            Dim TmpDam As Double
            TmpDam = TotalDamageAmount / TotalMultipliers
            TmpDam = TmpDam * 100
            Wda.PercentMultiplier = TmpDam
            ' Negative results, which negative factor percentages can cause, are clamped to 0.
            ' Values are not capped above.
            If Wda.PercentMultiplier < 0 Then
                Wda.PercentMultiplier = 0.0
            End If
        Next

        ' The flag is True only while the damage items are rebuilt and redisplayed, so code that
        ' runs during populateDamageItems can tell the change came from this recalculation.
        Me.FromHandleAdjustments = True
        ' makeNewDamageItems receives both the working list and the current TheDamageItems. Its
        ' result replaces TheDamageItems before the display is refreshed.
        Me.TheDamageItems = makeNewDamageItems(WorkingDamageItems, Me.TheDamageItems)
        populateDamageItems(Me.TheDamageItems)
        Me.FromHandleAdjustments = False

    End Sub

    Private Sub loadSquareFoot()

        ' The form keeps its own copies, built as new objects with new IDs, separate from the
        ' SquareFoot objects held by ThisProperty and ThisAssessment. If either of those is
        ' Nothing, the clone call throws when it reads the first member.
        Me.WorkingPropertySquareFoot = CloneSquareFoot(Me.ThisProperty.TheSquareFoot)
        Me.WorkingAssessmentSquareFoot = CloneSquareFoot(Me.ThisAssessment.TheSquareFoot)

    End Sub

    ''' <summary>
    ''' Builds a new SquareFoot and a new child object for each shape in all five shape lists. Each
    ''' gets a fresh GUID as its ID, and children point at the copy's SquareFootID. AssessmentID and
    ''' PropertyID are carried over unchanged, so the copy still refers to the same assessment and
    ''' property.
    ''' </summary>
    Private Function CloneSquareFoot(ByVal theItem As SquareFoot) As SquareFoot
        Dim tmpSquareFoot As New SquareFoot()
        With tmpSquareFoot
            ' A new GUID is assigned before the children are built, because each child copies this
            ' value as its parent link.
            .SquareFootID = System.Guid.NewGuid.ToString
            .AssessmentID = theItem.AssessmentID
            .PropertyID = theItem.PropertyID
            .TotalSquareFoot = theItem.TotalSquareFoot
        End With
        ' Square shapes copy description, length, width and stories, and get their own new ID.
        For Each tmpSquareShape As SquareShape In theItem.SquareShapes
            Dim newSquareShape As New SquareShape()
            With tmpSquareShape
                With newSquareShape
                    .SquareShapeID = System.Guid.NewGuid.ToString
                    ' Links the child to the new parent's ID, not the source's, so the copy's
                    ' children never reference the original record.
                    .SquareFootID = tmpSquareFoot.SquareFootID
                    .Description = tmpSquareShape.Description
                    .Length = tmpSquareShape.Length
                    .Stories = tmpSquareShape.Stories
                    .Width = tmpSquareShape.Width
                End With
            End With
            tmpSquareFoot.SquareShapes.add(newSquareShape)
        Next
        ' L shapes copy two descriptions, three lengths and widths, and two story counts.
        For Each tmpLShape As LShape In theItem.LShapes
            Dim newLShape As New LShape()
            With tmpLShape
                With newLShape
                    .LShapeID = System.Guid.NewGuid.ToString
                    .SquareFootID = tmpSquareFoot.SquareFootID
                    .DescriptionA = tmpLShape.DescriptionA
                    .DescriptionB = tmpLShape.DescriptionB
                    .LengthA = tmpLShape.LengthA
                    .LengthB = tmpLShape.LengthB
                    .LengthC = tmpLShape.LengthC
                    .StoriesA = tmpLShape.StoriesA
                    .StoriesB = tmpLShape.StoriesB
                    .WidthA = tmpLShape.WidthA
                    .WidthB = tmpLShape.WidthB
                    .WidthC = tmpLShape.WidthC
                End With
            End With
            tmpSquareFoot.LShapes.add(newLShape)
        Next
        ' T shapes copy three descriptions, four lengths and widths, and three story counts.
        For Each tmpTShape As TShape In theItem.TShapes
            Dim newTShape As New TShape()
            With tmpTShape
                With newTShape
                    .TShapeID = System.Guid.NewGuid.ToString
                    .SquareFootID = tmpSquareFoot.SquareFootID
                    .DescriptionA = tmpTShape.DescriptionA
                    .DescriptionB = tmpTShape.DescriptionB
                    .DescriptionC = tmpTShape.DescriptionC
                    .LengthA = tmpTShape.LengthA
                    .LengthB = tmpTShape.LengthB
                    .LengthC = tmpTShape.LengthC
                    .LengthD = tmpTShape.LengthD
                    .StoriesA = tmpTShape.StoriesA
                    .StoriesB = tmpTShape.StoriesB
                    .StoriesC = tmpTShape.StoriesC
                    .WidthA = tmpTShape.WidthA
                    .WidthB = tmpTShape.WidthB
                    .WidthC = tmpTShape.WidthC
                    .WidthD = tmpTShape.WidthD
                End With
            End With
            tmpSquareFoot.TShapes.add(newTShape)
        Next
        ' U shapes copy the same fields as T shapes plus the inner length, width and stories.
        For Each tmpUShape As UShape In theItem.UShapes
            Dim newUShape As New UShape()
            With tmpUShape
                With newUShape
                    .UShapeID = System.Guid.NewGuid.ToString
                    .SquareFootID = tmpSquareFoot.SquareFootID
                    .DescriptionA = tmpUShape.DescriptionA
                    .DescriptionB = tmpUShape.DescriptionB
                    .DescriptionC = tmpUShape.DescriptionC
                    .LengthA = tmpUShape.LengthA
                    .LengthB = tmpUShape.LengthB
                    .LengthC = tmpUShape.LengthC
                    .LengthD = tmpUShape.LengthD
                    .StoriesA = tmpUShape.StoriesA
                    .StoriesB = tmpUShape.StoriesB
                    .StoriesC = tmpUShape.StoriesC
                    .WidthA = tmpUShape.WidthA
                    .WidthB = tmpUShape.WidthB
                    .WidthC = tmpUShape.WidthC
                    .WidthD = tmpUShape.WidthD
                    .InnerLength = tmpUShape.InnerLength
                    .InnerStories = tmpUShape.InnerStories
                    .InnerWidth = tmpUShape.InnerWidth
                End With
            End With
            tmpSquareFoot.UShapes.add(newUShape)
        Next
        ' NoShape entries carry a total square footage directly instead of dimensions, along with
        ' description and stories.
        For Each tmpNoShape As NoShape In theItem.NoShapes
            Dim newNoShape As New NoShape()
            With tmpNoShape
                With newNoShape
                    .NoShapeID = System.Guid.NewGuid.ToString
                    .SquareFootID = tmpSquareFoot.SquareFootID
                    .Description = tmpNoShape.Description
                    .TotalSqFt = tmpNoShape.TotalSqFt
                    .Stories = tmpNoShape.Stories
                End With
            End With
            tmpSquareFoot.NoShapes.add(newNoShape)
        Next
        ' The returned object shares no shape instances with theItem, so adding or removing shapes
        ' on one leaves the other's lists unchanged.
        Return tmpSquareFoot
    End Function

End Class
