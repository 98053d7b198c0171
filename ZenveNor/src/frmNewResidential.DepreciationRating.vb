' Keeps three drop-down lists from changing value under the mouse wheel, and converts between a
' depreciation value ID and its position in the rating drop-down. Each wheel handler passes the
' event to the form's own wheel handling and then marks it handled. The two conversion routines
' are exact inverses over IDs 3 to 9 and indexes 1 to 7.
Imports Microsoft.ApplicationBlocks.ExceptionManagement

Partial Public Class frmNewResidential
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Marking the event handled stops the combo box from moving its selection. The cast relies on
    ''' WinForms raising MouseWheel with a HandledMouseEventArgs.
    ''' </summary>
    Public Sub cbFirmZone_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbFirmZone.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim e As HandledMouseEventArgs = m
        e.Handled = True
    End Sub
    Public Sub cbFloodWay_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbFloodWay.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim e As HandledMouseEventArgs = m
        e.Handled = True
    End Sub

    Public Sub cbCustomeFields_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbCustomeFields.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim e As HandledMouseEventArgs = m
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Selects index ID minus 2, so ID 5 selects index 3. Any ID outside 3 to 9 leaves the current
    ''' selection unchanged.
    ''' </summary>
    Public Sub setSelectedIndexForRatingBasedOnValue()

        Select Case ThisAssessment.TheDepreciation.DepreciationValueID
            Case 3
                cbDepreciationRating.SelectedIndex = 1

            Case 4
                cbDepreciationRating.SelectedIndex = 2


            Case 5
                cbDepreciationRating.SelectedIndex = 3

            Case 6
                cbDepreciationRating.SelectedIndex = 4

            Case 7
                cbDepreciationRating.SelectedIndex = 5

            Case 8
                cbDepreciationRating.SelectedIndex = 6

            Case 9
                cbDepreciationRating.SelectedIndex = 7

        End Select
    End Sub
    ''' <summary>
    ''' Returns the inverse of the setter, index plus 2, so index 3 gives 5. Index 0, no selection
    ''' (-1) or any other index returns 0.
    ''' </summary>
    Public Function getSelectedIndexForRatingBasedOnValue() As Integer
        Dim thevalue As Integer = 0
        Select Case cbDepreciationRating.SelectedIndex
            Case 1
                thevalue = 3
            Case 2
                thevalue = 4
            Case 3
                thevalue = 5
            Case 4
                thevalue = 6
            Case 5
                thevalue = 7
            Case 6
                thevalue = 8
            Case 7
                thevalue = 9

        End Select

        Return thevalue

    End Function
    Public Delegate Sub delShowHelp(ByVal theDoc As String, ByVal thePage As String)
End Class
