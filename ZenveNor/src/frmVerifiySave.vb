''' <summary>
''' Asked when an assessment with unsaved changes is closed. SaveValue is True when the user
''' chooses to save; closing the window any other way reads as No.
''' </summary>
Public Class frmVerifiySave
    Public SaveValue As Boolean

    Private Sub btYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btYes.Click
        Me.SaveValue = True
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNo.Click
        Me.SaveValue = False
        Me.DialogResult = DialogResult.No
    End Sub
End Class
