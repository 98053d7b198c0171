' Typed list of AssessmentPreview over CollectionBase: add returns the new index and item casts
' back, with Option Strict On requiring that explicit CType.
Option Strict On
Option Explicit On 

Public Class AssessmentPreviewCollection
    Inherits CollectionBase

    Public Sub New()
        MyBase.New()
    End Sub
    Public Function item(ByVal index As Integer) As AssessmentPreview
        Return CType(Me.InnerList.Item(index), AssessmentPreview)
    End Function
    Public Function add(ByVal item As AssessmentPreview) As Integer
        Return Me.InnerList.Add(item)
    End Function
End Class
