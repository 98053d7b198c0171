''' <summary>
''' CollectionBase list holding Story objects; item casts back to Story, and add returns the new
''' index.
''' </summary>
Public Class StoryCollection
	Inherits CollectionBase
	Public Sub New()
		MyBase.New()
	End Sub

	Public Function item(ByVal index As Integer) As Story
		Return CType(InnerList(index), Story)
	End Function

	Public Function add(ByVal item As Story) As Integer
		Return InnerList.Add(item)
	End Function
End Class
