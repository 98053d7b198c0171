Partial Public NotInheritable Class frmSplashScreen

    ''' <summary>
    ''' Handles the splash form's Load event, raised once before it first appears.
    ''' </summary>
    Private Sub frmSplashScreen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If My.Application.Info.Title <> "" Then
        End If
    End Sub

End Class
