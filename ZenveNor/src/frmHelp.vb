''' <summary>
''' Shows where the manual page is and hands the document to the system's PDF viewer; there is no
''' PDF control here. frmMDIParent.openHelpPDF finds it by Name and sets sourcePath
''' ("...\Documentation\x.pdf#Page=n") before Show.
''' </summary>
Public Class frmHelp
    Public sourcePath As String
    Private theFile As String
    Private thePage As String = "1"

    Private Sub frmHelp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim parts() As String = Split(sourcePath & "", "#Page=")
        theFile = parts(0).Replace("\"c, IO.Path.DirectorySeparatorChar)
        If parts.Length > 1 Then thePage = parts(1)
        Me.Text = "User's Manual - Page " & thePage
        lnkDocument.Text = theFile & "  (page " & thePage & ")"
        openDocument()
    End Sub

    Private Sub lnkDocument_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDocument.LinkClicked
        openDocument()
    End Sub

    ''' <summary>
    ''' A missing file or a missing viewer is reported on the form, and the error is logged.
    ''' </summary>
    Private Sub openDocument()
        Try
            If Not IO.File.Exists(theFile) Then
                lblNote.Text = "The manual was not found."
            Else
                System.Diagnostics.Process.Start("xdg-open", """" & theFile & """")
                lblNote.Text = "The manual was opened in the PDF viewer; go to page " & thePage & "."
            End If
        Catch ex As Exception
            Dim info As New System.Collections.Specialized.NameValueCollection
            info.Add("Form Name", Me.Name)
            info.Add("Date / Time", Now())
            info.Add("Stack Trace", ex.StackTrace)
            info.Add("The Source", ex.Source)
            ErrorWriter.Publish(ex, info)
            lblNote.Text = "No PDF viewer could be started; open the file above at page " & thePage & "."
        End Try
    End Sub
End Class
