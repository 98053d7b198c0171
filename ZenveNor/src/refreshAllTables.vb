Imports System.Data.OleDb

''' <summary>
''' Lists every table of the local database with its number of rows, read again on Refresh.
''' </summary>
Public Class refreshAllTables

    Private Sub refreshAllTables_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadTables()
    End Sub

    Private Sub btRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btRefresh.Click
        loadTables()
    End Sub

    ''' <summary>
    ''' Only the user tables (type TABLE): no saved queries, no system tables.
    ''' </summary>
    Private Sub loadTables()
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim dt As New DataTable
            dt.Columns.Add("Table")
            dt.Columns.Add("Rows", GetType(Integer))
            ' No Open is called here, so the connection must already be open for GetSchema and the
            ' COUNT queries; it is closed after the last count.
            Dim cnn As OleDbConnection = BELMETEC.CALMEVIO.BELMETEC.TheDataBaseConnection.getLocalDatabaseConnection
            ' The four restriction slots are catalog, schema, table name and type, and only the
            ' type is set. Column 2 of each schema row is TABLE_NAME, which is the name read
            ' below.
            For Each r As DataRow In cnn.GetSchema("Tables", New String() {Nothing, Nothing, Nothing, "TABLE"}).Rows
                ' Each table costs one COUNT(*) query on the same connection. The brackets let
                ' names with spaces or reserved words through, and the boxed count fills the
                ' Integer column.
                dt.Rows.Add(r(2), New OleDbCommand("SELECT COUNT(*) FROM [" & r(2) & "]", cnn).ExecuteScalar)
            Next
            cnn.Close()
            ' Binding a newly built table replaces whatever the grid showed before, so Refresh
            ' never adds rows to the old list.
            dgvTables.DataSource = dt
        Catch ex As Exception
            Dim info As New System.Collections.Specialized.NameValueCollection
            info.Add("Form Name", Me.Name)
            info.Add("Date / Time", Now())
            info.Add("Stack Trace", ex.StackTrace)
            info.Add("The Source", ex.Source)
            ErrorWriter.Publish(ex, info)
            Dim theMessage As New frmMessage
            theMessage.BannerText = "Refresh All Tables"
            theMessage.theMessage = "The tables could not be read, please try again."
            theMessage.ShowDialog()
        End Try
        ' Placed after the Try block so the wait cursor is reset on both paths, after any error
        ' message has been dismissed.
        Me.Cursor = Cursors.Default
    End Sub

End Class
