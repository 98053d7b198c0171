''' <summary>
''' Typed list of Roofing. add appends to the end and returns the new item's index.
''' </summary>
Public Class RoofingCollection
    Inherits CollectionBase

    Public Function item(ByVal index As Int32) As Roofing
        Return (CType(Me.InnerList.Item(index), Roofing))
    End Function

    Public Function add(ByVal item As Roofing) As Int32
        Dim index As Int32
        index = Me.InnerList.Add(item)
        Return (index)
    End Function

End Class
