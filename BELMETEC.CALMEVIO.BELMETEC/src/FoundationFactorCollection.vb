' Typed CollectionBase list of FoundationFactor objects. item casts by zero-based index, and add
' returns the position of the appended item.
imports System.Collections


Public Class FoundationFactorCollection
    Inherits CollectionBase

    Public Sub New()
    End Sub

    Public Function item(ByVal index As Integer) As FoundationFactor
        Return CType(Me.InnerList(index), FoundationFactor)
    End Function

    Public Function add(ByVal item As FoundationFactor) As Integer
        Return Me.InnerList.Add(item)
    End Function

End Class
