''' <summary>
''' A typed list of OutputSummary objects over CollectionBase: add returns the new index, and item
''' casts back by position.
''' </summary>
Public Class TheOutputSummaryCollection : Inherits System.Collections.CollectionBase

    Public Sub New()

    End Sub

    Public Function item(ByVal index As Integer) As OutputSummary

        Return DirectCast(Me.InnerList(index), OutputSummary)

    End Function

    Public Function add(ByVal item As OutputSummary) As Integer

        Return Me.InnerList.Add(item)

    End Function

End Class
