Imports BELMETEC.CALMEVIO.BELMETEC

''' <summary>
''' Shows a report under its title. Callers set ReportTitle and AssessmentID (one assessment, or
''' "All") before Show; opened without a title (the status-bar launcher) the user picks one. The
''' report layouts are not part of the program, so the rows and fields the ReportUtility builders
''' return are shown as they are: one grid per table, a one-row report as a list of fields.
''' </summary>
Public Class frmReport
    Public ReportTitle As String
    Public AssessmentID As String = "All"
    Private theMessage As frmMessage

    Private Sub frmReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboReports.Visible = ReportTitle = ""
        If ReportTitle <> "" Then showReport()
    End Sub

    Private Sub cboReports_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboReports.SelectionChangeCommitted
        ReportTitle = cboReports.SelectedItem
        AssessmentID = "All"
        showReport()
    End Sub

    Private Sub showReport()
        Me.Cursor = Cursors.WaitCursor
        Try
            Me.Text = ReportTitle
            lblTitle.Text = ReportTitle
            tcReport.TabPages.Clear()
            Dim rowCount As Integer = 0
            For Each dt As DataTable In GetReportData(ReportTitle, AssessmentID).Tables
                Dim page As New TabPage(dt.TableName.Replace("&", "&&"))
                page.Controls.Add(New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, _
                    .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells, .DataSource = If(dt.Rows.Count = 1, Transpose(dt), dt)})
                tcReport.TabPages.Add(page)
                rowCount += dt.Rows.Count
            Next
            Me.Cursor = Cursors.Default
            If rowCount = 0 Then showMessage("There are no records for this report.")
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim info As New System.Collections.Specialized.NameValueCollection
            info.Add("Form Name", Me.Name)
            info.Add("Date / Time", Now())
            info.Add("Stack Trace", ex.StackTrace)
            info.Add("The Source", ex.Source)
            ErrorWriter.Publish(ex, info)
            showMessage("There was an error creating the report, please try again.")
        End Try
    End Sub

    Private Sub showMessage(ByVal text As String)
        theMessage = New frmMessage
        theMessage.BannerText = "Report"
        theMessage.theMessage = text
        theMessage.ShowDialog()
    End Sub

    ''' <summary>
    ''' "Summary Report" gives the residential and the non-residential summary; other titles one
    ''' table, named by the title.
    ''' </summary>
    Public Shared Function GetReportData(ByVal title As String, ByVal theAssessmentID As String) As DataSet
        Dim ds As New DataSet
        If title = "Summary Report" Then
            ds.Tables.Add(buildReport("All Residences (Summary Report)", theAssessmentID))
            ds.Tables.Add(buildReport("All Non-Residential (Summary Report)", theAssessmentID))
        Else
            ds.Tables.Add(buildReport(title, theAssessmentID))
        End If
        Return ds
    End Function

    ''' <summary>
    ''' Detailed reports are for one assessment; summary reports for one assessment or, through
    ''' the "New" builders, for "All"; community and structure &amp; percent damage reports cover
    ''' all records of the structure type the title names, substantially damaged meaning 50% or
    ''' more and no physical damage 0%. A builder that fails returns Nothing, which throws here.
    ''' </summary>
    Private Shared Function buildReport(ByVal title As String, ByVal id As String) As DataTable
        Dim nonRes As Boolean = title.Contains("Non-Residential")
        Dim dt As DataTable
        If title.Contains("(Detailed Report)") Then
            dt = If(nonRes, ReportUtility.GetNonResidentialDetailedReportData(id), ReportUtility.GetResidentialDetailedReportData(id))
        ElseIf title.Contains("(Summary Report)") And id = "All" Then
            dt = If(nonRes, ReportUtility.GetNewNonResidentialSummaryReportData(id, "", "", 0, title, "", "", ""), ReportUtility.GetNewResidentialSummaryReportData(id, "", "", 0, title, "", "", ""))
        ElseIf title.Contains("(Summary Report)") Then
            dt = If(nonRes, ReportUtility.GetNonResidentialSummaryReportData(id, "", "", 0, title, "", "", ""), ReportUtility.GetResidentialSummaryReportData(id, "", "", 0, title, "", "", ""))
        Else
            Dim structureType As String = If(nonRes, "NonResidential", If(title.Contains("Residential"), "Residential", "Both"))
            Dim noDamage As Boolean = title.Contains("No Physical Damage")
            dt = ReportUtility.GetNewCommunityReport(structureType, If(noDamage, "0", ""), If(noDamage, "0", If(title.Contains("Substantially Damaged"), "50", "")), 0, title, "", "", "")
        End If
        dt.TableName = title
        Return dt
    End Function

    ''' <summary>
    ''' A one-row report read as a list: one row per field with its value.
    ''' </summary>
    Public Shared Function Transpose(ByVal dt As DataTable) As DataTable
        Dim list As New DataTable(dt.TableName)
        list.Columns.Add("Field")
        list.Columns.Add("Value")
        For Each c As DataColumn In dt.Columns
            list.Rows.Add(c.ColumnName, dt.Rows(0)(c).ToString)
        Next
        Return list
    End Function

End Class
