''' <summary>
''' Holds Assignment objects in the inner list of CollectionBase; add returns the new item's
''' zero-based index, and item casts stored entries back to Assignment.
''' </summary>
Public Class AssignmentCollection
    Inherits System.Collections.CollectionBase

    Public Function item(ByVal index As Integer) As Assignment

        ' An index outside 0 to Count-1 throws ArgumentOutOfRangeException.
        Return CType(InnerList.Item(index), Assignment)


    End Function

    Public Function add(ByVal item As Assignment) As Integer
        Return InnerList.Add(item)
    End Function
End Class
