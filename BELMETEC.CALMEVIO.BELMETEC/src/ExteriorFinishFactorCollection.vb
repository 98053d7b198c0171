''' <summary>
''' Typed list of ExteriorFinishFactor objects over CollectionBase; item casts the stored element
''' back, and add returns its new index.
''' </summary>
Public Class ExteriorFinishFactorCollection
    Inherits System.Collections.CollectionBase

    Public Sub New()

    End Sub

    Public Function item(ByVal index As Integer) As ExteriorFinishFactor
        Return DirectCast(InnerList.Item(index), ExteriorFinishFactor)
    End Function


    Public Function add(ByVal item As ExteriorFinishFactor) As Integer
        Return InnerList.Add(item)
    End Function

End Class
