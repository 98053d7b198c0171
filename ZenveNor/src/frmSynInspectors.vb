' Runs inspector synchronization on a background worker while showing a processing popup centred
' over the MDI parent window. The button click creates the popup, disables this form and starts
' the worker. The worker reports success or failure as a Boolean result. The completion handler
' reads that result, closes the popup, shows a modal message and closes the form. The popup field
' is shared across these handlers, and the disposal handler closes the popup if it is still open.
Imports System.Collections.Specialized

Public Class frmSynInspectors
    Private thisDataBaseID As String
    Private OriginalFileLocation As String
    Private theMessage As New frmMessage
    Private popup As frmProcessing

    Private thePoint As New System.Drawing.Point


    ''' <summary>
    ''' Closes a popup that is still showing when the form goes away; the empty Catch also absorbs
    ''' the case where no click ever created a popup, so popup is Nothing.
    ''' </summary>
    Private Sub frmSynInspectors_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Try
            If popup.Visible Then
                popup.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmSynInspectors_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Displays the parent's server connection string so the user can see which server will be
        ' synchronized.
        tbThePath.Text = My.Forms.frmMDIParent.theDataBase.ServerConnectionString
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        popup = New frmProcessing
        theMessage = New frmMessage
        If bcgWorker1.IsBusy Then
            bcgWorker1.CancelAsync()
            theMessage.BannerText = "Synchronizing Inspectors"
            theMessage.theMessage = "Please try again ..."
        Else
            Dim pointUpperLeft As New System.Drawing.Point
            With My.Forms.frmMDIParent
                pointUpperLeft = .PointToScreen(New System.Drawing.Point(0, 0))
            End With

            Dim popupPointX As Integer
            Dim popupPointY As Integer

            ' The popup's top-left corner goes 150 px up and left of the parent's centre. For
            ' example, with the parent at screen (100, 50) and a size of 1000x800, X = 100+500-150
            ' = 450 and Y = 50+400-150 = 300.
            popupPointX = CInt(pointUpperLeft.X + My.Forms.frmMDIParent.Width / 2 - 150)
            popupPointY = CInt(pointUpperLeft.Y + My.Forms.frmMDIParent.Height / 2 - 150)

            thePoint.X = popupPointX
            thePoint.Y = popupPointY


            popup = New frmProcessing
            ' A top-level popup with no parent takes its Location in screen coordinates, which
            ' matches the PointToScreen result.
            popup.Parent = Nothing
            popup.TopLevel = True
            popup.BannerText = "Synchronizing Inspectors..."
            popup.Show()
            popup.Location = thePoint

            ' Blocks further clicks while the worker runs. The completion enables the form again
            ' only to close it, as a disabled form ignores Close.
            Me.Enabled = False
            bcgWorker1.RunWorkerAsync()
        End If

    End Sub

    Private Sub bcgWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bcgWorker1.DoWork
        ' Runs off the UI thread. The result stays True unless SynchronizeInspectors throws, in
        ' which case the exception is published with context and the result becomes False.
        Dim theResult As Boolean = True
        Try
            BELMETEC.CALMEVIO.BELMETEC.Utilities.SynchronizeInspectors()
        Catch ex As Exception
            Dim additionalInfo As NameValueCollection = New NameValueCollection()
            additionalInfo.Add("Form Name", Me.Name)
            additionalInfo.Add("Date / Time", CStr(Now()))
            additionalInfo.Add("Stack Trace", ex.StackTrace)
            additionalInfo.Add("The Source", ex.Source)
            ErrorWriter.Publish(ex, additionalInfo)
            theResult = False
        End Try

        e.Result = theResult
    End Sub

    Private Sub bcgWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bcgWorker1.RunWorkerCompleted
        popup.Close()
        Me.Enabled = True
        ' e.Result carries the Boolean set in DoWork. Both branches show a modal message and then
        ' close this form.
        If e.Result = True Then
            theMessage.BannerText = "Synchronize Inspectors"
            theMessage.theMessage = "Synchronization Complete"
            theMessage.ShowDialog()
            Me.Close()
        Else
            theMessage.BannerText = "Synchronize Inspectors"
            theMessage.theMessage = "There was an error, please ensure that your Server database is accessible."
            theMessage.ShowDialog()
            Me.Close()


        End If
    End Sub
End Class 'frmSynInspectors
