#Region "County Class"
#Region "County Type Definition"

'brief = Collection of County objeccts
Public Class CountyCollection
  'Inherits from System Collection Base
  Inherits CollectionBase

  Public Sub New()
    MyBase.New()
  End Sub

  'This References the current item in the collection that the key matches. 
  Public Function item(ByVal index As Integer) As County
    ' Index is zero based. An index outside 0 to Count - 1 throws, because InnerList is an
    ' ArrayList.
    Return CType(Me.InnerList.Item(index), County)
  End Function

  'This method has the purpose of adding a County Object to the Collection
  Public Function add(ByVal item As County) As Integer
    Return Me.InnerList.Add(item)
  End Function


End Class

#End Region
#End Region
