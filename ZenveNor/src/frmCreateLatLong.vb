''' <summary>
''' Lists every property's ID, composed address, latitude and longitude in a read-only grid and
''' exports that grid to an Excel file on the desktop. On load, createDataSet defines a four-column
''' table, one row is added per property, and the table is bound to the grid. The export handler
''' asks CheckFileName for a file name that is not yet taken, exports, shows the saved path in a
''' message form over the parent window, then closes. The parent's status bar is refreshed both on
''' load and on disposal.
''' </summary>
Public Class frmCreateLatLong
    ''' <summary>
    ''' Starts as the frmMessage default instance; the export handler replaces it with a fresh
    ''' instance before showing it.
    ''' </summary>
    Private theMessage = frmMessage

    Private Sub frmCreateLatLong_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        frmMDIParent.loadStatusBar()
    End Sub

    Private Sub frmCreateLatLong_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' A failure to load the icon is ignored, so the form still opens with the default
            ' icon.
            Me.Icon = My.Resources.sdeIcon
        Catch
        End Try
        Me.Name = "frmCreateLatLong"
        frmMDIParent.loadStatusBar()

        Dim theDataSet As New DataSet
        ' Table 0 has the columns PropertyID, Address, Latitude and Longitude in that order; the
        ' loop below writes to them by index 0 to 3.
        theDataSet = createDataSet()

        Dim theProperties As New BELMETEC.CALMEVIO.BELMETEC.ThePropertyCollection
        theProperties = BELMETEC.CALMEVIO.BELMETEC.TheProperty.getAllProperties()
        For Each TheProperty As BELMETEC.CALMEVIO.BELMETEC.TheProperty In theProperties
            Dim theRow As DataRow = theDataSet.Tables(0).NewRow
            theRow.Item(0) = TheProperty.ThePropertyID
            Try
                ' If any part of this expression throws, the whole cell becomes "Not Provided"
                ' rather than a partial address.
                theRow(1) = TheProperty.ThePropertyAddress.AddressLine1 & " " & _
                TheProperty.ThePropertyAddress.AddressLine2 & " " & _
                BELMETEC.CALMEVIO.BELMETEC.StreetSuffix.getStreetSuffix(TheProperty.ThePropertyAddress.StreetSuffixID).StreetSuffix & " " & _
                TheProperty.ThePropertyAddress.City & ", " & _
                BELMETEC.CALMEVIO.BELMETEC.State.getState(TheProperty.ThePropertyAddress.StateID).State & " " & _
                TheProperty.ThePropertyAddress.Zip & " " & _
                BELMETEC.CALMEVIO.BELMETEC.County.getCounty(TheProperty.ThePropertyAddress.CountyID).County
            Catch ex As Exception
                theRow(1) = "Not Provided"
            End Try

            Try
                ' The column is typed Double, so a value that cannot be stored or a getter that
                ' throws leaves the cell null.
                theRow(2) = TheProperty.Latitude
            Catch ex As Exception
                theRow(2) = DBNull.Value
            End Try
            Try
                theRow(3) = TheProperty.Longitude
            Catch ex As Exception
                theRow(3) = DBNull.Value
            End Try

            theDataSet.Tables(0).Rows.Add(theRow)
        Next

        ' Binding raises InitializeRow for each row, which disables its cells.
        ugRecords.DataSource = theDataSet.Tables(0)
        ugRecords.DataBind()

        ugRecords.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
    End Sub
    Private Sub ugRecords_InitializeRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles ugRecords.InitializeRow
        Dim theCell As Infragistics.Win.UltraWinGrid.UltraGridCell
        For Each theCell In e.Row.Cells
            ' With every cell disabled the grid is view-only; its contents only matter for the
            ' export.
            theCell.Activation = Infragistics.Win.UltraWinGrid.Activation.Disabled
        Next
    End Sub

    ''' <summary>
    ''' Builds a one-table DataSet with two string columns followed by two Double columns; the load
    ''' loop depends on this column order.
    ''' </summary>
    Private Function createDataSet() As DataSet
        Dim theDataSet As New DataSet
        Dim theDataTable As New DataTable
        theDataSet.Tables.Add(theDataTable)
        Dim theIDColumn As DataColumn

        theIDColumn = New DataColumn

        theIDColumn.DataType = Type.GetType("System.String")
        theIDColumn.ColumnName = "PropertyID"
        theIDColumn.Caption = "SDE PropertyID DON'T CHANGE"

        theDataSet.Tables(0).Columns.Add(theIDColumn) ' Column one added

        Dim theAddressColumn As DataColumn

        theAddressColumn = New DataColumn

        theAddressColumn.DataType = Type.GetType("System.String")
        theAddressColumn.ColumnName = "Address"
        theAddressColumn.Caption = "Address - Any changes will not be recognized"

        theDataSet.Tables(0).Columns.Add(theAddressColumn) ' Column Two added

        Dim theLatitudeColumn As New DataColumn

        theLatitudeColumn.DataType = Type.GetType("System.Double")
        theLatitudeColumn.ColumnName = "Latitude"
        theLatitudeColumn.Caption = "Latitude"

        theDataSet.Tables(0).Columns.Add(theLatitudeColumn) ' Column Three added

        Dim theLongitudeColumn As New DataColumn

        theLongitudeColumn.DataType = Type.GetType("System.Double")
        theLongitudeColumn.ColumnName = "Longitude"
        theLongitudeColumn.Caption = "Longitude"

        theDataSet.Tables(0).Columns.Add(theLongitudeColumn) ' Column Four added


        Return theDataSet
    End Function

    Private Sub btExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExport.Click

        ugRecords.UseAppStyling = False
        Me.Cursor = Cursors.WaitCursor
        Dim fileToWriteTo As String
        Dim filePath As String
        fileToWriteTo = Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\"
        ' CheckFileName returns only the file name with its extension; the desktop folder is
        ' prefixed when exporting.
        filePath = CheckFileName("SDELatLongData")

        UltraGridExcelExporter1.Export(ugRecords, fileToWriteTo & filePath)
        Dim theMessageLocation As New Point
        Dim x, y As Integer
        Dim pos As System.Drawing.Point
        pos = frmMDIParent.PointToScreen(New System.Drawing.Point(0, 0))
        ' Width / 2 is floating-point division and is rounded when stored in the Integer. For
        ' example, a parent at screen point (100, 50) that is 801 by 600 gives 500.5, rounded to
        ' 500, and y is 350. The message's top-left corner, not its centre, is placed at the
        ' parent's centre.
        x = pos.X + (frmMDIParent.Width / 2)
        y = pos.Y + (frmMDIParent.Height / 2)
        theMessageLocation.X = x
        theMessageLocation.Y = y
        theMessage = New frmMessage
        theMessage.BannerText = "Full SDE Data Export"

        theMessage.theMessage = "The data has been save here : " & fileToWriteTo & filePath
        theMessage.StartPosition = FormStartPosition.Manual
        theMessage.Location = theMessageLocation
        theMessage.ShowDialog()

        Me.Cursor = Cursors.Default


        ' ShowDialog blocks until the message is dismissed, so the form closes only after the user
        ' has seen the path.
        Me.Close()
    End Sub
    ''' <summary>
    ''' Tries name.xls first, then name_2.xls, name_3.xls and so on, and returns the first name with
    ''' no matching file on the desktop. For example, if SDELatLongData.xls and SDELatLongData_2.xls
    ''' exist, it returns "SDELatLongData_3.xls". The suffix _1 is never produced.
    ''' </summary>
    Private Function CheckFileName(ByVal theFileName As String) As String
        Dim intcounter As Integer
        Dim FileNameCheck As String
        Dim FileNameCheckSpec As String
        Dim Flag As Boolean = False

        FileNameCheckSpec = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)

        FileNameCheckSpec = FileNameCheckSpec & "\" & theFileName

        intcounter = 1
        FileNameCheck = ""
        Do
            ' The first pass checks the name without a numeric suffix; later passes append the
            ' counter.
            If intcounter = 1 Then
                If System.IO.File.Exists(FileNameCheckSpec & ".xls") Then
                    intcounter = intcounter + 1
                Else
                    theFileName = theFileName & ".xls"
                    Flag = True
                End If
            Else
                If System.IO.File.Exists(FileNameCheckSpec & "_" & intcounter & ".xls") Then
                    intcounter = intcounter + 1
                Else
                    theFileName = theFileName & "_" & intcounter & ".xls"
                    Flag = True
                End If
            End If
        Loop Until Flag = True

        Return theFileName
    End Function


End Class
