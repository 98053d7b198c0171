''' <summary>
''' Typed list of LShape objects over CollectionBase; item casts on read and add returns the new
''' index.
''' </summary>
Public Class LShapeCollection
    Inherits System.Collections.CollectionBase


    Public Function item(ByVal index As Integer) As LShape
        Return CType(InnerList(index), LShape)
    End Function

    Public Function add(ByVal item As LShape) As Integer
        Return InnerList.Add(item)
    End Function

End Class
