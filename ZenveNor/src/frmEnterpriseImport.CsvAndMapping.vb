' Reads a delimited text file or an Access table into a DataTable, shows it read-only in the
' ugVerifiyCSV grid, and then fills the field-mapping panel with the source column names. For text
' files, FormatCSV flattens the file into one array of values (theInputString) and builds a
' preview table; the Import button then calls createDataTable to rebuild importDataTable and
' finalHeaders from that array. For Access, btGetTable_Click loads importDataTable straight from
' the chosen table, and the get*Headers methods take finalHeaders from its column captions.
' showMapping binds a "None"-first copy of finalHeaders to every mapping combo box. The remaining
' handlers keep the mouse wheel from changing those combo boxes and move focus to a row text box.
Imports BELMETEC
Imports System.IO
Imports ZenveNor.DLookups

Partial Public Class frmEnterpriseImport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds theDataTable from the file at OriginalFileLocation, using the separator in cbValues
    ''' and the column count in nupNumberOfColumns, and keeps the flat value array in theInputString
    ''' for createDataTable. Any exception is published through ErrorWriter and shown in a message
    ''' box rather than passed to the caller.
    ''' </summary>
    Private Sub FormatCSV()
        Try
            ' Headers the user typed (madeColumns) are kept; any others are rebuilt below.
            If madeColumns = False Then theHeaders = Nothing
            theDataTable.Rows.Clear()
            theDataTable.Columns.Clear()

            'parse body of csv 
            Dim hasHeaderRow As Boolean
            Dim theSeparator As String
            theSeparator = cbValues.Text
            ' "Yes" is accepted in any case. Other text goes through CBool, so "True" and "False"
            ' parse, while text such as "No" throws and falls back to True only when headers were
            ' typed.
            If cbHeaders.Text.Trim.ToUpper = "YES" Then
                hasHeaderRow = True
            Else
                Try
                    hasHeaderRow = CBool(cbHeaders.Text)
                Catch ex As Exception
                    If madeColumns = True Then
                        hasHeaderRow = True
                    Else
                        hasHeaderRow = False
                    End If
                End Try
            End If
            ' A column count below 1 does nothing at all, not even show a message.
            If nupNumberOfColumns.Value >= 1 Then

                Dim theArray() As String
                Dim theRows As Integer
                Dim s As System.IO.StreamReader
                Dim theString As String
                Dim theHeaderString As String
                ' Selection index 1 or typed headers parse the file now. Index 2 shows the
                ' controls for typing headers, and any other choice asks the user to pick one.
                If cbHeaders.SelectedIndex = 1 Or madeColumns = True Then
                    s = System.IO.File.OpenText(OriginalFileLocation)
                    ' The whole file is read into memory at once, and then closed.
                    theString = s.ReadToEnd()
                    s.Close()
                    If madeColumns = True Then
                        Dim t As String = ""
                        For Each theHeader As String In theHeaders
                            ' Typed headers are joined with the separator and put ahead of the
                            ' file text, so they come out as the first row of values.
                            t &= theHeader & theSeparator
                        Next
                        t &= theString
                        theString = t
                    End If
                    ' Line breaks become separators, so the file is one flat run of values. The
                    ' rows below are rebuilt purely by counting nupNumberOfColumns values per row.
                    theString = theString.Replace(vbCrLf, theSeparator)
                    theHeaderString = theSeparator
                    ' A trailing line break leaves one empty value at the end. With 4 columns and
                    ' 3 full lines this gives 13 values, and the integer division below drops the
                    ' extra one.
                    theArray = theString.Split(theHeaderString)
                    ' The whole flat array is kept, header values included, so createDataTable can
                    ' rebuild its table later without reading the file again.
                    theInputString = theArray
                    Try
                        ' Without typed headers theHeaders was set to Nothing at the top, so
                        ' reading Length throws and the Catch builds the headers. Either way, the
                        ' headers are the first nupNumberOfColumns values.
                        If theHeaders.Length < 1 Then
                            ReDim theHeaders(nupNumberOfColumns.Value - 1)
                            For i As Integer = 0 To nupNumberOfColumns.Value - 1
                                theHeaders(i) = theArray(i)
                            Next
                        End If
                    Catch ex As Exception
                        ReDim theHeaders(nupNumberOfColumns.Value - 1)
                        For i As Integer = 0 To nupNumberOfColumns.Value - 1
                            theHeaders(i) = theArray(i)
                        Next
                    End Try
                    ' Each header becomes a String column. Two equal header names make Columns.Add
                    ' throw, which sends control to the outer Catch and its error message.
                    For Each theHeader As String In theHeaders
                        Dim theColumn As New DataColumn(theHeader)
                        theColumn.DataType = Type.GetType("System.String")
                        theDataTable.Columns.Add(theColumn)
                    Next
                    ' Values are counted as one header row plus data rows. With 12 values and 4
                    ' columns this gives 12 / 4 - 1 = 2 data rows. The division drops the leftover
                    ' values of an unfinished row, so 15 values give 3 - 1 = 2 data rows too.
                    theRows = (theArray.Length \ nupNumberOfColumns.Value) - 1
                    Dim newValues() As String
                    ' Row i starts at flat index i * columns, because indexes 0 to columns - 1
                    ' hold the headers. With 4 columns, row 2 takes values 8 through 11, each
                    ' trimmed.
                    For i As Integer = 1 To theRows
                        Dim theRow As DataRow
                        ReDim newValues(nupNumberOfColumns.Value - 1)
                        Dim j, k As Integer
                        j = CInt(i * nupNumberOfColumns.Value)
                        k = 0
                        ' c only counts the passes; j walks through the flat values and k through
                        ' the slots of the new row.
                        For c As Integer = j To j + (nupNumberOfColumns.Value - 1)
                            newValues(k) = theArray(j).Trim
                            j += 1
                            k += 1
                        Next
                        theRow = theDataTable.NewRow
                        For x As Integer = 0 To nupNumberOfColumns.Value - 1
                            theRow(x) = newValues(x)
                        Next
                        theDataTable.Rows.Add(theRow)
                    Next
                    ' Once the preview is bound, the Import button is shown, which leads on to
                    ' btCSVImport_Click.
                    ugVerifiyCSV.DataSource = theDataTable
                    ugVerifiyCSV.DataBind()
                    ugVerifiyCSV.Visible = True
                    btCSVImport.Visible = True
                ElseIf cbHeaders.SelectedIndex = 2 Then
                    lbAddHeaders.Visible = True
                    tbColumnHeaders.Visible = True
                    btAddHeaders.Visible = True
                Else
                    theMessage = New frmMessage
                    theMessage.BannerText = "Enterprise Import"
                    theMessage.theMessage = "Pleae indicate if the columns in this data have headers."
                    theMessage.OverridePosition = True
                    theMessage.ShowDialog()
                End If

            End If
        Catch ex As Exception
            ' The form name, time, stack trace and source go with the exception to ErrorWriter.
            Dim theExtraInfo As New System.Collections.Specialized.NameValueCollection
            theExtraInfo.Add("Form Name", Me.Name)
            theExtraInfo.Add("Date / Time", Now)
            theExtraInfo.Add("Stack Trace", ex.StackTrace)
            theExtraInfo.Add("The Source", ex.Source)
            ErrorWriter.Publish(ex, theExtraInfo)
            theMessage = New frmMessage
            theMessage.BannerText = "Enterprise Import"
            theMessage.theMessage = "Unable to import data. Check the format of the file or your selections."
            theMessage.OverridePosition = True
            theMessage.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Chooses a path from the caption of btFormatCSV. "CSV" is matched case-sensitively, while the
    ''' other formats are matched after ToUpper. The CSV path rebuilds importDataTable from
    ''' theInputString, and the other paths read the captions of the existing importDataTable. Each
    ''' path ends in showMapping, which needs finalHeaders, and a caption that matches nothing does
    ''' nothing.
    ''' </summary>
    Private Sub btCSVImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCSVImport.Click
        If btFormatCSV.Text.Contains("CSV") Then
            createDataTable()
            showMapping()
        ElseIf btFormatCSV.Text.Contains("XML") Then
            getXMLHeaders()
            showMapping()
        ElseIf btFormatCSV.Text.ToUpper.Contains("EXCEL") Then
            getXLSHeaders()
            showMapping()
        ElseIf btFormatCSV.Text.ToUpper.Contains("ACCESS") Then
            getAccessHeaders()
            showMapping()
        End If
    End Sub

    ''' <summary>
    ''' Copies the column captions of importDataTable into finalHeaders in column order. With no
    ''' columns, ReDim to -1 gives an empty array, so showMapping lists only "None".
    ''' </summary>
    Private Sub getAccessHeaders()
        Dim theNumberOfFields As Integer
        Dim volatileCounter As Integer = 0
        theNumberOfFields = importDataTable.Columns.Count - 1
        ReDim finalHeaders(theNumberOfFields)
        For Each theCol As DataColumn In importDataTable.Columns
            finalHeaders(volatileCounter) = theCol.Caption
            volatileCounter += 1
        Next
    End Sub
    ''' <summary>
    ''' Fills finalHeaders from the importDataTable captions, with the same steps as
    ''' getAccessHeaders.
    ''' </summary>
    Private Sub getXLSHeaders()
        Dim theNumberOfFields As Integer
        Dim volatileCounter As Integer = 0
        theNumberOfFields = importDataTable.Columns.Count - 1
        ReDim finalHeaders(theNumberOfFields)
        For Each theCol As DataColumn In importDataTable.Columns
            finalHeaders(volatileCounter) = theCol.Caption
            volatileCounter += 1
        Next
    End Sub
    ''' <summary>
    ''' Fills finalHeaders from the importDataTable captions, with the same steps as
    ''' getAccessHeaders.
    ''' </summary>
    Private Sub getXMLHeaders()
        Dim theNumberOfFields As Integer
        Dim volatileCounter As Integer = 0
        theNumberOfFields = importDataTable.Columns.Count - 1
        ReDim finalHeaders(theNumberOfFields)
        For Each theCol As DataColumn In importDataTable.Columns
            finalHeaders(volatileCounter) = theCol.Caption
            volatileCounter += 1
        Next
    End Sub

    ''' <summary>
    ''' Uses the text of cbValues as the table name and opens the file at OriginalFileLocation
    ''' through the Jet OLE DB provider as an Access database.
    ''' </summary>
    Private Sub btGetTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGetTable.Click
        Dim tableName As String = cbValues.Text
        Dim strConnection As String = _
            "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
            OriginalFileLocation
        Dim objConnection As OleDb.OleDbConnection = _
            New OleDb.OleDbConnection(strConnection)
        objConnection.Open()
        ' Doubling each "]" keeps a table name that contains a closing bracket inside the
        ' bracketed identifier.
        Dim strSQL As String = "SELECT * from [" & tableName.Replace("]", "]]") & "]"
        Dim objCommand As OleDb.OleDbCommand = _
            New OleDb.OleDbCommand(strSQL, objConnection)
        Dim objDataReader As OleDb.OleDbDataReader
        objDataReader = objCommand.ExecuteReader(CommandBehavior.SequentialAccess)

        Dim da As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter(objCommand)

        ' Starts from an empty table, so getting a table again does not add its rows twice or
        ' keep the columns of an earlier table.
        importDataTable.Rows.Clear()
        importDataTable.Columns.Clear()
        ' Load takes its columns from the reader's schema, so importDataTable ends up with the
        ' Access table's own column names and types.
        importDataTable.Load(objDataReader)
        objDataReader.Close()
        objConnection.Close()
        ugVerifiyCSV.DataSource = importDataTable
        ugVerifiyCSV.DataBind()
        ugVerifiyCSV.Visible = True
        btCSVImport.Visible = True

    End Sub


    ''' <summary>
    ''' Runs for each row the grid initializes and sets every cell to NoEdit, so the preview cannot
    ''' be edited.
    ''' </summary>
    Private Sub ugVerifiyCSV_InitializeRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles ugVerifiyCSV.InitializeRow
        Dim theCell As Infragistics.Win.UltraWinGrid.UltraGridCell
        Dim theCemumerator As Infragistics.Win.UltraWinGrid.CellEnumerator
        theCemumerator = e.Row.Cells.GetEnumerator
        Do While theCemumerator.MoveNext
            theCell = theCemumerator.Current
            theCell.Activation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        Loop
    End Sub

    ''' <summary>
    ''' Calls the form's OnMouseWheel first so the form can scroll, then marks the event handled so
    ''' the combo box keeps its selection. The cast needs the event args to be
    ''' HandledMouseEventArgs.
    ''' </summary>
    Public Overloads Sub cbValues_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbValues.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim mme As HandledMouseEventArgs
        mme = CType(m, HandledMouseEventArgs)
        mme.Handled = True
    End Sub

    ''' <summary>
    ''' Reacts only for the Access and Excel captions. For Access, picking a table shows the Get
    ''' Table button. For Excel, index 1 hides the column count, index 2 shows it, and other indexes
    ''' disable the format button; formatXLS runs after every Excel selection change.
    ''' </summary>
    Private Sub cbValues_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbValues.SelectedIndexChanged
        Select Case btFormatCSV.Text.ToUpper
            Case Is = "FORMAT ACCESS"
                btGetTable.Visible = True
            Case Is = "FORMAT EXCEL"
                If cbValues.SelectedIndex = 1 Then
                    btFormatCSV.Enabled = True
                    Label1.Visible = False
                    nupNumberOfColumns.Visible = False
                ElseIf cbValues.SelectedIndex = 2 Then
                    btFormatCSV.Enabled = True
                    Label1.Visible = True
                    nupNumberOfColumns.Visible = True
                Else
                    btFormatCSV.Enabled = False
                End If
                formatXLS()
        End Select
    End Sub

    ''' <summary>
    ''' Takes the first nupNumberOfColumns values of theInputString as headers, stores them as
    ''' finalHeaders and rebuilds importDataTable as String columns. It relies on FormatCSV having
    ''' filled theInputString with the same column count.
    ''' </summary>
    Private Sub createDataTable()
        Dim theNumberExcludedRows As Integer
        Dim theFinalHeaders(nupNumberOfColumns.Value - 1) As String
        For i As Integer = 0 To nupNumberOfColumns.Value - 1
            theFinalHeaders(i) = theInputString(i)
        Next
        finalHeaders = theFinalHeaders
        ' Starts from an empty table, so a second Import click does not add the columns again.
        importDataTable.Rows.Clear()
        importDataTable.Columns.Clear()
        For Each theHeader As String In theFinalHeaders
            Dim theColumn As New DataColumn(theHeader)
            theColumn.DataType = Type.GetType("System.String")
            importDataTable.Columns.Add(theColumn)
        Next
        ' Counts whole rows after the header row, with Mod removing the leftover values.
        ' With 13 values and 4 columns the remainder is 1, so (13 - 1) / 4 - 1 = 2 data rows, and
        ' the last value is dropped.
        theNumberExcludedRows = (theInputString.Length - (theInputString.Length Mod theFinalHeaders.Length)) / theFinalHeaders.Length - 1
        ' A count below 1, as when the data has only a header row, is raised to 1.
        If theNumberExcludedRows < 1 Then
            theNumberExcludedRows = 1
        End If
        For i As Integer = 1 To theNumberExcludedRows
            Dim theRow As DataRow
            theRow = importDataTable.NewRow
            Dim newValues(theFinalHeaders.Length - 1) As String
            Dim j, k As Integer
            ' Row i reads flat indexes i * columns through i * columns + columns - 1. Unlike the
            ' preview, these values are stored without trimming.
            j = i * theFinalHeaders.Length
            k = 1
            For l As Integer = 0 To nupNumberOfColumns.Value - 1
                newValues(l) = (theInputString(j + l))
                k += 1
            Next
            For x As Integer = 0 To nupNumberOfColumns.Value - 1
                theRow(x) = newValues(x)
            Next
            importDataTable.Rows.Add(theRow)
        Next
    End Sub

    ''' <summary>
    ''' Sets DataSource and SelectedIndex on each mapping combo box, which raises
    ''' SelectedIndexChanged on the name combo boxes, whose handlers call handleNameBullshit.
    ''' skipName stays True for the whole fill and is cleared at the end.
    ''' </summary>
    Private Sub showMapping()
        skipName = True
        pnlMapping.Visible = True
        ' Each list puts "None" at index 0, followed by the headers in source order, so index n
        ' means header n - 1. With headers A, B and C, index 2 is "B". Each combo box gets its own
        ' list, because combo boxes bound to one shared list share its current position.
        Dim theOLNFieldCollection As New Collection
        theOLNFieldCollection.Add("None")
        For Each theHeader As String In finalHeaders
            theOLNFieldCollection.Add(theHeader)
        Next
        cbOLN.DataSource = theOLNFieldCollection
        cbOLN.SelectedIndex = 0
        Dim theOFNFieldCollection As New Collection
        theOFNFieldCollection.Add("None")
        For Each theHeader As String In finalHeaders
            theOFNFieldCollection.Add(theHeader)
        Next
        cbOFN.DataSource = theOFNFieldCollection
        cbOFN.SelectedIndex = 0

        pnlMapping.Visible = True

        ' The parse selectors for both name fields are reset to their first entry.
        cboOFNParse.SelectedIndex = 0

        cboOLNParse.SelectedIndex = 0


        Dim theLotNumberFieldCollection As New Collection
        theLotNumberFieldCollection.Add("None")
        For Each theHeader As String In finalHeaders
            theLotNumberFieldCollection.Add(theHeader)
        Next
        cbLotNumber.DataSource = theLotNumberFieldCollection
        cbLotNumber.SelectedIndex = 0

        Dim theParcelFieldCollection As New Collection
        theParcelFieldCollection.Add("None")
        For Each theHeader As String In finalHeaders
            theParcelFieldCollection.Add(theHeader)
        Next
        cbParcelNumber.DataSource = theParcelFieldCollection
        cbParcelNumber.SelectedIndex = 0
        Dim theAddressLine1FieldCollection As New Collection
        theAddressLine1FieldCollection.Add("None")
        For Each theHeader As String In finalHeaders
            theAddressLine1FieldCollection.Add(theHeader)
        Next
        cbAddressLine1.DataSource = theAddressLine1FieldCollection
        cbAddressLine1.SelectedIndex = 0
        Dim theAddressLine2FieldCollection As New Collection
        theAddressLine2FieldCollection.Add("None")
        For Each theHeader As String In finalHeaders
            theAddressLine2FieldCollection.Add(theHeader)
        Next
        cbAddressLine2.DataSource = theAddressLine2FieldCollection
        cbAddressLine2.SelectedIndex = 0

        Dim theStreetSuffixFieldCollection As New Collection
        theStreetSuffixFieldCollection.Add("None")
        For Each theHeader As String In finalHeaders
            theStreetSuffixFieldCollection.Add(theHeader)
        Next

        cbStreetSuffix.DataSource = theStreetSuffixFieldCollection
        cbStreetSuffix.SelectedIndex = 0

        cbStreetSuffixParse.SelectedIndex = 0


        ' The street suffix, unit and direction text boxes are reset to "None" along with their
        ' combo boxes.
        tbStreetSuffix.Text = "None"
        Dim theUnitFieldCollection As New Collection
        theUnitFieldCollection.Add("None")
        For Each theHeader As String In finalHeaders
            theUnitFieldCollection.Add(theHeader)
        Next

        cbUnit.DataSource = theUnitFieldCollection
        cbUnit.SelectedIndex = 0

        tbUnit.Text = "None"

        Dim theDirectionFieldCollection As New Collection
        theDirectionFieldCollection.Add("None")
        For Each theHeader As String In finalHeaders
            theDirectionFieldCollection.Add(theHeader)
        Next

        cbDirection.DataSource = theDirectionFieldCollection
        cbDirection.SelectedIndex = 0
        tbDirection.Text = "None"

        Dim theCityFieldCollection As New Collection
        theCityFieldCollection.Add("None")
        For Each theHeader As String In finalHeaders
            theCityFieldCollection.Add(theHeader)
        Next
        cbCity.DataSource = theCityFieldCollection
        cbCity.SelectedIndex = 0

        Dim theCountyFieldCollection As New Collection
        theCountyFieldCollection.Add("None")
        For Each theHeader As String In finalHeaders
            theCountyFieldCollection.Add(theHeader)
        Next
        cbCounty.DataSource = theCountyFieldCollection
        cbCounty.SelectedIndex = 0

        Dim theStateFieldCollection As New Collection
        theStateFieldCollection.Add("None")
        For Each theHeader As String In finalHeaders
            theStateFieldCollection.Add(theHeader)
        Next
        cbState.DataSource = theStateFieldCollection
        cbState.SelectedIndex = 0

        Dim theZipFieldCollection As New Collection
        theZipFieldCollection.Add("None")
        For Each theHeader As String In finalHeaders
            theZipFieldCollection.Add(theHeader)
        Next
        cbZip.DataSource = theZipFieldCollection
        cbZip.SelectedIndex = 0

        Dim theCommunityNameFieldCollection As New Collection
        theCommunityNameFieldCollection.Add("None")
        For Each theHeader As String In finalHeaders
            theCommunityNameFieldCollection.Add(theHeader)
        Next
        cbCommunityName.DataSource = theCommunityNameFieldCollection
        cbCommunityName.SelectedIndex = 0

        Dim theCommunityIDFieldCollection As New Collection
        theCommunityIDFieldCollection.Add("None")
        For Each theHeader As String In finalHeaders
            theCommunityIDFieldCollection.Add(theHeader)
        Next
        cbCommunityID.DataSource = theCommunityIDFieldCollection
        cbCommunityID.SelectedIndex = 0

        Dim theDateOfConstructionFieldCollection As New Collection
        theDateOfConstructionFieldCollection.Add("None")
        For Each theHeader As String In finalHeaders
            theDateOfConstructionFieldCollection.Add(theHeader)
        Next
        cbDateOfConstruction.DataSource = theDateOfConstructionFieldCollection
        cbDateOfConstruction.SelectedIndex = 0

        Dim theFirmPanelFieldCollection As New Collection
        theFirmPanelFieldCollection.Add("None")
        For Each theHeader As String In finalHeaders
            theFirmPanelFieldCollection.Add(theHeader)
        Next
        cbFirmPanel.DataSource = theFirmPanelFieldCollection
        cbFirmPanel.SelectedIndex = 0

        Dim theSuffixFieldCollection As New Collection
        theSuffixFieldCollection.Add("None")
        For Each theHeader As String In finalHeaders
            theSuffixFieldCollection.Add(theHeader)
        Next
        cbSuffix.DataSource = theSuffixFieldCollection
        cbSuffix.SelectedIndex = 0

        Dim theDateOfFirmPanelFieldCollection As New Collection
        theDateOfFirmPanelFieldCollection.Add("None")
        For Each theHeader As String In finalHeaders
            theDateOfFirmPanelFieldCollection.Add(theHeader)
        Next
        cbDateOfFirmPanel.DataSource = theDateOfFirmPanelFieldCollection
        cbDateOfFirmPanel.SelectedIndex = 0

        Dim theFirmZoneFieldCollection As New Collection
        theFirmZoneFieldCollection.Add("None")
        For Each theHeader As String In finalHeaders
            theFirmZoneFieldCollection.Add(theHeader)
        Next
        cbFirmZone.DataSource = theFirmZoneFieldCollection
        cbFirmZone.SelectedIndex = 0
        Dim theBFEFieldCollection As New Collection
        theBFEFieldCollection.Add("None")
        For Each theHeader As String In finalHeaders
            theBFEFieldCollection.Add(theHeader)
        Next
        cbBFE.DataSource = theBFEFieldCollection
        cbBFE.SelectedIndex = 0

        Dim theRegulatoryFloodway As New Collection
        theRegulatoryFloodway.Add("None")
        For Each theHeader As String In finalHeaders
            theRegulatoryFloodway.Add(theHeader)
        Next
        cbRegFloodway.DataSource = theRegulatoryFloodway
        cbRegFloodway.SelectedIndex = 0

        Dim theStructureType As New Collection

        theStructureType.Add("None")
        For Each theHeader As String In finalHeaders
            theStructureType.Add(theHeader)
        Next
        cbStructureType.DataSource = theStructureType
        cbStructureType.SelectedIndex = 0

        Dim thePhoneNumberFieldCollection As New Collection

        thePhoneNumberFieldCollection.Add("None")
        For Each theHeader As String In finalHeaders
            thePhoneNumberFieldCollection.Add(theHeader)
        Next
        cbPhoneNumber.DataSource = thePhoneNumberFieldCollection
        cbPhoneNumber.SelectedIndex = 0

        Dim theLongitudeFieldCollection As New Collection

        theLongitudeFieldCollection.Add("None")
        For Each theHeader As String In finalHeaders
            theLongitudeFieldCollection.Add(theHeader)
        Next
        cbLongitude.DataSource = theLongitudeFieldCollection
        cbAddressLine1.SelectedIndex = 0
        Dim theLatitudeFieldCollection As New Collection
        theLatitudeFieldCollection.Add("None")
        For Each theHeader As String In finalHeaders
            theLatitudeFieldCollection.Add(theHeader)
        Next
        cbLatitude.DataSource = theLatitudeFieldCollection
        cbLatitude.SelectedIndex = 0

        Dim theSubdivisionFieldCollection As New Collection
        theSubdivisionFieldCollection.Add("None")
        For Each theHeader As String In finalHeaders
            theSubdivisionFieldCollection.Add(theHeader)
        Next
        cbSubdivision.DataSource = theSubdivisionFieldCollection
        cbSubdivision.SelectedIndex = 0

        Dim theFFEFieldCollection As New Collection
        theFFEFieldCollection.Add("None")
        For Each theHeader As String In finalHeaders
            theFFEFieldCollection.Add(theHeader)
        Next
        cbFFE.DataSource = theFFEFieldCollection
        cbFFE.SelectedIndex = 0

        Dim theDatumFieldCollection As New Collection
        theDatumFieldCollection.Add("None")
        For Each theHeader As String In finalHeaders
            theDatumFieldCollection.Add(theHeader)
        Next
        cbDatum.DataSource = theDatumFieldCollection
        cbDatum.SelectedIndex = 0

        Dim theTotalSquareFootFieldCollection As New Collection
        theTotalSquareFootFieldCollection.Add("None")
        For Each theHeader As String In finalHeaders
            theTotalSquareFootFieldCollection.Add(theHeader)
        Next
        cbTotalSqFt.DataSource = theTotalSquareFootFieldCollection
        cbTotalSqFt.SelectedIndex = 0

        ' Custom fields are loaded after all the standard lists are bound.
        loadCustomFields()
        ' Scrolls the form back to the top and puts focus on tbRow1 before skipName is cleared.
        Me.AutoScrollPosition = New Point(0, 0)
        tbRow1.Focus()
        skipName = False
    End Sub

    ''' <summary>
    ''' Moving focus to tbRow1 takes it off the combo box, so later keys and wheel turns do not
    ''' change its selection.
    ''' </summary>
    Private Sub cboOFNParse_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOFNParse.DropDownClosed
        tbRow1.Focus()
    End Sub

    Private Sub cboOFNParse_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOFNParse.MouseLeave
        tbRow1.Focus()
    End Sub

    Public Overloads Sub cboOFNParse_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cboOFNParse.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim mme As HandledMouseEventArgs
        mme = CType(m, HandledMouseEventArgs)
        mme.Handled = True
    End Sub

    ''' <summary>
    ''' Passes a key naming the changed control to handleNameBullshit. The other name selectors do
    ''' the same with "OFN", "OLNParse" and "OLN".
    ''' </summary>
    Private Sub cboOFNParse_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOFNParse.SelectedIndexChanged
        handleNameBullshit("OFNParse")
    End Sub

    ''' <summary>
    ''' Handles the cbOLN drop-down closing and returns focus to tbRow1.
    ''' </summary>
    Private Sub cbOFN_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbOLN.DropDownClosed
        tbRow1.Focus()
    End Sub

    ''' <summary>
    ''' Handles the mouse leaving cbOLN and returns focus to tbRow1.
    ''' </summary>
    Private Sub cbOFN_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbOLN.MouseLeave
        tbRow1.Focus()
    End Sub

    Public Overloads Sub cbOFN_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbOFN.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim mme As HandledMouseEventArgs
        mme = CType(m, HandledMouseEventArgs)
        mme.Handled = True
    End Sub

    Private Sub cbOFN_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbOFN.SelectedIndexChanged
        handleNameBullshit("OFN")

    End Sub

    Private Sub cboOLNParse_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOLNParse.DropDownClosed
        tbRow1.Focus()
    End Sub

    Private Sub cboOLNParse_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOLNParse.MouseLeave
        tbRow1.Focus()
    End Sub

    Public Overloads Sub cboOLNParse_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cboOLNParse.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim mme As HandledMouseEventArgs
        mme = CType(m, HandledMouseEventArgs)
        mme.Handled = True
    End Sub

    Private Sub cboOLNParse_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOLNParse.SelectedIndexChanged
        handleNameBullshit("OLNParse")

    End Sub

    ''' <summary>
    ''' Handles the cbOFN drop-down closing and returns focus to tbRow1.
    ''' </summary>
    Private Sub cbOLN_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbOFN.DropDownClosed
        tbRow1.Focus()
    End Sub

    ''' <summary>
    ''' Handles the mouse leaving cbOFN and returns focus to tbRow1.
    ''' </summary>
    Private Sub cbOLN_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbOFN.MouseLeave
        tbRow1.Focus()
    End Sub

    Public Overloads Sub cbOLN_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbOLN.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim mme As HandledMouseEventArgs
        mme = CType(m, HandledMouseEventArgs)
        mme.Handled = True
    End Sub

    Private Sub cbOLN_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbOLN.SelectedIndexChanged
        handleNameBullshit("OLN")


    End Sub

    ''' <summary>
    ''' The lot number selector sends focus to tbRow2 instead of tbRow1.
    ''' </summary>
    Private Sub cbLotNumber_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbLotNumber.DropDownClosed
        tbRow2.Focus()
    End Sub

    Private Sub cbLotNumber_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbLotNumber.MouseLeave
        tbRow2.Focus()
    End Sub
End Class
