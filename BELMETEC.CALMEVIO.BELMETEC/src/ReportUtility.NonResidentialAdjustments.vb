' Adjusts the percentage share of each damage item in a property's group and tidies the totals.
' handleAdjustmentsNon first looks up the group. It then appends that group's damage items to the
' shared workingDamageItems list and adds sprinkler and conveyance factor percentages to matching
' items. Finally it scales every item so the shares return toward a total of 100. checkForRounding
' works on a list it is given: it rounds shares to one decimal and uses the private
' percentAdjustment helper to rescale them. getSecondImageImage picks a report photo and is
' independent of the rest.
Imports System.Data
Imports System.Data.OleDb
Imports ICSharpCode.SharpZipLib.Zip
Imports System.IO
Imports System.Math

Partial Public Class ReportUtility
    Inherits DataAccess

    ''' <summary>
    ''' Nothing is returned; results land in the shared workingDamageItems list. That list is
    ''' appended to, not cleared, so any items already in it are scaled together with the new ones.
    ''' </summary>
    Public Shared Sub handleAdjustmentsNon(ByVal theRow As DataRow, ByVal wProperty As TheProperty)
        Dim sprinklerID, conveyanceID, theIndex, theConveyanceIndex As Int32
        Dim percentAdjustment, lowAmount, remainder As Double
        Dim sumPercentage, dPercentMult As Double
        Dim highDam, lowDam As DamageItem
        Dim conveyanceFactors As ConveyanceFactorCollection
        Dim sprinklerFactors As SprinklerFactorCollection

        ' Both adjustment IDs are shifted down by one before the factor lookups, so a stored ID of
        ' 1 is queried as 0.
        sprinklerID = wProperty.TheAdjustments.SprinklerID - 1
        conveyanceID = wProperty.TheAdjustments.ConveyanceID - 1

        ' Sets the shared GroupID that the damage and factor lookups below read, so it has to run
        ' before them.
        Call getGroupID(wProperty)

        sumPercentage = 0
        Dim damItems As New DamageItemCollection
        damItems = DamageItem.getDamageItemByGroupID(GroupID)

        ' The group's items go after whatever the working list already holds.
        For Each ditem As DamageItem In damItems
            workingDamageItems.Add(ditem)
        Next


        Dim sprinklerFactor As SprinklerFactor
        sprinklerFactors = SprinklerFactor.getSprinklerFactors(sprinklerID, GroupID)
        If sprinklerFactors.Count > 0 Then
            For Each sprinklerFactor In sprinklerFactors
                Dim damItem As New DamageItem
                Dim totalPercent As Double = Nothing
                Dim tempDam As New DamageItem
                ' Resolves the factor's damage to a DamageItem whose Damage text is matched
                ' against the working list below.
                tempDam = DamageItem.getDamageID(sprinklerFactor.Damage)
                ' Keeps the position of the last match. If nothing matches, the factor is skipped.
                theIndex = -1
                For Each damItem In workingDamageItems
                    If damItem.Damage = tempDam.Damage Then
                        theIndex = workingDamageItems.LastIndexOf(damItem)
                    End If
                Next
                If theIndex < 0 Then Continue For
                damItem = DirectCast(workingDamageItems.Item(theIndex), DamageItem)
                dPercentMult = damItem.PercentMultiplier
                ' The factor adds on top of the item's current share. For example, 60 plus a
                ' factor of 25 gives 85.
                totalPercent = dPercentMult + sprinklerFactor.Percentage
                damItem.PercentMultiplier = totalPercent
                workingDamageItems(theIndex) = damItem
                ' Only applied factors are counted, so the scaling step below removes exactly what
                ' was added.
                sumPercentage += sprinklerFactor.Percentage
            Next
        End If

        Dim conveyanceFactor As ConveyanceFactor

        conveyanceFactors = ConveyanceFactor.getConveyanceFactors(conveyanceID, GroupID)
        If conveyanceFactors.Count > 0 Then
            ' Works like the sprinkler pass, so one item can receive both a sprinkler and a
            ' conveyance percentage.
            For Each conveyanceFactor In conveyanceFactors
                Dim damItem As New DamageItem
                Dim totalPercent As Double = Nothing
                Dim tempDam As New DamageItem
                tempDam = DamageItem.getDamageID(conveyanceFactor.Damage)
                theConveyanceIndex = -1
                For Each damItem In workingDamageItems
                    If damItem.Damage = tempDam.Damage Then
                        theConveyanceIndex = workingDamageItems.LastIndexOf(damItem)
                    End If
                Next
                If theConveyanceIndex < 0 Then Continue For
                damItem = DirectCast(workingDamageItems.Item(theConveyanceIndex), DamageItem)
                dPercentMult = damItem.PercentMultiplier
                totalPercent = dPercentMult + conveyanceFactor.Percentage
                damItem.PercentMultiplier = totalPercent
                workingDamageItems(theConveyanceIndex) = damItem
                sumPercentage += conveyanceFactor.Percentage
            Next
        End If

        ' If the shares summed to 100 before the factors, this brings them back to 100. Shares 60
        ' and 40 with a sprinkler factor of 25 on the first become 85 and 40. The sum is 25, so
        ' the multiplier is 100 / 125 = 0.8, giving 68 and 32. With no factors the multiplier is
        ' 1.
        percentAdjustment = 100 / (100 + sumPercentage)

        highDam = New DamageItem
        lowDam = New DamageItem

        lowAmount = 0
        For Each ditem As DamageItem In workingDamageItems
            ditem.PercentMultiplier = ditem.PercentMultiplier * percentAdjustment
            lowAmount = lowAmount + ditem.PercentMultiplier
            ' DamageID compared with Nothing means 0, so the first item seeds each tracker.
            ' highDam keeps the smallest scaled share and lowDam the largest; strict comparisons
            ' keep the earlier item on ties.
            If highDam.DamageID = Nothing Then
                highDam = ditem
            Else
                If ditem.PercentMultiplier < highDam.PercentMultiplier Then
                    highDam = ditem
                End If
            End If


            If lowDam.DamageID = Nothing Then
                lowDam = ditem
            Else
                If ditem.PercentMultiplier > lowDam.PercentMultiplier Then
                    lowDam = ditem
                End If
            End If

        Next

        ' The gap between the scaled total and 100 is usually floating-point noise. For example, a
        ' total of 99.999 leaves 0.001.
        remainder = 100 - lowAmount
        ' A total of exactly 100 leaves every share as scaled.
        If remainder <> 0 Then
            If remainder < 0 Then
                lowDam.PercentMultiplier = lowDam.PercentMultiplier - remainder
                For Each ditem As DamageItem In workingDamageItems
                    If ditem.DamageID = lowDam.DamageID Then
                        ditem = lowDam
                    End If
                Next
            ElseIf remainder > 0 Then
                ' A shortfall is added to the smallest share found in the loop above.
                highDam.PercentMultiplier = highDam.PercentMultiplier + remainder
                For Each ditem As DamageItem In workingDamageItems
                    If ditem.DamageID = highDam.DamageID Then
                        ditem = highDam
                    End If
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each group returned overwrites GroupID, so the last one wins; if none is returned, GroupID
    ''' keeps its previous value.
    ''' </summary>
    Public Shared Sub getGroupID(ByVal wProperty As TheProperty)

        Dim theGroupCollection As New TheGroupCollection
        Dim theGroup As TheGroup

        theGroupCollection = TheGroup.getGroupByStoriesIDAndUseID(wProperty.StoriesID, wProperty.StructureUseID)

        For Each theGroup In theGroupCollection
            GroupID = theGroup.GroupID
        Next

    End Sub

    ''' <summary>
    ''' Returns the path of the first attachment that is not flagged DisplayDefault and whose path
    ''' ends in JPG in any letter case. Otherwise it returns ImageNotAvailable.jpg under the
    ''' application folder. Only the last three characters are checked, so a .jpeg path does not
    ''' match, and a path shorter than three characters makes Substring throw.
    ''' </summary>
    Public Shared Function getSecondImageImage(ByVal AssessmentID As String) As String
        Dim descPhotos As PhotoOperationCollection
        getSecondImageImage = My.Application.Info.DirectoryPath & "\Images\ImageNotAvailable.jpg"
        descPhotos = New PhotoOperationCollection
        descPhotos = PhotoOperation.getAttachments(AssessmentID)
        Dim imageExt As String
        For Each descP As PhotoOperation In descPhotos
            If descP.DisplayDefault = True Then
                Continue For
            End If
            imageExt = descP.Path.Substring(descP.Path.Length - 3, 3)
            If imageExt.ToUpper = "JPG" Then
                getSecondImageImage = descP.Path
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Rounds every share to one decimal. When there is more than one item, it scales the shares
    ''' until their total is within 0.3 of 100 or stops changing, then moves the last difference
    ''' onto the largest share.
    ''' </summary>
    Public Shared Function checkForRounding(ByVal workingDamageItems As ArrayList) As ArrayList
        Dim totalPercent As Double
        For Each dam As DamageItem In workingDamageItems
            dam.PercentMultiplier = Round(dam.PercentMultiplier, 1)
        Next
        If workingDamageItems.Count > 1 Then
            Dim theDiff, lastDiff As Double


            'add all percentages together

            Dim theLowAmount, theHighAmount As Double

            Dim lowDam, highDam As Int32
            theDiff = 0
            ' percentAdjustment is a private instance method, so an instance is created only to
            ' call it.
            Dim adjustments As New ReportUtility
            For i As Int32 = 0 To workingDamageItems.Count - 1
                totalPercent += workingDamageItems.Item(i).PercentMultiplier
            Next
            ' Rounding to two decimals strips floating-point noise from the sum. Three shares of
            ' 33.4 then give exactly 0.2.
            theDiff = Round(totalPercent - 100, 2)
            totalPercent = 0
            If theDiff <> 0 Then
                If theDiff > 0 Then
                    totalPercent = 0
                    ' theHighAmount starts at 0 and is not reset between passes, so highDam moves
                    ' only when a share exceeds every share seen before.
                    theHighAmount = Nothing
                    'remove percent from damage items until the total is 100
                    Call adjustments.percentAdjustment(theDiff, workingDamageItems)

                    For i As Int32 = 0 To workingDamageItems.Count - 1
                        totalPercent += workingDamageItems.Item(i).PercentMultiplier
                        If theHighAmount < workingDamageItems.Item(i).PercentMultiplier Then
                            highDam = i
                            theHighAmount = workingDamageItems.Item(i).PercentMultiplier
                        End If
                    Next
                    theDiff = Round(totalPercent - 100, 2)
                    ' Each pass removes a proportional slice of the difference. The loop stops
                    ' once the difference is below 0.3 either way, or when a pass leaves it as it
                    ' was (slices that round away at one decimal).
                    Do While (theDiff >= 0.3 Or theDiff <= -0.3) And theDiff <> lastDiff
                        lastDiff = theDiff
                        Call adjustments.percentAdjustment(theDiff, workingDamageItems)
                        totalPercent = 0
                        For i As Int32 = 0 To workingDamageItems.Count - 1
                            totalPercent += workingDamageItems.Item(i).PercentMultiplier
                            If theHighAmount < workingDamageItems.Item(i).PercentMultiplier Then
                                highDam = i
                                theHighAmount = workingDamageItems.Item(i).PercentMultiplier
                            End If
                        Next
                        theDiff = Round(totalPercent - 100, 2)
                    Loop
                    ' Example: three shares of 33.4 total 100.2, a difference of 0.2. One scaling
                    ' pass turns each into 33.3, for a total of 99.9 and a difference of -0.1, so
                    ' the loop is skipped. The largest share, at index 0, becomes 33.3 + 0.1 =
                    ' 33.4, and the total is 100.0. Format yields a string that converts back to a
                    ' number on assignment.
                    workingDamageItems.Item(highDam).PercentMultiplier = Format(CDbl(workingDamageItems.Item(highDam).PercentMultiplier) - theDiff, "0.0")
                Else
                    theLowAmount = 0
                    totalPercent = 0
                    'remove percent from damage items until the total is 100
                    Call adjustments.percentAdjustment(theDiff, workingDamageItems)

                    For i As Int32 = 0 To workingDamageItems.Count - 1
                        totalPercent += workingDamageItems.Item(i).PercentMultiplier
                        ' lowDam, like highDam in the other branch, ends on the index of the
                        ' largest share; the first one wins on ties.
                        If theLowAmount < workingDamageItems.Item(i).PercentMultiplier Then
                            lowDam = i
                            theLowAmount = workingDamageItems.Item(i).PercentMultiplier
                        End If
                    Next
                    theDiff = Round(totalPercent - 100, 2)
                    Do While (theDiff >= 0.3 Or theDiff <= -0.3) And theDiff <> lastDiff
                        lastDiff = theDiff
                        totalPercent = 0
                        Call adjustments.percentAdjustment(theDiff, workingDamageItems)
                        For i As Int32 = 0 To workingDamageItems.Count - 1
                            totalPercent += workingDamageItems.Item(i).PercentMultiplier
                            If theLowAmount < workingDamageItems.Item(i).PercentMultiplier Then
                                lowDam = i
                                theLowAmount = workingDamageItems.Item(i).PercentMultiplier
                            End If
                        Next
                        theDiff = Round(totalPercent - 100, 2)
                    Loop
                    ' Subtracting a negative difference raises the share. For example, a total of
                    ' 99.9 gives -0.1, and a share of 33.3 becomes 33.4.
                    workingDamageItems.Item(lowDam).PercentMultiplier = Format(CDbl(workingDamageItems.Item(lowDam).PercentMultiplier) - theDiff, "0.0")
                End If
            End If
        End If
        Return workingDamageItems

    End Function

    ''' <summary>
    ''' Scales each share by (1 - theDiff / 100) and rounds to one decimal. For
    ''' example, a difference of 2 turns a share of 30 into 29.4. Always returns True.
    ''' </summary>
    Private Function percentAdjustment(ByVal theDiff As Double, ByVal workingDamageItems As ArrayList) As Object
        For i As Int32 = 0 To workingDamageItems.Count - 1
            Dim highAmount, theNum As Double
            highAmount = 0
            theNum = 0
            ' Each share shrinks by theDiff percent of itself, and a negative difference raises
            ' it; for example, -2 turns 30 into 30.6. Small changes can round away: 0.2 on a share
            ' of 5 gives 4.99, which formats back to 5.0. This is why the caller's loop can stop
            ' changing.
            highAmount = (theDiff * (workingDamageItems.Item(i).PercentMultiplier / 100))
            theNum = workingDamageItems.Item(i).PercentMultiplier - highAmount
            theNum = Format(theNum, "0.0")
            workingDamageItems.Item(i).PercentMultiplier = theNum
        Next
        Return True
    End Function

End Class
