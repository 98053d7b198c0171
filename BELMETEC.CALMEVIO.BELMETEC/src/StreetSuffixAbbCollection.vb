''' <summary>
''' Typed list of StreetSuffixAbb over CollectionBase: add returns the new index and item casts the
''' stored entry back.
''' </summary>
Public Class StreetSuffixAbbCollection
    Inherits CollectionBase

    Public Sub New()
        MyBase.New()
    End Sub

    Public Function item(ByVal index As Integer) As StreetSuffixAbb
        Return CType(MyBase.InnerList.Item(index), StreetSuffixAbb)
    End Function

    Public Function add(ByVal item As StreetSuffixAbb) As Integer
        Return MyBase.InnerList.Add(item)
    End Function
End Class
