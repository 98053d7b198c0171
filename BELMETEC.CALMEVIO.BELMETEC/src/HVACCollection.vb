' Typed CollectionBase list of HVAC objects. add returns the new zero-based index, and item casts
' on read.
imports System.Collections


Public Class HVACCollection
    Inherits CollectionBase

    Public Sub New()
    End Sub

    Public Function item(ByVal index As Integer) As HVAC
        Return CType(Me.InnerList(index), HVAC)
    End Function

    Public Function add(ByVal item As HVAC) As Integer
        Return Me.InnerList.Add(item)
    End Function

End Class
