''' <summary>
''' Typed list of ConveyanceFactor over CollectionBase; item casts the entry at a zero-based index,
''' and add returns its index.
''' </summary>
Public Class ConveyanceFactorCollection
    Inherits CollectionBase

    Public Sub New()
    End Sub

    Public Function item(ByVal index As Integer) As ConveyanceFactor
        Return CType(InnerList(index), ConveyanceFactor)
    End Function

    Public Function add(ByVal item As ConveyanceFactor) As Integer
        Return InnerList.Add(item)
    End Function

End Class
