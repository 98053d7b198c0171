''' <summary>
''' CollectionBase list holding State objects; item casts back to State, and add returns the new
''' index.
''' </summary>
Public Class StateCollection
	Inherits CollectionBase
	Public Sub New()
		MyBase.New()
	End Sub

	Public Function item(ByVal index As Integer) As State
		Return CType(InnerList(index), State)
	End Function

	Public Function add(ByVal item As State) As Integer
		Return InnerList.Add(item)
	End Function
End Class
