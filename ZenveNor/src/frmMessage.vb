' Shows a caller-supplied title and message in a simple dialog that closes on OK. Callers set the
' public fields before showing the form, because Load copies them into the caption and the text
' box.
Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinGrid
Imports BELMETEC.CALMEVIO.BELMETEC
Imports BELMETEC.CALMEVIO.DB.AccessDB

Public Class frmMessage
   Public BannerText As String
   Public theMessage As String
   Public OverridePosition As Boolean


   Private Sub frmMessage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

      Me.Text = Me.BannerText

      Me.tbMessage.Text = Me.theMessage

      Me.Label1.Focus()

      If Me.OverridePosition = True Then
         Me.StartPosition = FormStartPosition.CenterScreen
      End If
   End Sub


   Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
      Me.Close()
   End Sub
End Class
