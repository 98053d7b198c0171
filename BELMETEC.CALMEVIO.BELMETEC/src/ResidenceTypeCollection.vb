''' <summary>
''' Typed list of ResidenceType. add appends to the end and returns the new item's index.
''' </summary>
Public Class ResidenceTypeCollection
    Inherits CollectionBase

    Public Function item(ByVal index As Int32) As ResidenceType
        Return (CType(Me.InnerList.Item(index), ResidenceType))
    End Function

    Public Function add(ByVal item As ResidenceType) As Int32
        Dim index As Int32
        index = Me.InnerList.Add(item)
        Return (index)
    End Function

End Class
