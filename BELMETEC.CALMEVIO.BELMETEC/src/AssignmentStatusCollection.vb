''' <summary>
''' Typed list of AssignmentStatus over CollectionBase: item casts the entry at a zero-based index,
''' and add returns the new entry's index.
''' </summary>
Public Class AssignmentStatusCollection
    Inherits CollectionBase

    Public Sub New()
    End Sub

    Public Function item(ByVal index As Integer) As AssignmentStatus
        Return CType(InnerList(index), AssignmentStatus)
    End Function

    Public Function add(ByVal item As AssignmentStatus) As Integer
        Return InnerList.Add(item)
    End Function

End Class
