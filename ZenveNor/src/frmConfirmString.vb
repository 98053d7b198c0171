''' <summary>
''' Used to confirm an action before doing it. 
''' </summary>
Public Class frmConfirmString
    Public BannerText As String
    Public theMessage As String
    Public theQuestion As String
    Public bt1Text As String
    Public bt2Text As String
    ''' <summary>
    ''' Holds "True", "False" or the marker text "Throw Error on purpose!"; it stays Nothing if the
    ''' form closes without a button click.
    ''' </summary>
    Public theResult As String
    Public btNullText As String

    Private Sub frmConfirm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = BannerText
        Me.lbMessage.Text = theMessage
        ' Unlike frmConfirm, the question keeps its own visible label here instead of being added
        ' to the message.
        Me.lbQuestion.Text = theQuestion

        Me.btYes.Text = bt1Text
        Me.btNo.Text = bt2Text
        ' Nothing hides the third button; any other value shows it, including empty text.
        If btNullText IsNot Nothing Then
            Me.btNull.Visible = True
            Me.btNull.Text = btNullText
        Else
            Me.btNull.Visible = False
            Me.btNull.Text = ""
        End If
    End Sub

    Private Sub btYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btYes.Click
        Me.theResult = "True"
        Me.Close()
    End Sub

    Private Sub btNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNo.Click
        ' The No button returns the marker text instead of "False" only when its caption is
        ' exactly "Address Suggestions"; any other caption gives "False".
        If Me.btNo.Text = "Address Suggestions" Then
            theResult = "Throw Error on purpose!"
        Else
            Me.theResult = "False"
        End If
        Me.Close()


    End Sub

    Private Sub btNull_Click(sender As Object, e As EventArgs) Handles btNull.Click
        ' A caption containing "close" or "Close" makes the third button act like No: "Close
        ' window" gives "False", while "Use old address" gives the marker text.
        If Me.btNull.Text.Contains("close") Or Me.btNull.Text.Contains("Close") Then
            Me.theResult = "False"
            Me.Close()
        Else
            Me.theResult = "Throw Error on purpose!"
            Me.Close()
        End If

    End Sub
End Class
