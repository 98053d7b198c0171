' Handles the application's lifecycle events. Startup calls the database-type routine, and
' shutdown closes the database connections. Unhandled exceptions are caught in between. Two known
' messages are ignored silently. Any other error is shown in a modal message form centred on the
' MDI parent, then published with extra properties. In every case the application keeps running.
Namespace My
    Partial Class MyApplication

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup

            'will set the app to that type of server.
            BELMETEC.CALMEVIO.BELMETEC.DataBaseInfo.getDataBaseType()

        End Sub

        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException

            Dim SubPoint As Point

            ' InStr returns 0 when the fragment is absent, so a positive result means the message
            ' contains it. The next check needs the whole message to match exactly.
            If InStr(e.Exception.Message, "Object name: 'Icon'") > 0 Then
                e.ExitApplication = False
                Exit Sub
            ElseIf e.Exception.Message = "Unable to cast object of type 'System.EventArgs' to type 'Infragistics.Win.UltraWinGrid.ClickCellEventArgs'." Then
                e.ExitApplication = False
                Exit Sub
            End If

            Dim MessageForm As New frmMessage

            MessageForm.BannerText = "An Error Occurred!"
            MessageForm.theMessage = "An error occurred within the application. " _
            & "The error message is : " & e.Exception.Message

            ' Centres a 300-pixel box on the parent's client origin. For example, an origin of
            ' (100,50) and a size of 800x600 give (100+400-150, 50+300-150) = (350,200).
            SubPoint = New Point(CInt(frmMDIParent.PointToScreen(New System.Drawing.Point(0, 0)).X + (frmMDIParent.Width / 2) - (300 / 2)), CInt(frmMDIParent.PointToScreen(New System.Drawing.Point(0, 0)).Y + (frmMDIParent.Height / 2) - (300 / 2)))
            MessageForm.StartPosition = System.Windows.Forms.FormStartPosition.Manual
            MessageForm.Location = SubPoint
            MessageForm.ShowDialog()

            ' This runs only after the dialog closes, because ShowDialog blocks until then.
            Dim publishProperties As New System.Collections.Specialized.NameValueCollection
            publishProperties.Add("Form Name", "Application Error Handler")
            publishProperties.Add("Date / Time", Now())
            publishProperties.Add("Stack Trace", e.Exception.StackTrace)
            publishProperties.Add("The Source", e.Exception.Source)

            ErrorWriter.Publish(e.Exception, publishProperties)

            e.ExitApplication = False

        End Sub

        Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown

            BELMETEC.CALMEVIO.BELMETEC.TheDataBaseConnection.CloseConnections()

        End Sub

    End Class
End Namespace
