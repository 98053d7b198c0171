''' <summary>
''' Typed list of StreetSuffix over CollectionBase; add returns the index used, and item casts back
''' and throws on bad indexes.
''' </summary>
Public Class StreetSuffixCollection
    Inherits CollectionBase

    Public Sub New()
        MyBase.New()
    End Sub

    Public Function item(ByVal index As Integer) As StreetSuffix
        Return CType(MyBase.InnerList.Item(index), StreetSuffix)
    End Function

    Public Function add(ByVal item As StreetSuffix) As Integer
        Return MyBase.InnerList.Add(item)
    End Function
End Class
