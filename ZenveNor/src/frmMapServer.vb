' Places a copy of the estimator's Access database in a folder the user picks, then records that
' copy as the server database. Button1 picks the folder and reveals Button2. Button2 shows a
' processing popup, disables the form and starts bcgWorker1. DoWork copies the file and registers
' the target path, and RunWorkerCompleted saves the path with setSeverPath, hands theDBInfo back
' to frmMDIParent.theDataBase, shows the outcome and closes the form. theDBInfo is taken from
' frmMDIParent at load and shared by these steps.
Imports System.windows.forms
Imports Microsoft.ApplicationBlocks.ExceptionManagement
Imports System.Data.SqlClient
Imports System.io

Public Class frmMapServer

    ''' <summary>
    ''' Filled by Button1 and shown in lbPath; the copy steps read FolderBrowserDialog1.SelectedPath
    ''' directly instead.
    ''' </summary>
    Private ServerFileLocation As String
    ''' <summary>
    ''' popup and theMessage are created on each Button2 click; RunWorkerCompleted closes popup and
    ''' shows theMessage, so both must exist before the worker starts.
    ''' </summary>
    Dim popup As frmProcessing
    Dim theMessage As frmMessage
    ''' <summary>
    ''' The New instance is replaced at Load by frmMDIParent.theDataBase; its ServerConnectionString
    ''' is the copy source in DoWork.
    ''' </summary>
    Public theDBInfo As New BELMETEC.CALMEVIO.BELMETEC.DataBaseInfo
    Dim thePoint As New Point

    Private Sub frmMapServer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        theDBInfo = frmMDIParent.theDataBase
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Me.Cursor = Cursors.WaitCursor
        ' The dialog result is not checked, so Cancel keeps any earlier SelectedPath and it is
        ' used again.
        FolderBrowserDialog1.ShowDialog(Me)

        If FolderBrowserDialog1.SelectedPath <> "" Then
            ServerFileLocation = FolderBrowserDialog1.SelectedPath
            lbPath.Text = ServerFileLocation
            lbPath.Visible = True
            Button2.Visible = True
        End If

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Ok does nothing until a folder has been chosen.
        If FolderBrowserDialog1.SelectedPath = "" Then Exit Sub
        popup = New frmProcessing
        theMessage = New frmMessage

        ' A click while the copy runs requests cancellation instead of starting a second run,
        ' which RunWorkerAsync refuses while busy.
        If bcgWorker1.IsBusy Then
            bcgWorker1.CancelAsync()
            theMessage.BannerText = "Set Server Database Location"
            theMessage.theMessage = "Please try again ..."
        Else
            Dim location As Point
            Dim pointx As Integer
            Dim pointy As Integer

            location = frmMDIParent.PointToScreen(New Point(0, 0))
            ' Offsets by 150 from the parent's centre; a parent at screen (100,50), 800 wide and
            ' 600 high, puts the popup at (350,200).
            pointx = location.X + ((frmMDIParent.Width / 2) - 150)
            pointy = location.Y + ((frmMDIParent.Height / 2) - 150)

            thePoint.X = pointx
            thePoint.Y = pointy

            'Start the popup form
            popup = New frmProcessing
            popup.Parent = Nothing
            popup.TopLevel = True
            popup.BannerText = "Copying Database"
            popup.Show()
            popup.Location = thePoint
            ' Keeps both buttons unusable until RunWorkerCompleted enables the form again.
            Me.Enabled = False

            'Start the asynchronous operation.
            bcgWorker1.RunWorkerAsync()
        End If

    End Sub
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, _
    ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bcgWorker1.DoWork
        Dim returnValue As Boolean = True
        Dim theDBPath As String = ""

        ' With no server path recorded yet, the copy in the application folder is the source.
        If theDBInfo.ServerConnectionString Is Nothing Or theDBInfo.ServerConnectionString = "" Then
            theDBPath = My.Application.Info.DirectoryPath + "\" + "dbSubstantialDamageEstimator.mdb"
        Else
            theDBPath = theDBInfo.ServerConnectionString
        End If

        Try
            'following code is for when file exists, which indicates that the db needs to be updated
            If File.Exists(FolderBrowserDialog1.SelectedPath + "\" + "dbSubstantialDamageEstimator.mdb") Then

                ' When the source already is the target file, deleting it first would destroy the
                ' only copy, so the copy is skipped and only the registration runs.
                If Not String.Equals(Path.GetFullPath(theDBPath), Path.GetFullPath(FolderBrowserDialog1.SelectedPath + "\" + "dbSubstantialDamageEstimator.mdb"), StringComparison.OrdinalIgnoreCase) Then
                    File.Delete(FolderBrowserDialog1.SelectedPath + "\" + "dbSubstantialDamageEstimator.mdb")
                    File.Copy(theDBPath, FolderBrowserDialog1.SelectedPath + "\" + "dbSubstantialDamageEstimator.mdb")
                End If

                'update or insert the server info
                'if the info already exists on this machine update the local server path
                'if the info does not exist insert the info into the local database
                BELMETEC.CALMEVIO.BELMETEC.DataBaseInfoDB.deleteServerInfo(FolderBrowserDialog1.SelectedPath + "\" + "dbSubstantialDamageEstimator.mdb")
                ' The target path's server info is deleted and then set, so repeating the mapping
                ' leaves one registration.
                BELMETEC.CALMEVIO.BELMETEC.DataBaseInfoDB.setServerInfo(theDBInfo, FolderBrowserDialog1.SelectedPath + "\" + "dbSubstantialDamageEstimator.mdb")

            Else
                'following code is for when file does not exist, it gets copied from where it already exists in the directory path
                'of the application 
                If File.Exists(theDBPath) Then

                    File.Copy(theDBPath, FolderBrowserDialog1.SelectedPath + "\" + "dbSubstantialDamageEstimator.mdb")
                    BELMETEC.CALMEVIO.BELMETEC.DataBaseInfoDB.deleteServerInfo(FolderBrowserDialog1.SelectedPath + "\" + "dbSubstantialDamageEstimator.mdb")
                    BELMETEC.CALMEVIO.BELMETEC.DataBaseInfoDB.setServerInfo(theDBInfo, FolderBrowserDialog1.SelectedPath + "\" + "dbSubstantialDamageEstimator.mdb")

                    'update or insert the server info
                    'if the info already exists on this machine update the local server path
                    'if the info does not exist insert the info into the local database

                Else
                    ' With no usable source, the application-folder copy is used; if that is
                    ' missing too, File.Copy throws and the Catch reports failure.
                    File.Copy(My.Application.Info.DirectoryPath + "\" + "dbSubstantialDamageEstimator.mdb", FolderBrowserDialog1.SelectedPath + "\" + "dbSubstantialDamageEstimator.mdb")
                    BELMETEC.CALMEVIO.BELMETEC.DataBaseInfoDB.deleteServerInfo(FolderBrowserDialog1.SelectedPath + "\" + "dbSubstantialDamageEstimator.mdb")
                    BELMETEC.CALMEVIO.BELMETEC.DataBaseInfoDB.setServerInfo(theDBInfo, FolderBrowserDialog1.SelectedPath + "\" + "dbSubstantialDamageEstimator.mdb")
                End If

            End If
        Catch theException As Exception
            ' Any failure is published with the form name and time, and returnValue becomes False
            ' so the completion handler shows the permission message.
            Dim additionalInfo As New System.Collections.Specialized.NameValueCollection()

            additionalInfo.Add("Form Name", Me.Name)
            additionalInfo.Add("Date / Time", Now())
            additionalInfo.Add("Stack Trace", theException.StackTrace)
            additionalInfo.Add("The Source", theException.Source)

            ErrorWriter.Publish(theException, additionalInfo)
            returnValue = False
        End Try

        ' The Boolean travels to RunWorkerCompleted as e.Result.
        e.Result = returnValue

    End Sub
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, _
    ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) _
    Handles bcgWorker1.RunWorkerCompleted

        popup.Close()
        Me.Enabled = True
        theMessage.BannerText = "Set Server Database Location"

        If e.Result Then
            ' The server path is only recorded after a successful copy, so a failed run leaves the
            ' earlier mapping in place.
            theDBInfo.ServerConnectionString = FolderBrowserDialog1.SelectedPath + "\" + "dbSubstantialDamageEstimator.mdb"
            BELMETEC.CALMEVIO.BELMETEC.DataBaseInfoDB.setSeverPath(theDBInfo)
            frmMDIParent.theDataBase = theDBInfo
            theMessage.theMessage = "The server database has been established."
        Else
            theMessage.theMessage = "There was an error: Please make sure that you have the proper permissions to write your selected location, or a copy of the database exists."
        End If

        Dim location As Point
        Dim pointx As Integer
        Dim pointy As Integer

        location = frmMDIParent.PointToScreen(New Point(0, 0))
        ' No offset here, so the message's top-left sits at the parent's centre: (500,350) for the
        ' example parent above.
        pointx = location.X + ((frmMDIParent.Width / 2))
        pointy = location.Y + ((frmMDIParent.Height / 2))

        thePoint.X = pointx
        thePoint.Y = pointy
        theMessage.StartPosition = FormStartPosition.Manual
        theMessage.Location = thePoint
        theMessage.ShowDialog()
        ' Runs after the modal message is dismissed, on success or failure.
        Me.Close()

    End Sub

    Private Sub frmMapServer_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        ' popup is Nothing if Button2 was never clicked; the resulting exception is swallowed, so
        ' closing the form does not fail.
        Try
            If popup.Visible = True Then
                popup.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
