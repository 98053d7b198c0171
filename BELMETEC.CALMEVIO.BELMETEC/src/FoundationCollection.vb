' Typed CollectionBase list of Foundation objects. add appends through InnerList and returns the
' zero-based index, and item casts on read.
imports System.Collections


Public Class FoundationCollection
    Inherits CollectionBase

    Public Sub New()
    End Sub

    Public Function item(ByVal index As Integer) As Foundation
        Return CType(Me.InnerList(index), Foundation)
    End Function

    Public Function add(ByVal item As Foundation) As Integer
        Return Me.InnerList.Add(item)
    End Function

End Class
