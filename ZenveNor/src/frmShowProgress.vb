' A progress dialog whose callers set BannerText and message before showing it; Load copies them
' to the title and label, then setMaxSize, increment and updateMessage drive the bar and text.
Imports BELMETEC.Globals
Public Class frmShowProgress

    Public BannerText As String
    Public message As String
    Private Sub frmShowProgress_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = BannerText
        Me.Label1.Text = message
        Me.pbShowPercentage.Visible = True
        Me.pbShowPercentage.Minimum = 0
    End Sub
    Public Sub setMaxSize(ByVal max As Integer)
        Me.pbShowPercentage.Maximum = max
    End Sub

    Public Sub increment(ByVal increment As Integer)
        ' The running total must stay between 0 and the Maximum from setMaxSize, or the
        ' ProgressBar rejects the new Value.
        Me.pbShowPercentage.Value += increment
    End Sub
    Public Sub updateMessage(ByVal status As String)
        Me.Label1.Text = status
    End Sub
End Class
