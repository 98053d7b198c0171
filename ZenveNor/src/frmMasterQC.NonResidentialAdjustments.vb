' Applies sprinkler and conveyance adjustments to the damage-item multipliers of a non-residential
' property, then rescales them. handleAdjustmentsNon calls getGroupID first, because every lookup
' after that is keyed by the shared GroupID. It appends the group's damage items to the shared
' workingDamageItems list. It then adds each matching factor's percentage to one item and finally
' divides every multiplier in the list by the combined increase.
Imports System.Data.SqlClient
Imports BELMETEC.CALMEVIO.BELMETEC
Imports System.Drawing.Printing
Imports System.Collections
Imports System.Reflection.Module
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinMaskedEdit
Imports Infragistics.Win.UltraWinTabControl
Imports Microsoft.Reporting.WinForms
Imports System.IO.File
Imports Infragistics.Shared

Partial Public Class frmMasterQC
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The theRow argument is not read here. All results are left in workingDamageItems and
    ''' GroupID, not returned.
    ''' </summary>
    Public Shared Sub handleAdjustmentsNon(ByVal theRow As DataRow, ByVal wProperty As TheProperty)
#Region "setup"
        Dim conveyCollection As BELMETEC.CALMEVIO.BELMETEC.ConveyanceFactorCollection
        Dim sprinklerCollection As BELMETEC.CALMEVIO.BELMETEC.SprinklerFactorCollection

        Dim totalChange As Double
        Dim multiplyAll As Double

        ' A property SprinklerID of 3 selects factor set 2. Every other value, including 0,
        ' selects set 1.
        Dim sprinklerID As Integer
        If wProperty.TheAdjustments.SprinklerID = 3 Then
            sprinklerID = 2
        Else
            sprinklerID = 1
        End If

        Dim conveyanceID As Integer = wProperty.TheAdjustments.ConveyanceID
        ' This call must come before the collection lookups, since they read the GroupID it sets.
        getGroupID(wProperty)

        totalChange = 0

        Dim damageItems As New BELMETEC.CALMEVIO.BELMETEC.DamageItemCollection
        damageItems = BELMETEC.CALMEVIO.BELMETEC.DamageItem.getDamageItemByGroupID(GroupID)
        ' Items are appended, so anything already in the shared list stays and is also rescaled at
        ' the end.
        For Each tempItem As BELMETEC.CALMEVIO.BELMETEC.DamageItem In damageItems
            workingDamageItems.Add(tempItem)
        Next

        sprinklerCollection = BELMETEC.CALMEVIO.BELMETEC.SprinklerFactor.getSprinklerFactors(sprinklerID, GroupID)
        If sprinklerCollection.Count > 0 Then
            For Each sprinklerFactor As BELMETEC.CALMEVIO.BELMETEC.SprinklerFactor In sprinklerCollection
                Dim y2 As Double = 0
                Dim z2_1 As Double
                Dim myIndex2 As Integer = -1
                Dim y2_1 As New BELMETEC.CALMEVIO.BELMETEC.DamageItem
                Dim z2_1Item As New BELMETEC.CALMEVIO.BELMETEC.DamageItem
                ' The factor's Damage is resolved to a DamageItem. The inner loop then keeps the
                ' index of the last list entry whose Damage matches it.
                y2_1 = BELMETEC.CALMEVIO.BELMETEC.DamageItem.getDamageID(sprinklerFactor.Damage)
                For Each workingItem2 As BELMETEC.CALMEVIO.BELMETEC.DamageItem In workingDamageItems
                    If workingItem2.Damage = y2_1.Damage Then
                        myIndex2 = workingDamageItems.LastIndexOf(workingItem2)
                    End If
                Next

                ' When no entry matches, the factor is skipped entirely, and its percentage is
                ' also left out of totalChange.
                If myIndex2 < 0 Then Continue For
                z2_1Item = workingDamageItems(myIndex2)
                z2_1 = z2_1Item.PercentMultiplier

                y2 = z2_1 + sprinklerFactor.Percentage
                z2_1Item.PercentMultiplier = y2
                workingDamageItems(myIndex2) = z2_1Item


                ' Only applied percentages count here, so the final divisor reflects exactly what
                ' was added.
                totalChange += sprinklerFactor.Percentage
            Next
        End If

        ' This loop works like the sprinkler loop, using the property's ConveyanceID unchanged.
        conveyCollection = BELMETEC.CALMEVIO.BELMETEC.ConveyanceFactor.getConveyanceFactors(conveyanceID, GroupID)
        If conveyCollection.Count > 0 Then
            For Each conveyFactor As BELMETEC.CALMEVIO.BELMETEC.ConveyanceFactor In conveyCollection
                Dim y3 As Double = 0
                Dim z3_1 As Double
                Dim myIndex3 As Integer = -1
                Dim y3_1 As New BELMETEC.CALMEVIO.BELMETEC.DamageItem
                Dim z3_1Item As New BELMETEC.CALMEVIO.BELMETEC.DamageItem
                y3_1 = BELMETEC.CALMEVIO.BELMETEC.DamageItem.getDamageID(conveyFactor.Damage)
                For Each workingItem3 As BELMETEC.CALMEVIO.BELMETEC.DamageItem In workingDamageItems
                    If workingItem3.Damage = y3_1.Damage Then
                        myIndex3 = workingDamageItems.LastIndexOf(workingItem3)
                    End If
                Next

                If myIndex3 < 0 Then Continue For
                z3_1Item = workingDamageItems(myIndex3)
                z3_1 = z3_1Item.PercentMultiplier
                y3 = z3_1 + conveyFactor.Percentage
                z3_1Item.PercentMultiplier = y3
                workingDamageItems(myIndex3) = z3_1Item


                totalChange += conveyFactor.Percentage
            Next
        End If
        ' For example, applied percentages of 10 and 5 give totalChange 15 and a factor of
        ' 100/115, about 0.8696. With no applied factors the factor is 1.
        multiplyAll = 100 / (100 + totalChange)
#End Region
        ' Using the example above, a multiplier of 20 becomes 17.39 after rounding to two
        ' decimals.
        For Each item1 As BELMETEC.CALMEVIO.BELMETEC.DamageItem In workingDamageItems
            item1.PercentMultiplier = Math.Round(item1.PercentMultiplier * multiplyAll, 2)
        Next
    End Sub
    ''' <summary>
    ''' GroupID is overwritten for each group found, so the last one wins. If no group is found, the
    ''' earlier GroupID stays.
    ''' </summary>
    Public Shared Sub getGroupID(ByVal wProperty As TheProperty)
        Dim ourGroups As New BELMETEC.CALMEVIO.BELMETEC.TheGroupCollection
        ourGroups = BELMETEC.CALMEVIO.BELMETEC.TheGroup.getGroupByStoriesIDAndUseID(wProperty.StoriesID, wProperty.StructureUseID)
        For Each ourGroup As BELMETEC.CALMEVIO.BELMETEC.TheGroup In ourGroups
            GroupID = ourGroup.GroupID
        Next
    End Sub

End Class
