''' <summary>
''' Typed list of ExteriorFinish objects over CollectionBase; item casts the stored element back and
''' add returns its index.
''' </summary>
Public Class ExteriorFinishCollection
    Inherits System.Collections.CollectionBase

    Public Sub New()

    End Sub

    Public Function item(ByVal index As Integer) As ExteriorFinish
        Return DirectCast(InnerList.Item(index), ExteriorFinish)
    End Function


    Public Function add(ByVal item As ExteriorFinish) As Integer
        Return InnerList.Add(item)
    End Function

End Class
