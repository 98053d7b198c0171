''' <summary>
''' Typed list of AssessmentOverride over CollectionBase: add returns the new index, and item casts
''' back, throwing on an out-of-range index.
''' </summary>
Public Class AssessmentOverrideCollection
    Inherits CollectionBase

    Public Sub New()
        MyBase.New()
    End Sub
    Public Function item(ByVal index As Integer) As AssessmentOverride
        Return CType(Me.InnerList.Item(index), AssessmentOverride)
    End Function
    Public Function add(ByVal item As AssessmentOverride) As Integer
        Return Me.InnerList.Add(item)
    End Function
End Class
