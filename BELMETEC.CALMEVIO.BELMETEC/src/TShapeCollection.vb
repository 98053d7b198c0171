''' <summary>
''' Typed list of TShape over CollectionBase: add appends and returns the new index, and item casts
''' back to TShape.
''' </summary>
Public Class TShapeCollection
    Inherits System.Collections.CollectionBase
    Public Function item(ByVal index As Integer) As TShape
        Return CType(InnerList.Item(index), TShape)
    End Function
    Public Function add(ByVal item As TShape) As Integer
        Return InnerList.Add(item)
    End Function
End Class
