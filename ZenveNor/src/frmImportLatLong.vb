' Lets the user pick an Excel workbook of property coordinates, shows its first worksheet in a
' grid with a checkbox column, and sends the checked rows' latitude and longitude to the property
' database. btGetFile_Click sets the Loading flag and calls fileUpload, which reads the sheet
' through Jet OLE DB, checks its columns with ValidateData, appends the Import column and binds
' the grid. While Loading is set, ugRecords_InitializeRow clears each checkbox and locks every
' other cell, so only the checkbox can be edited. btCheck and btUncheck set every checkbox, and
' btImport calls updateLatLong once per checked row and reports how many calls succeeded. Every
' outcome is reported through a frmMessage dialog placed near the middle of this form.
Imports System.IO
Imports System.Data.OleDb
Imports BELMETEC.CALMEVIO.BELMETEC
Imports BELMETEC.CALMEVIO.BELMETEC.ThePropertyDB
Imports Infragistics.Win.UltraWinGrid

Public Class frmImportLatLong
    ''' <summary>
    ''' Full path of the chosen workbook; fileUpload reads it, and every message path clears it and
    ''' OriginalFileName back to empty.
    ''' </summary>
    Private OriginalFileLocation As String
    Private OriginalFileName As String
    Private theMessage As frmMessage
    Private importDataTable As DataTable
    ''' <summary>
    ''' True only while btGetFile_Click runs, so InitializeRow sets up rows during the bind inside
    ''' fileUpload and leaves rows alone at any other time.
    ''' </summary>
    Private Loading As Boolean

    Private Sub frmImportLatLong_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' A failure to load the icon is ignored so the form still opens.
            Me.Icon = My.Resources.sdeIcon
        Catch ex As Exception
        End Try
        Me.Name = "frmImportLatLong"

        ' The form name is set before the status bar is refreshed; the same refresh runs again
        ' when the form is disposed.
        Call frmMDIParent.loadStatusBar()
    End Sub

    Private Sub frmImportLatLong_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        Call frmMDIParent.loadStatusBar()
    End Sub

    Private Sub btGetFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGetFile.Click
        ' Set before the dialog opens and cleared only after fileUpload returns, so it covers the
        ' grid bind inside it.
        Loading = True
        Me.Cursor = Cursors.WaitCursor

        Dim pickResult As DialogResult = OpenFileDialog1.ShowDialog()

        ' After a cancel, FileName keeps its earlier value, so a file is loaded only when the
        ' dialog returns OK.
        If pickResult = DialogResult.OK AndAlso OpenFileDialog1.FileName <> "" Then
            ' CheckPathExists is the dialog's option flag, not a test of the chosen file, so this
            ' branch runs whenever that option is on.
            If OpenFileDialog1.CheckPathExists Then
                OriginalFileLocation = OpenFileDialog1.FileName
                Call fileUpload()
            End If
        End If

        Me.Cursor = Cursors.Default
        Loading = False
    End Sub

    Private Sub btCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCheck.Click
        ' Cells are found by the header caption given to the added Import column; the enumerator
        ' yields data rows only.
        For Each theRow As UltraGridRow In ugRecords.Rows.GetRowEnumerator(Infragistics.Win.UltraWinGrid.GridRowType.DataRow, Nothing, Nothing)
            For Each c As Infragistics.Win.UltraWinGrid.UltraGridCell In theRow.Cells
                If c.Column.Header.Caption = "Check to Import" Then
                    c.Value = True
                End If
            Next
        Next
    End Sub

    Private Sub btUncheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btUncheck.Click
        For Each theRow As UltraGridRow In ugRecords.Rows.GetRowEnumerator(Infragistics.Win.UltraWinGrid.GridRowType.DataRow, Nothing, Nothing)
            For Each c As Infragistics.Win.UltraWinGrid.UltraGridCell In theRow.Cells
                If c.Column.Header.Caption = "Check to Import" Then
                    c.Value = False
                End If
            Next
        Next
    End Sub

    Private Sub fileUpload()
        Try
            If OriginalFileLocation <> "" Then
                Dim fi As New FileInfo(OriginalFileLocation)
                Dim importExtension As String = fi.Extension
                OriginalFileName = fi.Name
                ' Only an extension of exactly .xls is read; .xlsx or any other extension goes to
                ' the message asking for an Excel spreadsheet.
                If importExtension = ".xls" Then

                    ' The Jet 4.0 provider opens the workbook as Excel 8.0; with its default
                    ' settings, column names come from the first row of the sheet.
                    Dim oledbConn As OleDb.OleDbConnection = New OleDb.OleDbConnection("provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & OriginalFileLocation & ";Extended Properties=Excel 8.0;")
                    ' Only the worksheet named Sheet1 is read; a workbook without it makes Fill
                    ' throw, and the catch block below reports the error.
                    Dim oleAdapater As OleDbDataAdapter = New OleDbDataAdapter("select * from [Sheet1$]", oledbConn)
                    oleAdapater.TableMappings.Add("Table", "TestTable")
                    Dim dataSetter As DataSet = New DataSet()
                    oleAdapater.Fill(dataSetter)
                    oledbConn.Close()

                    ' The table mapping renames the result, but the table is taken by index, so
                    ' that name does not matter here.
                    importDataTable = dataSetter.Tables(0)
                    If ValidateData(importDataTable) Then
                        ' The Import column is added only after validation, so ValidateData never
                        ' sees it; its caption is what the button handlers and InitializeRow match
                        ' on.
                        Dim blankcolumn As New DataColumn
                        With blankcolumn
                            .ColumnName = "Import"
                            .Caption = "Check to Import"
                            .DataType = System.Type.GetType("System.Boolean")
                        End With
                        importDataTable.Columns.Add(blankcolumn)

                        ugRecords.DataSource = importDataTable
                        ugRecords.DataBind()
                        ' Moves the checkbox column to the left edge of the grid.
                        ugRecords.DisplayLayout.Bands(0).Columns("Import").Header.VisiblePosition = 0

                        ' The buttons are enabled only here; the failure branches below leave the
                        ' grid and buttons as they were.
                        btCheck.Enabled = True
                        btUncheck.Enabled = True
                        btImport.Enabled = True
                    Else
                        Dim theFormLocation As Point = Me.PointToScreen(New Point(0, 0))
                        ' Places the message 150 pixels up and left of the form's middle: a form
                        ' at screen point (100, 200) that is 800 wide and 600 high gives (350,
                        ' 350). Width / 2 is a Double, rounded back to Integer on assignment.
                        Dim newXCoord As Integer = theFormLocation.X + (Me.Width / 2) - 150
                        Dim newYCoord As Integer = theFormLocation.Y + (Me.Height / 2) - 150
                        Dim newLocation As New Point(newXCoord, newYCoord)

                        theMessage = New frmMessage
                        theMessage.BannerText = "Latitude / Longitude Data Import"
                        theMessage.theMessage = "The format of the Excel sheet that you mapped to is not recognized as SDE Latitude / Longitude Data."
                        theMessage.StartPosition = FormStartPosition.Manual
                        theMessage.Location = newLocation
                        ' ShowDialog blocks until the message is dismissed; the dialog is then
                        ' disposed and the file fields cleared so the next pick starts fresh.
                        theMessage.ShowDialog()
                        theMessage.Close()
                        theMessage.Dispose()
                        OriginalFileLocation = ""
                        OriginalFileName = ""
                    End If
                Else
                    Dim theFormLocation As Point = Me.PointToScreen(New Point(0, 0))
                    Dim newXCoord As Integer = theFormLocation.X + (Me.Width / 2) - 150
                    Dim newYCoord As Integer = theFormLocation.Y + (Me.Height / 2) - 150
                    Dim newLocation As New Point(newXCoord, newYCoord)

                    theMessage = New frmMessage
                    theMessage.BannerText = "Latitude / Longitude Data Import"
                    theMessage.theMessage = "Please select the EXCEL spreadsheet to upload."
                    theMessage.StartPosition = FormStartPosition.Manual
                    theMessage.Location = newLocation
                    theMessage.ShowDialog()
                    theMessage.Close()
                    theMessage.Dispose()
                    OriginalFileLocation = ""
                    OriginalFileName = ""
                End If
            Else
                Dim theFormLocation As Point = Me.PointToScreen(New Point(0, 0))
                Dim newXCoord As Integer = theFormLocation.X + (Me.Width / 2) - 150
                Dim newYCoord As Integer = theFormLocation.Y + (Me.Height / 2) - 150
                Dim newLocation As New Point(newXCoord, newYCoord)

                theMessage = New frmMessage
                theMessage.BannerText = "Latitude / Longitude Data Import"
                theMessage.theMessage = "Please select the EXCEL spreadsheet to upload."
                theMessage.StartPosition = FormStartPosition.Manual
                theMessage.Location = newLocation
                theMessage.ShowDialog()
                theMessage.Close()
                theMessage.Dispose()
                OriginalFileLocation = ""
                OriginalFileName = ""
            End If
        Catch ex As Exception
            ' Logs the exception with form name, time, stack trace and source before telling the
            ' user, then clears the file fields like the other failure paths.
            Dim additionalInfo As New System.Collections.Specialized.NameValueCollection()
            additionalInfo.Add("Form Name", Me.Name)
            additionalInfo.Add("Date / Time", Now)
            additionalInfo.Add("Stack Trace", ex.StackTrace)
            additionalInfo.Add("The Source", ex.Source)

            ErrorWriter.Publish(ex, additionalInfo)

            Dim theFormLocation As Point = Me.PointToScreen(New Point(0, 0))
            Dim newXCoord As Integer = theFormLocation.X + (Me.Width / 2) - 150
            Dim newYCoord As Integer = theFormLocation.Y + (Me.Height / 2) - 150
            Dim newLocation As New Point(newXCoord, newYCoord)

            theMessage = New frmMessage
            theMessage.BannerText = "Latitude / Longitude Data Import"
            theMessage.theMessage = "There was an error, please try again."
            theMessage.StartPosition = FormStartPosition.Manual
            theMessage.Location = newLocation
            theMessage.ShowDialog()
            theMessage.Close()
            theMessage.Dispose()
            OriginalFileLocation = ""
            OriginalFileName = ""
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when all three exact column names are present; column order and extra
    ''' columns do not matter, and a table missing any one of them fails.
    ''' </summary>
    Private Function ValidateData(ByVal theDataTable As DataTable) As Boolean
        Dim theReturn As Boolean = False
        Dim vID As Boolean = False
        Dim vLat As Boolean = False
        Dim vLong As Boolean = False
        For Each theColumn As DataColumn In theDataTable.Columns
            If theColumn.ColumnName = "SDE PropertyID DON'T CHANGE" Then
                vID = True
            ElseIf theColumn.ColumnName = "Latitude" Then
                vLat = True
            ElseIf theColumn.ColumnName = "Longitude" Then
                vLong = True
            End If
        Next

        If vID And vLat And vLong Then
            theReturn = True
        End If

        Return theReturn
    End Function

    Private Sub ugRecords_InitializeRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles ugRecords.InitializeRow
        ' Only rows created during a file load are set up: the checkbox starts False and every
        ' other cell becomes read-only.
        If Loading Then
            For Each c As Infragistics.Win.UltraWinGrid.UltraGridCell In e.Row.Cells
                If c.Column.Header.Caption = "Check to Import" Then
                    c.Value = False
                Else
                    c.Activation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
                End If
            Next
        End If
    End Sub

    Private Sub btImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImport.Click
        Dim numImported As Integer = 0

        For Each theRow As UltraGridRow In ugRecords.Rows.GetRowEnumerator(Infragistics.Win.UltraWinGrid.GridRowType.DataRow, Nothing, Nothing)
            For Each c As Infragistics.Win.UltraWinGrid.UltraGridCell In theRow.Cells
                If c.Column.Header.Caption = "Check to Import" Then
                    ' Rows whose checkbox is not True are skipped; InitializeRow set every
                    ' checkbox to False during the load, so the cell holds a Boolean.
                    If c.Value = True Then
                        ' Update Lat / Long data here 
                        Try
                            ' Passes the raw cell values for ID, latitude and longitude; a row
                            ' whose call throws is logged with its property ID, and the loop goes
                            ' on to the next row.
                            BELMETEC.CALMEVIO.BELMETEC.ThePropertyDB.updateLatLong(theRow.Cells("SDE PropertyID DON'T CHANGE").Value, theRow.Cells("Latitude").Value, theRow.Cells("Longitude").Value)
                            ' Counts only calls that returned without an exception, so the total
                            ' shown can be below the number of checked rows.
                            numImported = numImported + 1
                        Catch ex As Exception
                            Dim additionalInfo As New System.Collections.Specialized.NameValueCollection()
                            additionalInfo.Add("Form Name", Me.Name)
                            additionalInfo.Add("Date / Time", Now)
                            additionalInfo.Add("Stack Trace", ex.StackTrace)
                            additionalInfo.Add("The Source", ex.Source)
                            additionalInfo.Add("Property ID", Convert.ToString(theRow.Cells("SDE PropertyID DON'T CHANGE").Value))
                            ErrorWriter.Publish(ex, additionalInfo)
                        End Try
                    End If
                End If
            Next
        Next

        Dim theFormLocation As Point = Me.PointToScreen(New Point(0, 0))
        Dim newXCoord As Integer = theFormLocation.X + (Me.Width / 2) - 150
        Dim newYCoord As Integer = theFormLocation.Y + (Me.Height / 2) - 150
        Dim newLocation As New Point(newXCoord, newYCoord)

        theMessage = New frmMessage
        theMessage.BannerText = "Latitude / Longitude Data Import"
        theMessage.theMessage = "Imported " & numImported & " Longitude and Latitude updates."
        theMessage.StartPosition = FormStartPosition.Manual
        theMessage.Location = newLocation
        theMessage.ShowDialog()
        theMessage.Close()
        theMessage.Dispose()
        ' The file fields are cleared but the grid stays bound, so pressing Import again sends the
        ' same checked rows.
        OriginalFileLocation = ""
        OriginalFileName = ""
    End Sub

End Class
