' Typed wrapper over CollectionBase's untyped list: item casts each element back to ZipCodeInfo,
' and add returns the new index.
Imports System
Public Class ZipCodeInfoCollection
    Inherits CollectionBase

    Sub New()
        MyBase.New()
    End Sub


    Function item(ByVal index As Integer) As ZipCodeInfo
        Return CType(MyBase.InnerList(index), ZipCodeInfo)
    End Function

    Function add(ByVal item As ZipCodeInfo) As Integer
        Return MyBase.InnerList.Add(item)
    End Function

End Class
