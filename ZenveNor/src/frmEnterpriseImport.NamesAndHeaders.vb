' Turns mapped columns of imported rows into first and last names, suffix letters, firm zone IDs
' and floodway IDs. It also lets the user supply column headers, rebuild a table from the
' verification grid, and manage the name and custom-field selectors. Header entry fills the shared
' theHeaders array. For CSV it then hands off to FormatCSV; for Excel it renames importDataTable's
' columns and rebinds ugVerifiyCSV. The first- and last-name parse comboboxes are kept in step
' with each other under the skipName flag, and their indexes choose the splitting rule getTheName
' applies to each row through theMappings. The zone and floodway lookups fetch their full
' collection on every call.
Imports BELMETEC.CALMEVIO.BELMETEC
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.Misc
Imports Microsoft.ApplicationBlocks.ExceptionManagement


Partial Public Class frmEnterpriseImport
    Inherits System.Windows.Forms.Form

#Region " Variable Initializations "
    'Little method for Custom First/Last Names and DataTable updating.
    Private Function getTheName(ByVal row As DataRow) As ArrayList
        ' Returns a two-item list, index 0 the first name and index 1 the last name, both starting
        ' as empty strings so an unmatched case yields blanks.
        Dim theName As New ArrayList
        theName.Add("")
        theName.Add("")
        Dim theF() As String
        Dim k As Integer
        Dim theO() As String
        Dim j As Integer

        ' theMappings("OFNParse") picks the rule: 0 reads no first name, 1 copies the whole mapped
        ' column, 2 reads one column as first names followed by the last name, 3 reads one column
        ' as the last name followed by first names.
        Select Case theMappings("OFNParse")
            Case 0
                'Do one last name
                If CInt(theMappings("OLNParse")) > 0 Then
                    ' Under rule 0 the first name stays empty, and the last name comes from the
                    ' OLN column only when its parse setting is above zero.
                    theName(1) = row(theMappings("OLN")).trim
                End If
            Case 1
                'Set first name completely
                theName(0) = row(theMappings("OFN")).trim
                If CInt(theMappings("OLNParse")) > 0 Then
                    theName(1) = row(theMappings("OLN")).trim
                End If
            Case 2
                ' A comma wins over spaces as the separator. Tokens are not trimmed, so "Doe,
                ' John" gives " John" with its leading space, and double spaces produce empty
                ' tokens.
                If row(theMappings("OFN")).ToString.Contains(",") Then
                    theF = row(theMappings("OFN")).ToString.Split(",")
                Else
                    theF = row(theMappings("OFN")).ToString.Replace(" ", "|").Split("|")
                End If
                ' Split always returns at least one element, so an empty or DBNull cell (ToString
                ' gives "") becomes one empty token and both names stay blank.
                If theF.Length > 0 Then
                    If theF.Length = 1 Then
                        theName(0) = theF(0)
                        theName(1) = ""
                    ElseIf theF.Length = 2 Then
                        theName(0) = theF(0)
                        theName(1) = theF(1)
                    ElseIf theF.Length > 2 Then
                        ' With three or more tokens the last one is the last name and the rest,
                        ' joined by single spaces, form the first name; "Mary Ann Smith" gives
                        ' first "Mary Ann" and last "Smith".
                        theName(1) = theF(theF.Length - 1)
                        For k = 0 To theF.Length - 2
                            If k = 0 Then
                                theName(0) = theF(k)
                            Else
                                theName(0) &= " " & theF(k)
                            End If
                        Next
                    End If
                End If
            Case 3
                ' Same separator rule as case 2, but the order is reversed: the first token is the
                ' last name.
                If row(theMappings("OFN")).ToString.Contains(",") Then
                    theO = row(theMappings("OFN")).ToString.Split(",")
                Else
                    theO = row(theMappings("OFN")).ToString.Replace(" ", "|").Split("|")
                End If
                If theO.Length > 0 Then
                    If theO.Length = 1 Then
                        theName(1) = theO(0)
                        theName(0) = ""
                    ElseIf theO.Length = 2 Then
                        theName(1) = theO(0)
                        theName(0) = theO(1)
                    ElseIf theO.Length > 2 Then
                        theName(1) = theO(theO.Length - 1)
                        ' The loop sets the last name to the first token, the first name to the
                        ' second, and appends any later tokens; "Smith John Paul" gives last
                        ' "Smith" and first "John Paul".
                        For j = 0 To theO.Length - 1
                            If j = 0 Then
                                theName(1) = theO(j)
                            ElseIf j = 1 Then
                                theName(0) = theO(j)
                            Else
                                theName(0) &= " " & theO(j)
                            End If
                        Next
                    End If
                End If
        End Select
        Return theName
    End Function

    Private Function getTheSuffix(ByVal theSuffix As String) As String
        theSuffix = theSuffix.ToUpper
        ' Only a single letter from A to Z passes, checked after upper-casing; "b" becomes "B",
        ' while "Jr", "" or "1" become "None".
        If theSuffix = "A" Or theSuffix = "B" Or theSuffix = "C" Or theSuffix = "D" Or theSuffix = "E" Or theSuffix = "F" Or theSuffix = "G" Or theSuffix = "H" Or theSuffix = "I" Or theSuffix = "J" Or theSuffix = "K" Or theSuffix = "L" Or theSuffix = "M" Or theSuffix = "N" Or theSuffix = "O" Or theSuffix = "P" Or theSuffix = "Q" Or theSuffix = "R" Or theSuffix = "S" Or theSuffix = "T" Or theSuffix = "U" Or theSuffix = "V" Or theSuffix = "W" Or theSuffix = "X" Or theSuffix = "Y" Or theSuffix = "Z" Then
            Return theSuffix
        Else
            Return "None"
        End If
    End Function

    Private Function getFirmZone(ByVal theFirm As String) As Integer
        Dim theFirmZoneID As Integer
        Dim theFirmZones As New FirmZoneCollection
        ' The whole FirmZone collection is fetched on each call and scanned without stopping, so
        ' if several zones share the name, the last match's ID wins.
        theFirmZones = FirmZone.getAllFirmZones
        For Each theFirmZone As FirmZone In theFirmZones
            If theFirmZone.FirmZone = theFirm Then
                theFirmZoneID = theFirmZone.FirmZoneID
            End If
        Next

        ' No match leaves the ID at its default 0, so the text falls back to the A-code check,
        ' which can return 7, 1 or 0.
        If theFirmZoneID < 1 Then
            theFirmZoneID = checkForA1thruA99(theFirm)
        End If

        Return theFirmZoneID
    End Function

    Private Function checkForA1thruA99(ByVal theFirm As String) As Integer
        ' The input is trimmed before the length test, so " A5 " is treated as "A5".
        Dim theChars() As Char = theFirm.Trim.ToCharArray
        Dim theNumber As Integer
        Dim theSecondNumber As Integer

        ' AndAlso runs the first-character test only after the length check passes, so index 0
        ' exists. Text that is not 2 or 3 characters long, or does not start with A, skips every
        ' branch and returns Integer's default 0.
        If theChars.Length > 1 And theChars.Length < 4 AndAlso (theChars(0) = "a" Or theChars(0) = "A") Then
            'We return 7 for A1-A99;  1 for other invalid values/Special Hazards which turn into 7            
            If theChars.Length = 3 Then
                ' Both characters after the A must be digits; "A1B" and "AB3" return 1.
                If IsNumeric(theChars(2)) Then
                    Dim a As String = theChars(2)
                    ' Assigning the one-character string to an Integer converts the digit, so "7"
                    ' becomes 7.
                    theSecondNumber = a
                Else
                    Return 1
                End If
                If IsNumeric(theChars(1)) Then
                    Dim a As String = theChars(1)
                    theNumber = a
                Else
                    Return 1
                End If
                ' The two digits are read as one number, so "A12" tests 12 and returns 7.
                ' "A00" falls through and returns 0.
                If theNumber * 10 + theSecondNumber > 0 And theNumber * 10 + theSecondNumber < 100 Then
                    Return 7
                End If

            ElseIf theChars.Length = 2 Then
                If IsNumeric(theChars(1)) Then
                    Dim a As String = theChars(1)
                    theNumber = a
                Else
                    Return 1
                End If
                ' For two characters, only "A1" to "A9" return 7; "A0" returns 1.
                If theNumber > 0 And theNumber < 10 Then
                    Return 7
                End If
                Return 1
            Else
                Return 1
            End If
        End If
    End Function

    Private Function getFloodWayID(ByVal theFloodway As String) As Integer
        Dim theFloodWayID As Integer
        Dim theFloodWays As New FloodWayTypeCollection
        ' "Potential" is looked up under the stored name "Possible"; any other text is compared
        ' exactly, including case.
        If theFloodway = "Potential" Then
            theFloodway = "Possible"
        End If
        theFloodWays = FloodWayType.getAllFloodWayTypes
        For Each theFloodWayType As FloodWayType In theFloodWays
            If theFloodWayType.FloodWay = theFloodway Then
                theFloodWayID = theFloodWayType.FloodWayID
            End If
        Next
        ' Any ID outside 1 to 3, including 0 when no type matched, is forced to 3, so unknown text
        ' returns 3.
        If theFloodWayID > 3 Or theFloodWayID < 1 Then
            theFloodWayID = 3
        End If
        Return theFloodWayID
    End Function

