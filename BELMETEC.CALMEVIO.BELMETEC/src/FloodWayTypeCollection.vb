' Typed list of FloodWayType objects built on CollectionBase. item casts the entry at a zero-based
' index, and add returns the new item's position.
imports System.Collections


Public Class FloodWayTypeCollection
    Inherits CollectionBase

    Public Sub New()
    End Sub

    Public Function item(ByVal index As Integer) As FloodWayType
        Return CType(Me.InnerList(index), FloodWayType)
    End Function

    Public Function add(ByVal item As FloodWayType) As Integer
        Return Me.InnerList.Add(item)
    End Function

End Class
