Option Explicit On
Imports System
Public Class AdjustmentsCollection
    Inherits CollectionBase

    ' ****************************************************************************************
    ' AdjustmentsCollection Class
    ' ****************************************************************************************
    '   METHODS
    '   ---------
    '   Public Function Item(ByVal index As Integer) As Adjustments
    '   Public Function Add(ByVal item As Adjustments) As Integer
    '
    ' ******************************  End Declarations ***************************************

    Public Sub New()
        'constructor
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Casts the stored item back to Adjustments. An index outside 0 to Count - 1 throws.
    ''' </summary>
    Public Function item(ByVal index As Integer) As Adjustments
        Return CType(InnerList.Item(index), Adjustments)
    End Function

    ''' <summary>
    ''' Appends without checking for duplicates or Nothing.
    ''' </summary>
    Public Function add(ByVal item As Adjustments) As Integer
        Return InnerList.Add(item)
    End Function

End Class