#End Region


#Region " Mapping and Loading of CSV and Excel into Grid "
    Private Sub cbHeaders_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbHeaders.SelectedIndexChanged
        ' Index 2 of cbHeaders shows the header entry controls. Any other choice hides them and
        ' resets the hint label to the sample pipe-separated list of twelve numbers.
        If sender.selectedIndex = 2 Then
            lbAddHeaders.Visible = True
            tbColumnHeaders.Visible = True
            btAddHeaders.Visible = True
        Else
            lbAddHeaders.Visible = False
            lbAddHeaders.Text = "1|2|3|4|5|6|7|8|9|10|11|12"
            tbColumnHeaders.Visible = False
            btAddHeaders.Visible = False
        End If
    End Sub

    Private Sub btAddHeaders_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btAddHeaders.Click
        ' The mode comes from btFormatCSV's caption. A case-sensitive "CSV" check runs first, then
        ' a case-insensitive "EXCEL" check; a caption matching neither does nothing.
        If btFormatCSV.Text.Contains("CSV") Then
            Dim theName As String = tbColumnHeaders.Text.Trim
            Dim theRawHeaders As String()
            If theName.Length > 0 Then
                ' Headers are typed separated by pipes and must match nupNumberOfColumns in count;
                ' "Name|Address|Zip" needs the spinner at 3, and "Name|" counts as two entries.
                theRawHeaders = theName.Split("|")
                If theRawHeaders.Length <> nupNumberOfColumns.Value Then
                    theMessage = New frmMessage
                    theMessage.BannerText = "Enterprise Import"
                    theMessage.theMessage = "The number of columns from the drop down does not match the number of column headers you entered."
                    theMessage.OverridePosition = True
                    theMessage.ShowDialog()
                Else
                    ' theHeaders is shared with the rest of the form. It is resized to the column
                    ' count before being filled with the trimmed entries, so index i names column
                    ' i.
                    ReDim theHeaders(Convert.ToInt32(nupNumberOfColumns.Value - 1))
                    Dim headerIndex As Integer = 0
                    For Each theHeader As String In theRawHeaders
                        theHeaders(headerIndex) = theHeader.Trim
                        headerIndex += 1
                    Next
                    Dim goodHeaders As Boolean = True

                    'Check the headers for dups straight away.
                    goodHeaders = checkTheHeaders(theHeaders)
                    ' On duplicates, theHeaders shrinks to a single unset element so the rejected
                    ' names are not kept. Otherwise madeColumns is set before FormatCSV runs.
                    If goodHeaders = False Then
                        theMessage = New frmMessage
                        ReDim theHeaders(0)
                        theMessage.BannerText = "Enterprise Import"
                        theMessage.theMessage = "Your headers contains duplicates."
                        theMessage.OverridePosition = True
                        theMessage.ShowDialog()
                    Else
                        madeColumns = True
                        FormatCSV()
                    End If
                End If
            Else
                theMessage = New frmMessage
                theMessage.BannerText = "Enterprise Import"
                theMessage.theMessage = "Please enter header names."
                theMessage.OverridePosition = True
                theMessage.ShowDialog()
            End If
        ElseIf btFormatCSV.Text.ToUpper.Contains("EXCEL") Then
            Dim theName As String = tbColumnHeaders.Text.Trim
            Dim theRawHeaders As String()
            If theName.Length > 0 Then
                theRawHeaders = theName.Split("|")
                If theRawHeaders.Length <> nupNumberOfColumns.Value Then
                    theMessage = New frmMessage
                    theMessage.BannerText = "Enterprise Import"
                    theMessage.theMessage = "The number of columns from the drop down does not match the number of column headers you entered."
                    theMessage.OverridePosition = True
                    theMessage.ShowDialog()
                Else
                    ReDim theHeaders(Convert.ToInt32(nupNumberOfColumns.Value - 1))
                    Dim headerIndex As Integer = 0
                    For Each theHeader As String In theRawHeaders
                        theHeaders(headerIndex) = theHeader.Trim
                        headerIndex += 1
                    Next
                    Dim goodHeaders As Boolean = True

                    'Check the headers for dups straight away.
                    goodHeaders = checkTheHeaders(theHeaders)
                    ' Same duplicate handling as the CSV path, but on success the Excel data
                    ' already sits in importDataTable and is changed in place.
                    If goodHeaders = False Then
                        ReDim theHeaders(0)
                        theMessage = New frmMessage
                        theMessage.BannerText = "Enterprise Import"
                        theMessage.theMessage = "Your headers contains duplicates."
                        theMessage.OverridePosition = True
                        theMessage.ShowDialog()
                    Else
                        ' The current column names are saved before the renaming loop replaces
                        ' them with theHeaders, one by one by index.
                        Dim theDataColumnNames(Convert.ToInt32(nupNumberOfColumns.Value - 1)) As Object
                        Dim i As Integer
                        For i = 0 To Convert.ToInt32(nupNumberOfColumns.Value - 1)
                            theDataColumnNames(i) = importDataTable.Columns(i).ColumnName
                        Next
                        For i = 0 To Convert.ToInt32(nupNumberOfColumns.Value - 1)
                            importDataTable.Columns(i).ColumnName = theHeaders(i)
                        Next
                        ' The saved names go back in as a new row appended at the end of the
                        ' table. The text that had served as column names therefore still appears
                        ' in the grid as data.
                        Dim theRow As DataRow = importDataTable.NewRow
                        Dim c As Integer = 0
                        For Each theColumnName As String In theDataColumnNames
                            ' A cell that cannot take the name as its value throws. The Catch
                            ' leaves that cell empty so the row is still added.
                            Try
                                theRow(c) = theColumnName
                            Catch ex As Exception
                                'do nothing, just columns needing to be left empty.
                            End Try

                            c += 1
                        Next

                        importDataTable.Rows.Add(theRow)

                        ' Rebinding the verification grid shows the renamed columns and the extra
                        ' row.
                        ugVerifiyCSV.DataSource = importDataTable
                        ugVerifiyCSV.DataBind()
                    End If
                End If
            Else
                theMessage = New frmMessage
                theMessage.BannerText = "Enterprise Import"
                theMessage.theMessage = "Please enter header names."
                theMessage.OverridePosition = True
                theMessage.ShowDialog()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each header is trimmed, upper-cased and compared against every entry, itself included. A
    ''' count of 1 is normal and above 1 means a duplicate, so {"Zip", "zip "} fails.
    ''' </summary>
    Private Function checkTheHeaders(ByVal theHeaders As Array) As Boolean
        Dim duplicateCount As Integer
        Dim goodHeaders As Boolean = True
        Dim theHeaderArray As New ArrayList
        For Each theHeader As String In theHeaders
            theHeaderArray.Add(theHeader)
        Next

        Dim i As Integer = 0
        duplicateCount = 0
        For Each theField As String In theHeaders
            duplicateCount = 0
            For i = 0 To theHeaderArray.Count - 1
                If theField.Trim.ToUpper = theHeaderArray(i).Trim.ToUpper Then
                    duplicateCount += 1
                End If
            Next
            If duplicateCount > 1 Then
                goodHeaders = False
                Exit For
            End If
        Next

        Return goodHeaders

    End Function

    Private Function refreshDataTable()
        'Refresh our datatable.
        Dim theDataTable As New System.Data.DataTable
        ' Clone copies only the schema of importDataTable. The new table holds just what
        ' ugVerifiyCSV currently shows, edits included, copied cell by cell by column index;
        ' importDataTable itself is left unchanged.
        theDataTable = importDataTable.Clone

        For Each newRow As UltraGridRow In ugVerifiyCSV.Rows
            Dim theRow As DataRow = theDataTable.NewRow

            For Each theCell As UltraGridCell In newRow.Cells
                theRow(theCell.Column.Index) = theCell.Value
            Next
            theDataTable.Rows.Add(theRow)
        Next

        Return theDataTable
    End Function

