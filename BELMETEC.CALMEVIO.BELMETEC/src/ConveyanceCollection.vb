''' <summary>
''' Typed list of Conveyance over CollectionBase; item casts the entry at a zero-based index, and
''' add returns its index.
''' </summary>
Public Class ConveyanceCollection
    Inherits CollectionBase

    Public Sub New()
    End Sub

    Public Function item(ByVal index As Integer) As Conveyance
        Return CType(InnerList(index), Conveyance)
    End Function

    Public Function add(ByVal item As Conveyance) As Integer
        Return InnerList.Add(item)
    End Function

End Class
