''' <summary>
''' Typed list of RoofingFactor. add appends to the end and returns the new item's index.
''' </summary>
Public Class RoofingFactorCollection
    Inherits CollectionBase

    Public Function item(ByVal index As Int32) As RoofingFactor
        Return (CType(Me.InnerList.Item(index), RoofingFactor))
    End Function

    Public Function add(ByVal item As RoofingFactor) As Int32
        Dim index As Int32
        index = Me.InnerList.Add(item)
        Return (index)
    End Function

End Class
