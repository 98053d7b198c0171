Imports BELMETEC.CALMEVIO.BELMETEC
Imports Microsoft.ApplicationBlocks.ExceptionManagement
''' <summary>
''' Copies field inspectors from the server database into the local database when the synchronize
''' button is clicked. The click first loads every server inspector into ServerInspectors, then adds
''' each one locally, skipping any named "Unassigned". A failure in either step is published through
''' ErrorWriter with the form name, time, stack trace and source. Each path ends with a modal
''' message and the form closing, and strLocalSyn records whether the local copy failed.
''' </summary>
Public Class frmInitialSyn
    Dim ServerDataBasePath As String
    Dim ServerInspectors As FieldInspectorCollection = New FieldInspectorCollection
    Dim theMessage As frmMessage

    Private Sub btSynchronization_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSynchronization.Click
        ServerInspectors.Clear()
        Dim strLocalSyn As String = ""

        Try
            ' If the server read throws, the user is told to check the server database and the
            ' form closes before any local insert runs.
            ServerInspectors = FieldInspector.getAllInspectorsFromMyServer
        Catch ex As Exception
            Dim additionalInfo As New System.Collections.Specialized.NameValueCollection
            additionalInfo.Add("Form Name", Me.Name)
            additionalInfo.Add("Date / Time", Now)
            additionalInfo.Add("Stack Trace", ex.StackTrace)
            additionalInfo.Add("The Source", ex.Source)
            ErrorWriter.Publish(ex, additionalInfo)
            
            theMessage = New frmMessage
            theMessage.BannerText = "Initial Inspector Synchronization"
            theMessage.theMessage = "Please ensure that your Server database is accessible."
            theMessage.ShowDialog()
            Me.Close()
            Exit Sub
        End Try

        Try
            For Each inspector As FieldInspector In ServerInspectors
                ' Only an exact, case-sensitive "Unassigned" is skipped. An exception stops the
                ' loop, so inspectors already added stay in the local database.
                If inspector.FieldInspectorName <> "Unassigned" Then FieldInspector.addInspectorLocal(inspector.FieldInspectorID _
                                                 , inspector.FieldInspectorName _
                                                 , inspector.Active _
                                                 , inspector.PhoneNumber _
                                                 , inspector.DataBaseID _
                                                 , inspector.Password _
                                                 )
            Next
        Catch ex As Exception
            Dim additionalInfo As New System.Collections.Specialized.NameValueCollection
            additionalInfo.Add("Form Name", Me.Name)
            additionalInfo.Add("Date / Time", Now)
            additionalInfo.Add("Stack Trace", ex.StackTrace)
            additionalInfo.Add("The Source", ex.Source)
            ErrorWriter.Publish(ex, additionalInfo)

            ' Any non-empty value marks the local copy as failed and selects a failure message
            ' below.
            strLocalSyn = "Client"
        End Try
        ' An empty strLocalSyn means both steps finished without an exception. Every branch closes
        ' the form after its message.
        If strLocalSyn.Length < 1 Then
            theMessage = New frmMessage
            theMessage.BannerText = "Initial Inspector Synchronization"
            theMessage.theMessage = "Synchronization Successful."
            theMessage.ShowDialog()
            Me.Close()

        ElseIf strLocalSyn.Length < 8 Then
            theMessage = New frmMessage
            theMessage.BannerText = "Initial Inspector Synchronization"
            theMessage.theMessage = "Please ensure that your Server database is accessible."
            theMessage.ShowDialog()
            Me.Close()

        Else
            theMessage = New frmMessage
            theMessage.BannerText = "Initial Inspector Synchronization"
            theMessage.theMessage = "Please ensure that your Server database is accessible."
            theMessage.ShowDialog()
            Me.Close()
        End If
    End Sub

End Class
