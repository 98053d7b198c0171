' Finds a group ID from a story count and a structure use, then gathers that group's damage items
' into an ArrayList.
Imports System.Data.SqlClient
Imports ZenveNor.General

Partial Public Class frmNewBulkEditor
    Inherits System.Windows.Forms.Form

    Private Function getGroupID(ByVal stories As Integer, ByVal structureUse As Integer) As Integer
        Dim theGroupID As Integer
        Dim theGroupCollection As New BELMETEC.CALMEVIO.BELMETEC.TheGroupCollection
        theGroupCollection = BELMETEC.CALMEVIO.BELMETEC.TheGroup.getGroupByStoriesIDAndUseID(stories, structureUse)
        ' Each pass overwrites theGroupID, so the last group in the collection wins; with no match
        ' the loop never runs and 0, the Integer default, is returned.
        For Each aTheGroup As BELMETEC.CALMEVIO.BELMETEC.TheGroup In theGroupCollection
            theGroupID = aTheGroup.GroupID
        Next
        Return theGroupID
    End Function
    'fills an array list with damage item objects
    Private Function populateDamageItemsNonRes(ByVal groupID As Integer, ByVal replacementCost As Double) As ArrayList
        Dim damageItemList As New ArrayList
        Dim damageItemColl As BELMETEC.CALMEVIO.BELMETEC.DamageItemCollection
        damageItemColl = BELMETEC.CALMEVIO.BELMETEC.DamageItem.getDamageItemByGroupID(groupID)

        ' Items keep the collection's enumeration order; an empty collection gives an empty
        ' ArrayList, not Nothing.
        For Each aDamageItem As BELMETEC.CALMEVIO.BELMETEC.DamageItem In damageItemColl
            damageItemList.Add(aDamageItem)
        Next
        Return damageItemList
    End Function
End Class
