Imports BELMETEC.CALMEVIO.BELMETEC

''' <summary>
''' Writes the detailed report of every assessment, residential and non-residential, as one text
''' file each (the report's fields and values, as frmReport lists them) into a chosen folder.
''' </summary>
Public Class frmGenerateDetailedReports
    Private theMessage As frmMessage

    Private Sub btGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGenerate.Click
        Dim fbd As New FolderBrowserDialog With {.SelectedPath = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)}
        If fbd.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        theMessage = New frmMessage
        theMessage.BannerText = "Detailed Reports"
        Me.Cursor = Cursors.WaitCursor
        Try
            theMessage.theMessage = WriteDetailedReports(fbd.SelectedPath) & " detailed report(s) were written to " & fbd.SelectedPath
        Catch ex As Exception
            Dim info As New System.Collections.Specialized.NameValueCollection
            info.Add("Form Name", Me.Name)
            info.Add("Date / Time", Now())
            info.Add("Stack Trace", ex.StackTrace)
            info.Add("The Source", ex.Source)
            ErrorWriter.Publish(ex, info)
            theMessage.theMessage = "There was an error writing the reports, please try again."
        End Try
        Me.Cursor = Cursors.Default
        theMessage.ShowDialog()
    End Sub

    ''' <summary>
    ''' Files are named "Detailed Report [AssessmentID].txt"; an existing file is overwritten.
    ''' Returns the number written.
    ''' </summary>
    Public Shared Function WriteDetailedReports(ByVal folder As String) As Integer
        Dim count As Integer = 0
        For Each theType As String In New String() {"Residential", "NonResidential"}
            Dim title As String = If(theType = "Residential", "All Residences (Detailed Report)", "All Non-Residential (Detailed Report)")
            For Each a As Assessment In AssessmentDB.getAllAssessmentsByStructureType(theType)
                Dim text As New System.Text.StringBuilder(title & vbCrLf & vbCrLf)
                For Each r As DataRow In frmReport.Transpose(frmReport.GetReportData(title, a.AssessmentID).Tables(0)).Rows
                    text.AppendLine(r(0) & ": " & r(1))
                Next
                IO.File.WriteAllText(IO.Path.Combine(folder, "Detailed Report " & a.AssessmentID & ".txt"), text.ToString)
                count += 1
            Next
        Next
        Return count
    End Function

End Class
