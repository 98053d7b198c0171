' Typed list of Depreciation objects over CollectionBase; add returns the new item's index, item
' casts back.
Option Strict Off
Option Explicit On

Public Class TheDepreciationCollection
    Inherits CollectionBase
	Public Function item(ByVal index As Integer) As Depreciation
		item = CType(InnerList(index), Depreciation)
	End Function
	
	Public Function add(ByVal item As Depreciation) As Integer
		
		Return InnerList.Add(item)
		
	End Function
End Class
