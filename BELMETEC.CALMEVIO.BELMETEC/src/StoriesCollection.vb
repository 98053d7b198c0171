''' <summary>
''' CollectionBase list holding Stories objects; item casts back to Stories, and add returns the new
''' index.
''' </summary>
Public Class StoriesCollection
	Inherits CollectionBase
	Public Sub New()
		MyBase.New()
	End Sub

	Public Function item(ByVal index As Integer) As Stories
		Return CType(InnerList(index), Stories)
	End Function

	Public Function add(ByVal item As Stories) As Integer
		Return InnerList.Add(item)
	End Function
End Class
