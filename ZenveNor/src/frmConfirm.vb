''' <summary>
''' Used to confirm an action before doing it. 
''' </summary>
Public Class frmConfirm
    ''' <summary>
    ''' The caller sets these public fields before showing the form, and Load copies them onto the
    ''' title bar, the labels and the buttons.
    ''' </summary>
    Public BannerText As String
    Public theMessage As String
    Public theQuestion As String
    Public bt1Text As String
    Public bt2Text As String
    ''' <summary>
    ''' The caller reads this after the form closes; it stays False unless the Yes button set it to
    ''' True.
    ''' </summary>
    Public theResult As Boolean
    ''' <summary>
    ''' Leaving this as Nothing hides the third button; any other value shows it, even empty text.
    ''' </summary>
    Public btNullText As String

    Private Sub frmConfirm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = BannerText
        Me.lbMessage.Text = theMessage
        Me.lbQuestion.Text = theQuestion
        ' The question is added to the end of the message label and its own label is hidden, so
        ' both appear as one block of text.
        Me.lbMessage.Text += Me.lbQuestion.Text
        lbQuestion.Visible = False
        Me.btYes.Text = bt1Text
        Me.btNo.Text = bt2Text
        'BA-289 Add third button to accept an old or duplicate address
        If btNullText IsNot Nothing Then
            Me.btNull.Visible = True
            Me.btNull.Text = btNullText
        Else
            Me.btNull.Visible = False
            Me.btNull.Text = ""
        End If
    End Sub

    Private Sub btYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btYes.Click
        Me.theResult = True
        Me.Close()
    End Sub

    Private Sub btNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNo.Click
        Me.theResult = False
        Me.Close()
    End Sub

    Private Sub btNull_Click(sender As Object, e As EventArgs) Handles btNull.Click
        ' This text is not a Boolean value, so the implicit conversion raises an exception and
        ' Close is never reached.
        Me.theResult = "Throw Error on purpose!"
        Me.Close()
    End Sub
End Class
