Imports System.windows.forms
Imports Microsoft.ApplicationBlocks.ExceptionManagement
Imports System.Data.SqlClient
Imports System.io

''' <summary>
''' Lets the user point the application at an existing server database file and saves that file's
''' full path as the server connection string.
''' </summary>
Public Class frmMapMyServer
    Public theDBInfo As BELMETEC.CALMEVIO.BELMETEC.DataBaseInfo
    Public ServerFileLocation As String
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        theDBInfo = frmMDIParent.theDataBase
        Me.Cursor = Cursors.WaitCursor
        'Build and display the dialog.  This will suspend the application until closed.
        Dim result As System.Windows.Forms.DialogResult = OpenFileDialog1.ShowDialog()

        If result = System.Windows.Forms.DialogResult.OK AndAlso OpenFileDialog1.FileName <> "" Then
            ServerFileLocation = System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName)
            lbPath.Text = ServerFileLocation
            lbPath.Visible = True
            Button2.Visible = True
        End If

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Ok does nothing until a file has been chosen.
        If ServerFileLocation = "" Then Exit Sub

        ' Directory plus file name gives back the chosen file's full path, for example "X:\share"
        ' + "\" + "data.mdb".
        theDBInfo.ServerConnectionString = System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName) + "\" + System.IO.Path.GetFileName(OpenFileDialog1.FileName)

        'update or insert the server info
        'if the info already exists on this machine update the local server path
        'if the info does not exist insert the info into the local database
        BELMETEC.CALMEVIO.BELMETEC.DataBaseInfoDB.setSeverPath(theDBInfo)
        ' Handing the object back to the parent makes the rest of the application use the new
        ' path.
        frmMDIParent.theDataBase = theDBInfo

        Me.Close()
    End Sub

End Class