#End Region


#Region " Incase we need to do something when the form is disposed... "
    Private Sub frmEnterpriseImport_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Any exception while checking or closing the popup is ignored so loadStatusBar on the MDI
        ' parent still runs.
        Try
            If thePopup.Visible = True Then
                thePopup.Close()
            End If
        Catch ex As Exception

        End Try
        frmMDIParent.loadStatusBar()
    End Sub
#End Region


#Region " New Version of finding custom fields. "

    Private Sub frmEnterpriseImport_MouseClick(sender As Object, e As MouseEventArgs) Handles Me.MouseClick
        ' Clicking empty form space moves focus to tbRow1, the same field handleNameBullshit
        ' focuses when it ends.
        tbRow1.Focus()
    End Sub

    'Need to handle this, so when a name column gets selected, then the First or Last Parse Index will be changed as well.
    Private Sub handleNameBullshit(ByVal theControl As String)

        Try
            ' skipName makes nested calls skip the update. Control changes made below therefore
            ' cannot start a second pass while one is running.
            If Not skipName Then
                skipName = True
                ' A control name containing "Parse" means a parse-rule combobox changed; otherwise
                ' a name column combobox or name text changed.
                If theControl.Contains("Parse") Then
                    'If we selected a COLUMN to use the parse on, this method should be called.
                    If theControl.Contains("OFN") Then

                        'This is to update the other parse control.
                        If cboOFNParse.SelectedIndex > 1 Then
                            cboOLNParse.SelectedIndex = cboOFNParse.SelectedIndex
                            cbOLN.SelectedIndex = cbOFN.SelectedIndex
                            tbOLNText.Text = cbOLN.Text
                            tbOFNText.Text = cbOFN.Text
                        ElseIf cboOFNParse.SelectedIndex = 1 Then
                            cboOLNParse.SelectedIndex = 1
                            If tbOLNText.Text = tbOFNText.Text Then
                                cbOLN.SelectedIndex = 0
                                tbOLNText.Text = "None"
                            End If
                        ElseIf cboOFNParse.SelectedIndex = 0 Then
                            cboOLNParse.SelectedIndex = 0
                            cbOFN.SelectedIndex = 0
                            cbOLN.SelectedIndex = 0
                            tbOFNText.Text = "None"
                            tbOLNText.Text = "None"
                        End If
                    Else
                        ' Mirror image of the first-name branch, driven by the last-name parse
                        ' setting.
                        If cboOLNParse.SelectedIndex > 1 Then
                            cboOFNParse.SelectedIndex = cboOLNParse.SelectedIndex
                            cbOFN.SelectedIndex = cbOLN.SelectedIndex
                            tbOFNText.Text = cbOFN.Text
                            tbOLNText.Text = cbOLN.Text
                        ElseIf cboOLNParse.SelectedIndex = 1 Then
                            cboOFNParse.SelectedIndex = 1
                            If tbOFNText.Text = tbOLNText.Text Then
                                cbOFN.SelectedIndex = 0
                                tbOFNText.Text = "None"
                            End If
                        ElseIf cboOLNParse.SelectedIndex = 0 Then
                            cboOFNParse.SelectedIndex = 0
                            cbOLN.SelectedIndex = 0
                            cbOFN.SelectedIndex = 0
                            tbOLNText.Text = "None"
                            tbOFNText.Text = "None"
                        End If
                    End If

                Else
                    'If we selected a cbHeader (Column) to use, or change the selected name text.
                    'Change our name text to match what is selected in the combobox changes.
                    If theControl.Contains("OFN") Then
                        ' The name text follows the chosen column's caption. Under a split rule
                        ' the other name is pointed at the same column, because one column feeds
                        ' both names.
                        tbOFNText.Text = cbOFN.Text

                        'This is to update the other parse and combobox...
                        If cboOFNParse.SelectedIndex > 1 Then
                            tbOLNText.Text = tbOFNText.Text
                            cbOLN.SelectedIndex = cbOFN.SelectedIndex
                        ElseIf cboOFNParse.SelectedIndex = 1 Then
                            If tbOFNText.Text = tbOLNText.Text Then
                                cbOLN.SelectedIndex = 0
                                tbOLNText.Text = "None"
                            End If
                        End If
                    Else
                        ' The last-name side copies its column to the first-name side under a
                        ' split rule, and under rule 1 clears a first-name entry whose text
                        ' matches.
                        tbOLNText.Text = cbOLN.Text

                        'This is to update the other parse and combobox...
                        If cboOFNParse.SelectedIndex > 1 Then
                            tbOFNText.Text = tbOLNText.Text
                            cbOFN.SelectedIndex = cbOLN.SelectedIndex
                        ElseIf cboOLNParse.SelectedIndex = 1 Then
                            If tbOLNText.Text = tbOFNText.Text Then
                                cbOFN.SelectedIndex = 0
                                tbOFNText.Text = "None"
                            End If
                        End If
                    End If
                End If
            End If
            ' Clearing the flag lets later user changes be handled again.
            skipName = False
        Catch ex As Exception

        End Try
        ' Focus returns to tbRow1 whether or not the update ran.
        tbRow1.Focus()
    End Sub

    Public Sub ReLoadCustomFieldPanel()
        'cbCustomeFields
        cbCustomeFields.DataSource = Nothing
        cbCustomeFields.Items.Clear()

        Dim theCollection As New CustomFieldCollection
        Dim baseCollection As New CustomFieldCollection
        baseCollection = CustomField.getAllCustomFields
        Dim tempC As New CustomField
        ' A placeholder with ID 0 always comes first and is selected, so a selected value of 0
        ' means no field was chosen.
        tempC.CustomField = "Select One..."
        tempC.CustomFieldID = 0
        theCollection.add(tempC)
        For Each theCF As CustomField In baseCollection
            ' Fields already shown in either custom slot, matched against the lbCustom1 and
            ' lbCustom2 text, are left out so the same field cannot be added twice.
            If lbCustom1.Text = theCF.CustomField Or lbCustom2.Text = theCF.CustomField Then
            Else
                theCollection.add(theCF)
            End If

        Next

        With cbCustomeFields
            .DataSource = theCollection
            .DisplayMember = "CustomField"
            .ValueMember = "CustomFieldID"
        End With
        cbCustomeFields.SelectedIndex = 0

        ' Fewer than two items means only the placeholder is left, so the picker and btAddField
        ' are disabled.
        If cbCustomeFields.Items.Count < 2 Then
            cbCustomeFields.Enabled = False
            btAddField.Enabled = False
        End If
    End Sub

    Private Sub btRemoveCF1_Click(sender As Object, e As EventArgs) Handles btRemoveCF1.Click

        lbCustom1.Visible = False
        ' Clearing the label text matters: ReLoadCustomFieldPanel filters fields by these labels,
        ' so the removed field becomes selectable again.
        lbCustom1.Text = ""
        tbCustom1.Visible = False
        cbCustom1.Visible = False
        btRemoveCF1.Visible = False

        'Reload the screen we are left with.
        For Each s As String In finalHeaders
        Next
        ' The combobox is unbound before clearing, for the same ComboBox reason as in
        ' ReLoadCustomFieldPanel.
        cbCustom1.DataSource = Nothing
        cbCustom1.Items.Clear()

        'Get the custom fields all back
        rearrangeCustomFields()
    End Sub
    Private Sub btRemoveCF2_Click(sender As Object, e As EventArgs) Handles btRemoveCF2.Click

        ' Same steps as btRemoveCF1_Click, applied to the second custom-field slot and its label,
        ' text box, combobox and button.
        lbCustom2.Visible = False
        lbCustom2.Text = ""
        tbCustom2.Visible = False
        cbCustom2.Visible = False
        btRemoveCF2.Visible = False

        'Reload the screen we are left with.
        For Each s As String In finalHeaders
        Next
        cbCustom2.DataSource = Nothing
        cbCustom2.Items.Clear()

        'Get the custom fields all back
        rearrangeCustomFields()
    End Sub

#End Region

End Class
