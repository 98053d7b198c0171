Imports System.Collections
''' <summary>
''' A typed list of Inspector objects built on CollectionBase.
''' </summary>
Public Class InspectorCollection
   Inherits CollectionBase
#Region "Constructor"
   Public Sub New()
   End Sub
#End Region

   ''' <summary>
   ''' Casts the stored element back to Inspector. An out-of-range index throws from InnerList.
   ''' </summary>
   Public Function item(ByVal index As Integer) As Inspector
       Return CType(Me.InnerList(index), Inspector)
   End Function

   ''' <summary>
   ''' Returns the zero-based position where the item was stored.
   ''' </summary>
   Public Function add(ByVal item As Inspector) As Integer
       Return Me.InnerList.Add(item)
   End Function
End Class
