' Runs the first stage of the enterprise import: the user picks a file, the options panel is
' shaped by the file's extension, and a format step then reads the file into importDataTable and
' shows it in the ugVerifiyCSV preview grid. Control runs from btOpenFile_Click into fileUpload,
' which either hands a recognised RSDE Access file to frmImportRSDE or sets up the panel and the
' btFormatCSV caption. That caption later chooses the reader in btFormatCSV_Click.
' OriginalFileLocation, set when the file is picked, is the shared state that every later step
' reads, so a file must be chosen before any format step runs. Excel and Access files are read
' through OLE DB, and XML through DataSet inference.
Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports System.Data
Imports System.Drawing
Imports System.Diagnostics
Imports System.Windows.Forms
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Xml
Imports System.Xml.XPath
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports Infragistics.Documents.Excel
Imports Infragistics.Win.Misc
Imports Infragistics.Win
Imports BELMETEC.CALMEVIO.BELMETEC


Partial Public Class frmEnterpriseImport
    Inherits System.Windows.Forms.Form

   Private Sub frmEnterpriseImport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A failure to load the icon is swallowed so that it cannot stop the form from loading.
        Try
            Me.Icon = My.Resources.sdeIcon
        Catch
        End Try

        ' The database type is captured once at load, and didCFCheck is reset so that each newly
        ' opened form starts unchecked.
        Me.DataBaseID = DataBaseInfo.getDataBaseType().DataBaseID
        Me.didCFCheck = False
        Me.Name = "frmEnterpriseImport"
        frmMDIParent.loadStatusBar()
    End Sub

   Private Sub btOpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOpenFile.Click
        Dim theFile As String
        Cursor = Cursors.WaitCursor
        ' The button is re-enabled only on the cancel branch below, so once a file has been taken
        ' the form expects no second pick.
        Me.btOpenFile.Enabled = False
        Dim pickResult As DialogResult = Me.OpenFileDialog1.ShowDialog()
        ' After a cancel, FileName keeps its earlier value, so a file is taken only when the
        ' dialog returns OK. Otherwise no import options are shown and the button is enabled
        ' again, so a file can still be chosen.
        If pickResult = DialogResult.OK AndAlso Not Me.OpenFileDialog1.FileName = "" Then
            ' The upload runs only when the dialog's CheckPathExists setting is on; when it is
            ' off, nothing further happens and the button stays disabled.
            If Me.OpenFileDialog1.CheckPathExists Then
                theFile = Me.OpenFileDialog1.FileName
                Me.OriginalFileLocation = theFile
                fileUpload()
            End If
        Else
            Me.btOpenFile.Enabled = True
        End If
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Either passes a recognised RSDE database to its own import form and closes this one, or
    ''' prepares the options panel for the file's extension so that btFormatCSV_Click can later pick
    ''' the matching reader.
    ''' </summary>
    Private Sub fileUpload()
        ' This check runs before the Try block, so an error in it is not published or reported by
        ' the handler below.
        If IsRSDEDataBase() Then
            Dim theImportRSDE As New frmImportRSDE
            theImportRSDE.SourcePath = Me.OriginalFileLocation
            theImportRSDE.MdiParent = frmMDIParent
            theImportRSDE.Show()
            ' This form is closed as soon as the RSDE form is shown, and Exit Sub keeps the
            ' extension setup below from running on a disposed form.
            Me.Close()
            Exit Sub
        End If

        Try
            If Not Me.OriginalFileLocation = "" Then
                Dim finfo As New System.IO.FileInfo(Me.OriginalFileLocation)
                Dim ext As String = finfo.Extension
                OriginalFileName = finfo.Name
                ' The match is exact on the extension text, including its dot. A file with any
                ' other extension leaves the panel unchanged, so no format button is offered for
                ' it.
                Select Case ext
                    Case ".csv"
                        Me.pnlCSVFormat.Visible = True
                        ' For CSV the panel keeps its header and value choices and resets them to
                        ' their first entries.
                        Me.cbHeaders.SelectedIndex = 0
                        Me.cbValues.SelectedValue = 0
                        Exit Select
                    Case ".xls"
                        ' The four Excel extensions share one setup: only the sheet-name box and
                        ' the warning are shown, because formatXLS asks about headers in a dialog
                        ' and reads the column count from the data.
                        Me.GroupBox1.Text = "Please set these options for MS Excel Import"
                        Me.pnlCSVFormat.Visible = True
                        Me.btFormatCSV.Text = "Format Excel"
                        Me.lbWarning.Visible = True
                        Me.tbExelSheetName.Visible = True
                        Me.lbExcelSheet.Visible = True
                        Me.Label1.Visible = False 'Number of Columns
                        Me.Label2.Visible = False 'CVS Import Values
                        Me.Label3.Visible = False 'Column Headers
                        Me.cbHeaders.Visible = False 'Column Headers values
                        Me.cbValues.Visible = False 'CSV Import Value
                        Me.nupNumberOfColumns.Visible = False 'Number of columns


                        Exit Select
                    Case ".xlsx"
                        Me.GroupBox1.Text = "Please set these options for MS Excel Import"
                        Me.pnlCSVFormat.Visible = True
                        Me.btFormatCSV.Text = "Format Excel"
                        Me.lbWarning.Visible = True
                        Me.tbExelSheetName.Visible = True
                        Me.lbExcelSheet.Visible = True
                        Me.Label1.Visible = False 'Number of Columns
                        Me.Label2.Visible = False 'CVS Import Values
                        Me.Label3.Visible = False 'Column Headers
                        Me.cbHeaders.Visible = False 'Column Headers values
                        Me.cbValues.Visible = False 'CSV Import Value
                        Me.nupNumberOfColumns.Visible = False 'Number of columns


                        Exit Select
                    Case ".xlsm"
                        Me.GroupBox1.Text = "Please set these options for MS Excel Import"
                        Me.pnlCSVFormat.Visible = True
                        Me.btFormatCSV.Text = "Format Excel"
                        Me.lbWarning.Visible = True
                        Me.tbExelSheetName.Visible = True
                        Me.lbExcelSheet.Visible = True
                        Me.Label1.Visible = False 'Number of Columns
                        Me.Label2.Visible = False 'CVS Import Values
                        Me.Label3.Visible = False 'Column Headers
                        Me.cbHeaders.Visible = False 'Column Headers values
                        Me.cbValues.Visible = False 'CSV Import Value
                        Me.nupNumberOfColumns.Visible = False 'Number of columns

                        Exit Select
                    Case ".xlsb"
                        Me.GroupBox1.Text = "Please set these options for MS Excel Import"
                        Me.pnlCSVFormat.Visible = True
                        Me.btFormatCSV.Text = "Format Excel"
                        Me.lbWarning.Visible = True
                        Me.tbExelSheetName.Visible = True
                        Me.lbExcelSheet.Visible = True
                        Me.Label1.Visible = False 'Number of Columns
                        Me.Label2.Visible = False 'CVS Import Values
                        Me.Label3.Visible = False 'Column Headers
                        Me.cbHeaders.Visible = False 'Column Headers values
                        Me.cbValues.Visible = False 'CSV Import Value
                        Me.nupNumberOfColumns.Visible = False 'Number of columns
                    Case ".mdb"
                        ' For Access, cbValues stays visible but disabled, and the label above it
                        ' is renamed, because formatAccess fills it with table names after the
                        ' user presses the format button.
                        Me.pnlCSVFormat.Visible = True
                        Me.GroupBox1.Text = "Please set these options for MS Access Import"
                        Me.btFormatCSV.Text = "Format Access"
                        Me.Label1.Visible = False 'Number of Columns
                        Me.nupNumberOfColumns.Visible = False 'Number of columns
                        Me.Label3.Visible = False 'Headers
                        Me.cbHeaders.Visible = False 'Headers Values
                        Me.Label2.Text = "Select the table"
                        Me.cbValues.Enabled = False
                    Case ".xml"
                        ' XML needs no user options, since FormatXML infers the whole structure
                        ' from the file.
                        Me.GroupBox1.Text = "Please set these options for XML Import"
                        Me.pnlCSVFormat.Visible = True
                        Me.btFormatCSV.Text = "Format XML"
                        Me.Label1.Visible = False 'Number of Columns
                        Me.Label2.Visible = False 'CVS Import Values
                        Me.Label3.Visible = False 'Column Headers
                        Me.cbHeaders.Visible = False 'Column Headers values
                        Me.cbValues.Visible = False 'CSV Import Value
                        Me.nupNumberOfColumns.Visible = False 'Number of columns
                End Select
            Else
                Me.theMessage = New frmMessage
                theMessage.BannerText = "Enterprise Import"
                theMessage.theMessage = "Please select a file to upload!"
                theMessage.OverridePosition = True
                theMessage.ShowDialog()
            End If
        Catch ex As Exception
            ' The error is published with the form name, time, stack trace and source before the
            ' user sees a generic message, and the cursor is reset in case the error left it busy.
            Dim myParams As New Collections.Specialized.NameValueCollection
            myParams.Add("Form Name", Me.Name)
            myParams.Add("Date / Time", Now())
            myParams.Add("Stack Trace", ex.StackTrace)
            myParams.Add("The Source", ex.Source)
            ErrorWriter.Publish(ex, myParams)
            Me.theMessage = New frmMessage
            theMessage.BannerText = "Enterprise Import"
            theMessage.theMessage = "There was an error, please try again."
            theMessage.ShowDialog()
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only for a .mdb file whose name is exactly RSDEV2Copy.mdb or RSDE.mdb. As a
    ''' side effect it also sets OriginalFileName.
    ''' </summary>
    Private Function IsRSDEDataBase() As Boolean
        Dim finfo As New System.IO.FileInfo(Me.OriginalFileLocation)
        Dim ext As String = finfo.Extension
        OriginalFileName = finfo.Name
        Dim ReturnValue As Boolean = False
        If ext = ".mdb" Then
            If Me.OriginalFileName = "RSDEV2Copy.mdb" Or Me.OriginalFileName = "RSDE.mdb" Then
                ReturnValue = True
            End If
        Else
            ReturnValue = False
        End If
        Return ReturnValue
    End Function
    ''' <summary>
    ''' Only the "xls" type is handled: it replaces the items with a Select One, Yes and No list
    ''' (values 0, 1 and 2) and selects the first. Any other type leaves cbValues untouched.
    ''' </summary>
    Private Sub loadcbValues(ByVal theType As String)
        Select Case theType
            Case "xls"
                Me.cbValues.Items.Clear()

                Dim theIndex0 As New BELMETEC.CALMEVIO.BELMETEC.ListItem(0, "Select One...")
                Dim theIndex1 As New BELMETEC.CALMEVIO.BELMETEC.ListItem(1, "Yes")
                Dim theIndex2 As New BELMETEC.CALMEVIO.BELMETEC.ListItem(2, "No")

                Me.cbValues.Items.Add(theIndex0)
                Me.cbValues.Items.Add(theIndex1)
                Me.cbValues.Items.Add(theIndex2)
                Me.cbValues.SelectedIndex = 0

                Exit Select
        End Select

    End Sub

    ''' <summary>
    ''' The button's caption, set by fileUpload, decides the reader. CSV is tested first, so a
    ''' caption containing more than one of these words goes to the earliest match.
    ''' </summary>
    Private Sub btFormatCSV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFormatCSV.Click
        If sender.text.toupper.contains("CSV") Then
            FormatCSV()
        ElseIf sender.text.toupper.contains("XML") Then
            FormatXML()
        ElseIf sender.text.toupper.contains("EXCEL") Then
            formatXLS()
        ElseIf sender.text.toupper.contains("ACCESS") Then
            formatAccess()
        End If
    End Sub
    ''' <summary>
    ''' Lists the user tables of an Access file in cbValues, with "Select One..." first, so that the
    ''' user can choose which table to import.
    ''' </summary>
    Private Sub formatAccess()

        Dim dt As System.Data.DataTable = Nothing
        Dim conn = New OleDbConnection
        conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Me.OriginalFileLocation
        ' In the OLE DB "Tables" schema the fourth restriction filters TABLE_TYPE, so only user
        ' tables are returned, not views or system tables.
        Dim restrictions(3) As String
        restrictions(3) = "Table"
        ' A file that cannot be opened or read, for example a locked or damaged one, closes the
        ' connection and shows a message; the table list stays as it was.
        Try
            ' The connection is needed only to read the schema, and Finally closes it on both
            ' success and error.
            conn.Open()
            dt = conn.GetSchema("Tables", restrictions)
        Catch ex As Exception
            Me.theMessage = New frmMessage
            theMessage.BannerText = "Enterprise Import"
            theMessage.theMessage = "There was an error, please try again."
            theMessage.OverridePosition = True
            theMessage.ShowDialog()
            Exit Sub
        Finally
            conn.Close()
        End Try
        ' The array has one slot more than the table count to hold the prompt. For example, with 2
        ' tables it holds "Select One...", then the names of rows 0 and 1.
        Dim theValues(dt.Rows.Count) As String
        For i = -1 To dt.Rows.Count
            ' On the first pass i is bumped from -1 to 0, and Next then makes it 1, so slot i
            ' always receives row i - 1. Item(2) is the TABLE_NAME column of the schema row.
            If i = -1 Then
                theValues(0) = "Select One..."
                i = i + 1
            Else
                theValues(i) = dt.Rows(i - 1).Item(2).ToString
            End If
        Next
        Me.cbValues.Enabled = True
        Me.cbValues.DataSource = theValues
        Me.cbValues.SelectedIndex = 0
        Me.btGetTable.Visible = False

    End Sub
    ''' <summary>
    ''' Reads the sheet named in tbExelSheetName into importDataTable through OLE DB and shows it in
    ''' the preview grid. The header question decides whether the first row becomes the column
    ''' names.
    ''' </summary>
    Private Sub formatXLS()
        Me.theConfirm = New frmConfirm
        theConfirm.BannerText = "Enterprise Import"
        theConfirm.theQuestion = "Does this Excel sheet contain column headers?"
        theConfirm.bt1Text = "Yes"
        theConfirm.bt2Text = "No"
        Dim theData As OleDb.OleDbConnection
        Dim X, Y As Integer
        Dim thePoint As Point = New Point(0, 0)
        Dim here = Me.PointToScreen(thePoint)
        ' The dialog is centred on the form: for a form at screen X 100 and 800 wide, with a
        ' 300-wide dialog, X = 100 + (400 - 150) = 350.
        X = here.X + ((Me.Width / 2) - (theConfirm.Width / 2))
        Y = here.Y + ((Me.Height / 2) - (theConfirm.Height / 2))
        Dim myPoint = New Point(X, Y)

        theConfirm.ShowDialog()
        thePopup.Location = myPoint
        Dim theResult As Boolean = theConfirm.theResult
        Try
            ' HDR=No makes the first row data with generated column names, while HDR=Yes uses it
            ' as the column names. IMEX=1 reads mixed-type columns as text. The .xls format uses
            ' the Jet 4.0 Excel 8.0 driver, and the newer formats use ACE 12.0.
            If theResult = False Then
                Dim noHeaderInfo As New System.IO.FileInfo(Me.OriginalFileLocation)
                If noHeaderInfo.Extension = ".xlsx" Or noHeaderInfo.Extension = ".xlsm" Or noHeaderInfo.Extension = ".xlsb" Then
                    theData = New OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;" _
                     & "Data Source='" & OriginalFileLocation & "';" _
                     & "Extended Properties='Excel 12.0;" _
                     & "HDR=No;" _
                     & "IMEX=1'")
                Else
                    theData = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" _
                      & "Data Source='" & OriginalFileLocation & "';" _
                      & "Extended Properties='Excel 8.0;HDR=No;IMEX=1'")
                End If
            Else
                Dim finfo As New System.IO.FileInfo(Me.OriginalFileLocation)
                Dim ext As String = finfo.Extension
                Select Case ext
                    Case ".xls"
                        theData = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" _
                          & "Data Source='" & OriginalFileLocation & "';" _
                          & "Extended Properties='Excel 8.0;HDR=Yes;IMEX=1'")
                    Case ".xlsx", ".xlsm", ".xlsb"
                        theData = New OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;" _
                         & "Data Source='" & OriginalFileLocation & "';" _
                         & "Extended Properties='Excel 12.0;" _
                         & "HDR=YES;" _
                         & "IMEX=1'")
                End Select

            End If
            ' The name is trimmed and any "]" is removed so that it stays inside the bracketed
            ' table name. "$" is added when missing, so "Sheet1" becomes "Sheet1$" and "Sheet1$"
            ' is left as is. An empty name fails on the index and ends in the sheet-name message.
            Me.sheetName = Me.tbExelSheetName.Text.Trim.Replace("]", "")
            If Not Me.sheetName(Me.sheetName.Length - 1) = "$" Then
                Me.sheetName = Me.sheetName & "$"
            End If

            Dim adapter As New OleDb.OleDbDataAdapter( _
             "select * from [" + Me.sheetName + "]", theData)

            ' The default "Table" result is mapped to "TestTable", and only Tables(0) is used
            ' afterwards.
            adapter.TableMappings.Add("Table", "TestTable")
            Dim dvData As System.Data.DataSet = New System.Data.DataSet()
            adapter.Fill(dvData)
            theData.Close()

            ' The grid is bound to the same table that is kept for the import, so edits made in
            ' the preview are part of the imported data.
            Me.importDataTable = dvData.Tables(0)
            Me.ugVerifiyCSV.DataSource = Me.importDataTable
            Me.ugVerifiyCSV.DataBind()
            Me.lbAddHeaders.Visible = False
            Me.tbColumnHeaders.Visible = False
            Me.btAddHeaders.Visible = False
            Me.lbExcelHeaders.Visible = False
            Me.ugVerifiyCSV.Visible = True


            ' Each hidden header control gives its height back to the grid and moves the grid up
            ' by that height plus a 2-pixel gap. For heights of 13, 20, 23 and 13, the grid grows
            ' by 69 and rises by 77.
            X = Me.ugVerifiyCSV.Location.X
            Y = Me.ugVerifiyCSV.Location.Y

            If Not Me.lbAddHeaders.Visible And Me.ugVerifiyCSV.Visible Then
                Me.ugVerifiyCSV.Height = Me.ugVerifiyCSV.Height + Me.lbAddHeaders.Height
                Y = Y - (Me.lbAddHeaders.Height + 2)


            End If
            If Not Me.tbColumnHeaders.Visible And Me.ugVerifiyCSV.Visible Then
                Me.ugVerifiyCSV.Height = Me.ugVerifiyCSV.Height + Me.tbColumnHeaders.Height
                Y = Y - (Me.tbColumnHeaders.Height + 2)

            End If
            If Not Me.btAddHeaders.Visible And Me.ugVerifiyCSV.Visible Then
                Me.ugVerifiyCSV.Height = Me.ugVerifiyCSV.Height + Me.btAddHeaders.Height
                Y = Y - (Me.btAddHeaders.Height + 2)

            End If
            If Not Me.lbExcelHeaders.Visible And Me.ugVerifiyCSV.Visible Then
                Me.ugVerifiyCSV.Height = Me.ugVerifiyCSV.Height + Me.lbExcelHeaders.Height
                Y = Y - (Me.lbExcelHeaders.Height + 2)

            End If
            Me.ugVerifiyCSV.Location = New Point(X, Y)
            Me.btCSVImport.Visible = True
            ' The column count of the read data is kept for later steps, since for Excel no column
            ' count is entered in the panel.
            Me.excelNumberOFColumns = Me.importDataTable.Columns.Count
        Catch ex As Exception
            ' The connection is closed quietly, because the failure may have come before it was
            ' created or opened.
            Try
                theData.Close()
            Catch
            End Try

            ' Every failure in the read, not only a wrong sheet name, ends with this same message.
            Me.theMessage = New frmMessage
            theMessage.BannerText = "Enterprise Import"
            theMessage.theMessage = "Please check the name of the Excel Sheet."
            thePoint = New Point(0, 0)
            Dim xParam As Integer
            Dim yParam As Integer
            here = Me.PointToScreen(thePoint)
            X = here.X + ((Me.Width / 2) - (theConfirm.Width / 2))
            Y = here.Y + ((Me.Height / 2) - (theConfirm.Height / 2))

            Dim theParamPoint As Point = New Point(xParam, yParam)

            theMessage.ShowDialog()
            theMessage.Location = myPoint
        End Try

    End Sub
    ''' <summary>
    ''' Loads the whole XML file into a DataSet, whose structure is inferred from the file, and
    ''' previews the first table found. Errors from reading the file are not caught here.
    ''' </summary>
    Private Sub FormatXML()
        Dim ds As New DataSet("WebGrid") 'Set Dataset - webgrid is root node in xml
        Dim xmlFile As String = Me.OriginalFileLocation 'path to xml file
        ds.ReadXml(xmlFile)
        Me.importDataTable = ds.Tables(0)
        ' The clone carries only the schema of the first table, and ImportRow then copies in each
        ' row with its values and row state.
        Dim dt As New DataTable
        dt = ds.Tables(0).Clone

        ' The preview, and so the import, holds every row of the first inferred table.
        For Each dr As DataRow In ds.Tables(0).Rows 'import each row of the first table
            dt.ImportRow(dr)

        Next
        ' importDataTable receives a separate copy, while the grid is bound to dt, so edits made
        ' in the preview do not reach the table kept for the import.
        Me.importDataTable = dt.Copy
        Me.ugVerifiyCSV.DataSource = dt
        Me.ugVerifiyCSV.DataBind()
        Me.ugVerifiyCSV.Visible = True
        Me.btCSVImport.Visible = True
    End Sub
End Class
