''' <summary>
''' Typed list of Assessment objects over CollectionBase: add appends and returns the new index, and
''' item casts the entry at an index back to Assessment.
''' </summary>
Public Class AssessmentCollection
    Inherits System.Collections.CollectionBase
#Region "Let's make it look like a object - means you can just get the object you want"
    Public Function item(ByVal index As Integer) As Assessment
        Return CType(InnerList.Item(index), Assessment)
    End Function

    Public Function add(ByVal item As Assessment) As Integer
        Return InnerList.Add(item)
    End Function
#End Region
End Class
