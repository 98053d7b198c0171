' Shows the validation problems of a residential assessment form in three grids: blocking errors
' from ErrorProvider1, warnings from ErrorProvider2 and suggestions from ErrorProvider3. The
' caller must set theForm before calling loadData. loadData then walks each provider's _errorList
' and asks getValues for a pipe-delimited record per control, which becomes one grid row. It also
' derives isValid, IsComplete and IsWriteable for the caller to read. Double-clicking a row looks
' up the named control on theForm, switches to a tab, focuses the control and closes this dialog.
' The Save, Fix and Close buttons set isValid or HardClose and end the dialog.
Imports System.Windows.Forms.Control

Public Class frmShowErrors

    ''' <summary>
    ''' Owning form that every lookup reads: error lists, providers, field values and the tab
    ''' control. It must be assigned before loadData or any double-click handler runs, or those
    ''' calls fail on Nothing.
    ''' </summary>
    Public theForm As frmNewResidential
    ''' <summary>
    ''' Starts True. loadData clears it when any blocking error exists, every double-click handler
    ''' and the Fix button clear it, and only the Save button sets it back to True.
    ''' </summary>
    Public isValid As Boolean = True
    ''' <summary>
    ''' Set by loadData: True only when both the blocking and the warning grids are empty.
    ''' Suggestions never affect it.
    ''' </summary>
    Public IsComplete As Boolean
    ''' <summary>
    ''' loadData always sets this to the opposite of IsComplete, so a form with any blocking error
    ''' or warning is reported as writeable.
    ''' </summary>
    Public IsWriteable As Boolean

    ''' <summary>
    ''' Runs the same build, bind and layout sequence three times, once per provider, then sets the
    ''' completion flags from the grids' row counts. Calling it twice rebinds fresh tables but does
    ''' not reset isValid or make hidden grids and the Save button visible again.
    ''' </summary>
    Public Sub loadData()

        ' Column order is fixed. Indexes 0 and 4 are hidden further down, indexes 1 to 3 get the
        ' visible widths, and the double-click handlers read "ControlID" and "ControlType" by
        ' name, so renaming or reordering a column breaks those lookups.
        Dim dt As DataTable = New DataTable
        dt.Columns.Add("ControlID")
        dt.Columns.Add("The Field")
        dt.Columns.Add("Your Entry")
        dt.Columns.Add("Required Format")
        dt.Columns.Add("ControlType")


        ' One row per control in this provider's list. Each listed control needs a matching Case
        ' in getValues that yields exactly four pipe-separated fields, because indexes 0 to 3 of
        ' the split result are read unconditionally.
        For Each theControl As Control In theForm.ErrorProvider1._errorList
            Dim theRow As DataRow
            theRow = dt.NewRow
            Dim theValues As String = getValues(theControl, theForm)
            ' Worked example: tbZip holding "1234" gives "Building Zip|1234|<error text>|TextBox".
            ' Split yields four strings, which fill columns 1 to 4, while column 0 takes the
            ' control's own Name.
            Dim splitValues() As String = theValues.Split("|")
            theRow.Item(0) = theControl.Name
            theRow.Item(1) = splitValues(0)
            theRow.Item(2) = splitValues(1)
            theRow.Item(3) = splitValues(2)
            theRow.Item(4) = splitValues(3)
            dt.Rows.Add(theRow)
        Next

        ' DataBind builds the grid's layout from the table, so the column hiding and widths below
        ' only work after it.
        ugStopErrors.DataSource = dt
        ugStopErrors.DataBind()
        ugStopErrors.Text = "These errors must be corrected before you can save this assessment."
        ' ControlID and ControlType stay in the row, hidden, so a double-click can still find and
        ' classify the control.
        ugStopErrors.DisplayLayout.Bands(0).Columns.Item(0).Hidden = True
        ugStopErrors.DisplayLayout.Bands(0).Columns.Item(4).Hidden = True
        ugStopErrors.DisplayLayout.Bands(0).Columns.Item(1).Width = 211
        ugStopErrors.DisplayLayout.Bands(0).Columns.Item(2).Width = 211
        ugStopErrors.DisplayLayout.Bands(0).Columns.Item(3).Width = 265
        ugStopErrors.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        ' Blocking errors control saving. With no rows the grid disappears. With any row the Save
        ' button is hidden, so btSave_Click can only run when this list is empty, and isValid is
        ' cleared.
        If ugStopErrors.DisplayLayout.Rows.Count < 1 Then
            Me.ugStopErrors.Visible = False
        Else
            Me.btSave.Visible = False
            Me.isValid = False
        End If


        ' Warnings use the same five-column shape from ErrorProvider2. They hide their grid when
        ' empty but never hide Save or change isValid here.
        Dim dt1 As DataTable = New DataTable
        dt1.Columns.Add("ControlID")
        dt1.Columns.Add("The Field")
        dt1.Columns.Add("Your Entry")
        dt1.Columns.Add("Required Format")
        dt1.Columns.Add("ControlType")

        For Each theControl As Control In theForm.ErrorProvider2._errorList
            Dim theRow As DataRow
            theRow = dt1.NewRow
            Dim theValues As String = getValues(theControl, theForm)
            Dim splitValues() As String = theValues.Split("|")
            theRow.Item(0) = theControl.Name
            theRow.Item(1) = splitValues(0)
            theRow.Item(2) = splitValues(1)
            theRow.Item(3) = splitValues(2)
            theRow.Item(4) = splitValues(3)
            dt1.Rows.Add(theRow)
        Next

        ugWarning.DataSource = dt1
        ugWarning.DataBind()
        ugWarning.Text = "These errors must be corrected before this can be a valid assessment."
        ugWarning.DisplayLayout.Bands(0).Columns.Item(0).Hidden = True
        ugWarning.DisplayLayout.Bands(0).Columns.Item(4).Hidden = True
        ugWarning.DisplayLayout.Bands(0).Columns.Item(1).Width = 211
        ugWarning.DisplayLayout.Bands(0).Columns.Item(2).Width = 211
        ugWarning.DisplayLayout.Bands(0).Columns.Item(3).Width = 275
        ugWarning.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        If ugWarning.DisplayLayout.Rows.Count < 1 Then
            Me.ugWarning.Visible = False
        End If


        ' Suggestions from ErrorProvider3 are informational only. Besides hiding their grid when
        ' empty, they do not affect any flag.
        Dim dt2 As DataTable = New DataTable
        dt2.Columns.Add("ControlID")
        dt2.Columns.Add("The Field")
        dt2.Columns.Add("Your Entry")
        dt2.Columns.Add("Required Format")
        dt2.Columns.Add("ControlType")

        For Each theControl As Control In theForm.ErrorProvider3._errorList
            Dim theRow As DataRow
            theRow = dt2.NewRow
            Dim theValues As String = getValues(theControl, theForm)
            Dim splitValues() As String = theValues.Split("|")
            theRow.Item(0) = theControl.Name
            theRow.Item(1) = splitValues(0)
            theRow.Item(2) = splitValues(1)
            theRow.Item(3) = splitValues(2)
            theRow.Item(4) = splitValues(3)
            dt2.Rows.Add(theRow)
        Next

        ugSuggestions.DataSource = dt2
        ugSuggestions.DataBind()
        ugSuggestions.Text = "It is suggested that you provide the following information."
        ugSuggestions.DisplayLayout.Bands(0).Columns.Item(0).Hidden = True
        ugSuggestions.DisplayLayout.Bands(0).Columns.Item(4).Hidden = True
        ugSuggestions.DisplayLayout.Bands(0).Columns.Item(1).Width = 211
        ugSuggestions.DisplayLayout.Bands(0).Columns.Item(2).Width = 211
        ugSuggestions.DisplayLayout.Bands(0).Columns.Item(3).Width = 275
        ugSuggestions.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        If ugSuggestions.DisplayLayout.Rows.Count < 1 Then
            Me.ugSuggestions.Visible = False
        End If

        ' Example: 0 blocking rows and 2 warning rows makes IsComplete False and IsWriteable True.
        ' Only 0 and 0 gives IsComplete True. Both operands of And are always evaluated, which is
        ' harmless here.
        If Me.ugStopErrors.Rows.Count < 1 And Me.ugWarning.Rows.Count < 1 Then
            Me.IsComplete = True
            Me.IsWriteable = False
        Else
            Me.IsComplete = False
            Me.IsWriteable = True
        End If
    End Sub

    ''' <summary>
    ''' Maps a control name to "label|entry|error text|control type". The label is the wording shown
    ''' to the user and the entry is the current value read from theForm. The error text comes from
    ''' the provider hard-coded in each Case, so a control must sit in that same provider's list to
    ''' show its message. The type tag picks the branch in the double-click handlers. A name with no
    ''' Case returns an empty string.
    ''' </summary>
    Private Function getValues(ByVal theControl As Control, ByVal theForm As frmNewResidential) As String
        Dim theString As String = ""
        Select Case theControl.Name
            Case "cbResidenceType"
                theString = "Residence Type|"
                ' The selected item's member is read late-bound with no Nothing guard, so this
                ' Case expects an item to be selected. The cases wrapped in If(... Is Nothing, "",
                ' ...) fall back to an empty entry instead.
                theString = theString & theForm.cbResidenceType.SelectedItem.ResidenceType & "|"
                theString = theString & theForm.ErrorProvider1.GetError(theControl).ToString & "|ComboBox"
            Case "tbCommunityNameID"
                theString = "NFIP Community ID|"
                theString = theString & theForm.tbCommunityNameID.Text & "|"
                theString = theString & theForm.ErrorProvider1.GetError(theControl).ToString & "|TextBox"
            Case "cbDateOfInspection"
                theString = "Date of Inspection|"
                theString = theString & theForm.cbDateOfInspection.Value & "|"
                theString = theString & theForm.ErrorProvider1.GetError(theControl).ToString & "|UltraDateTime"
            Case "tbFloorElevation"
                theString = "Elev. of Lowest Floor|"
                theString = theString & theForm.tbFloorElevation.Text & "|"
                theString = theString & theForm.ErrorProvider2.GetError(theControl).ToString & "|TextBox"
            Case "tbLatitude"
                theString = "Latitude|"
                theString = theString & theForm.tbLatitude.Text & "|"
                theString = theString & theForm.ErrorProvider2.GetError(theControl).ToString & "|TextBox"
            ' This list name has its own Case but reports tbLatitude's text and label, so its row
            ' shows the same entry as the plain latitude field. The double-click lookup still
            ' searches for the name "tbLatitudeVState".
            Case "tbLatitudeVState"
                theString = "Latitude|"
                theString = theString & theForm.tbLatitude.Text & "|"
                theString = theString & theForm.ErrorProvider2.GetError(theControl).ToString & "|TextBox"
            Case "tbLongitude"
                theString = "Longitude|"
                theString = theString & theForm.tbLongitude.Text & "|"
                theString = theString & theForm.ErrorProvider2.GetError(theControl).ToString & "|TextBox"
            Case "tbLongitudeVState"
                theString = "Longitude|"
                theString = theString & theForm.tbLongitude.Text & "|"
                theString = theString & theForm.ErrorProvider2.GetError(theControl).ToString & "|TextBox"
            ' Tagged "TextBox" despite its cb prefix, so a double-click handles it in the TextBox
            ' branch and casts it to TextBox.
            Case "cbDateOfConstruction"
                theString = "Year of Construction|"
                theString = theString & theForm.cbDateOfConstruction.Text & "|"
                theString = theString & theForm.ErrorProvider2.GetError(theControl).ToString & "|TextBox"
            Case "cbQuality"
                theString = "Quality|"
                ' The guard leaves the entry empty when nothing is selected, keeping the record at
                ' four fields.
                theString = theString & If(theForm.cbQuality.SelectedItem Is Nothing, "", theForm.cbQuality.SelectedItem.Quality) & "|"
                theString = theString & theForm.ErrorProvider2.GetError(theControl).ToString & "|ComboBox"
            Case "cbDateOfDamage"
                theString = "Date Damage Occurred|"
                theString = theString & theForm.cbDateOfDamage.Value & "|"
                theString = theString & theForm.ErrorProvider2.GetError(theControl).ToString & "|UltraDateTime"
            Case "cbDamage"
                theString = "Cause of Damage|"
                theString = theString & If(theForm.cbDamage.SelectedItem Is Nothing, "", theForm.cbDamage.SelectedItem.DamageType) & "|"
                theString = theString & theForm.ErrorProvider2.GetError(theControl).ToString & "|ComboBox"
            Case "tbDurationOfFlood"
                theString = "Duration of Flood (Value)|"
                theString = theString & theForm.tbDurationOfFlood.Text & "|"
                theString = theString & theForm.ErrorProvider2.GetError(theControl).ToString & "|TextBox"
            Case "cbUnitOfMeasureTime"
                theString = "Duration of Flood (time measurement)|"
                theString = theString & theForm.cbUnitOfMeasureTime.Text & "|"
                theString = theString & theForm.ErrorProvider2.GetError(theControl).ToString & "|ComboBox"
            Case "tbDepthOfFlood"
                theString = "Depth of Flood Above Ground|"
                theString = theString & theForm.tbDepthOfFlood.Text & "|"
                theString = theString & theForm.ErrorProvider2.GetError(theControl).ToString & "|TextBox"
            Case "tbDepthOfFloodAboveFloor"
                theString = "Depth of Flood Above First Floor|"
                theString = theString & theForm.tbDepthOfFloodAboveFloor.Text & "|"
                theString = theString & theForm.ErrorProvider2.GetError(theControl).ToString & "|TextBox"
            Case "tbFirmPanelNumber"
                theString = "FIRM Panel Number|"
                theString = theString & theForm.tbFirmPanelNumber.Text & "|"
                theString = theString & theForm.ErrorProvider2.GetError(theControl).ToString & "|TextBox"
            Case "cbSuffix"
                theString = "Suffix|"
                theString = theString & theForm.cbSuffix.Text & "|"
                theString = theString & theForm.ErrorProvider2.GetError(theControl).ToString & "|ComboBox"
            Case "cbDateOfFirmPanel"
                theString = "Date of FIRM Panel|"
                theString = theString & theForm.cbDateOfFirmPanel.Value & "|"
                theString = theString & theForm.ErrorProvider2.GetError(theControl).ToString & "|UltraDateTime"
            Case "cbFirmZone"
                theString = "FIRM Zone|"
                theString = theString & If(theForm.cbFirmZone.SelectedItem Is Nothing, "", theForm.cbFirmZone.SelectedItem.FirmZone) & "|"
                theString = theString & theForm.ErrorProvider2.GetError(theControl).ToString & "|ComboBox"
            Case "tbBFE"
                theString = "Base Flood Elevation|"
                theString = theString & theForm.tbBFE.Text & "|"
                theString = theString & theForm.ErrorProvider2.GetError(theControl).ToString & "|TextBox"
            Case "cbFloodWay"
                theString = "Regulatory Floodway|"
                theString = theString & If(theForm.cbFloodWay.SelectedItem Is Nothing, "", theForm.cbFloodWay.SelectedItem.Floodway) & "|"
                theString = theString & theForm.ErrorProvider2.GetError(theControl).ToString & "|ComboBox"
            Case "tbBaseCostPerSF"
                theString = "Base Cost per SqFt|"
                theString = theString & theForm.tbBaseCostPerSF.Text & "|"
                theString = theString & theForm.ErrorProvider2.GetError(theControl).ToString & "|TextBox"
            Case "tbLocalMultiplier"
                theString = "Geographic Adjustment|"
                theString = theString & theForm.tbLocalMultiplier.Text & "|"
                theString = theString & theForm.ErrorProvider2.GetError(theControl).ToString & "|TextBox"
            Case "cbDepreciation"
                theString = "Depreciation Determination|"
                theString = theString & theForm.cbDepreciation.Text & "|"
                theString = theString & theForm.ErrorProvider2.GetError(theControl).ToString & "|ComboBox"
            Case "tbDepreciationPercent"
                theString = "Depreciation Percentage|"
                theString = theString & theForm.tbDepreciationPercent.Text & "|"
                theString = theString & theForm.ErrorProvider2.GetError(theControl).ToString & "|TextBox"
            Case "rtbExplanation"
                theString = "Explanation for depreciation|"
                theString = theString & theForm.rtbExplanation.Text & "|"
                theString = theString & theForm.ErrorProvider2.GetError(theControl).ToString & "|RichTextBox"
            ' From here on, building, mailing and inspector details read ErrorProvider3, matching
            ' the suggestions list that loadData builds from that provider.
            Case "tbFirstName"
                theString = "Building First Name|"
                theString = theString & theForm.tbFirstName.Text & "|"
                theString = theString & theForm.ErrorProvider3.GetError(theControl).ToString & "|TextBox"
            Case "tbLastName"
                theString = "Building Last Name|"
                theString = theString & theForm.tbLastName.Text & "|"
                theString = theString & theForm.ErrorProvider3.GetError(theControl).ToString & "|TextBox"
            Case "tbAddressLine1"
                theString = "Building Street Number|"
                theString = theString & theForm.tbAddressLine1.Text & "|"
                theString = theString & theForm.ErrorProvider3.GetError(theControl).ToString & "|TextBox"
            Case "tbAddressLine2"
                theString = "Building Street Name|"
                theString = theString & theForm.tbAddressLine2.Text & "|"
                theString = theString & theForm.ErrorProvider3.GetError(theControl).ToString & "|TextBox"
            Case "cbStreetSuffix"
                theString = "Building Street Suffix|"
                theString = theString & theForm.cbStreetSuffix.SelectedItem.StreetSuffix & "|"
                theString = theString & theForm.ErrorProvider3.GetError(theControl).ToString & "|ComboBox"
            Case "tbCity"
                theString = "Building City|"
                theString = theString & theForm.tbCity.Text & "|"
                theString = theString & theForm.ErrorProvider3.GetError(theControl).ToString & "|TextBox"
            Case "cbState"
                theString = "Building State|"
                theString = theString & If(theForm.cbState.SelectedItem Is Nothing, "", theForm.cbState.SelectedItem.State) & "|"
                theString = theString & theForm.ErrorProvider3.GetError(theControl).ToString & "|ComboBox"
            Case "cbCounty"
                theString = "Building County|"
                ' Any exception while reading the selected county, for instance when no county
                ' item is selected, makes the entry read "State not selected". The error text and
                ' type tag are still appended, so the record keeps four fields either way.
                Try
                    theString = theString & theForm.cbCounty.SelectedItem.County & "|"
                    theString = theString & theForm.ErrorProvider3.GetError(theControl).ToString & "|ComboBox"
                Catch ex As Exception
                    theString = theString & "State not selected|"
                    theString = theString & theForm.ErrorProvider3.GetError(theControl).ToString & "|ComboBox"
                End Try
            Case "tbZip"
                theString = "Building Zip|"
                theString = theString & theForm.tbZip.Text & "|"
                theString = theString & theForm.ErrorProvider3.GetError(theControl).ToString & "|TextBox"
            Case "tbPhoneNumber"
                theString = "Building Phone Number|"
                ' Only parentheses and hyphens are removed from the masked text. For example,
                ' "(123) 456-7890" becomes "123 4567890", because spaces and any prompt characters
                ' remain.
                theString = theString & theForm.tbPhoneNumber.Text.Replace("(", "").Replace(")", "").Replace("-", "") & "|"
                theString = theString & theForm.ErrorProvider3.GetError(theControl).ToString & "|MaskedTextBox"
            Case "tbOwnerFirstName"
                theString = "Mailing First Name|"
                theString = theString & theForm.tbOwnerFirstName.Text & "|"
                theString = theString & theForm.ErrorProvider3.GetError(theControl).ToString & "|TextBox"
            Case "tbOwnerLastName"
                theString = "Mailing Last Name|"
                theString = theString & theForm.tbOwnerLastName.Text & "|"
                theString = theString & theForm.ErrorProvider3.GetError(theControl).ToString & "|TextBox"
            Case "tbOwnerAddressLine1"
                theString = "Mailing Street Number|"
                theString = theString & theForm.tbOwnerAddressLine1.Text & "|"
                theString = theString & theForm.ErrorProvider3.GetError(theControl).ToString & "|TextBox"
            Case "tbOwnerAddressLine2"
                theString = "Mailing Street Name|"
                theString = theString & theForm.tbOwnerAddressLine2.Text & "|"
                theString = theString & theForm.ErrorProvider3.GetError(theControl).ToString & "|TextBox"
            Case "cbOwnerStreetSuffix"
                theString = "Mailing Street Suffix|"
                theString = theString & theForm.cbOwnerStreetSuffix.SelectedItem.StreetSuffix & "|"
                theString = theString & theForm.ErrorProvider3.GetError(theControl).ToString & "|ComboBox"
            Case "tbOwnerCity"
                theString = "Mailing City|"
                theString = theString & theForm.tbOwnerCity.Text & "|"
                theString = theString & theForm.ErrorProvider3.GetError(theControl).ToString & "|TextBox"
            Case "cbOwnerState"
                theString = "Mailing State|"
                ' Unlike the building state Case, this reads SelectedItem without a Nothing guard,
                ' so it expects a mailing state to be selected.
                theString = theString & theForm.cbOwnerState.SelectedItem.State & "|"
                theString = theString & theForm.ErrorProvider3.GetError(theControl).ToString & "|ComboBox"
            Case "cbOwnerCounty"
                theString = "Mailing County|"
                Try
                    theString = theString & theForm.cbOwnerCounty.SelectedItem.County & "|"
                    theString = theString & theForm.ErrorProvider3.GetError(theControl).ToString & "|ComboBox"
                Catch ex As Exception
                    theString = theString & "State not selected|"
                    theString = theString & theForm.ErrorProvider3.GetError(theControl).ToString & "|ComboBox"
                End Try
            Case "tbOwnerZip"
                theString = "Mailing Zip|"
                theString = theString & theForm.tbOwnerZip.Text & "|"
                theString = theString & theForm.ErrorProvider3.GetError(theControl).ToString & "|TextBox"
            Case "tbOwnerPhone"
                theString = "Mailing Phone Number|"
                theString = theString & theForm.tbOwnerPhone.Text.Replace("(", "").Replace(")", "").Replace("-", "") & "|"
                theString = theString & theForm.ErrorProvider3.GetError(theControl).ToString & "|MaskedTextBox"
            Case "tbInspectorName"
                theString = "Inspector's Name|"
                theString = theString & theForm.tbInspectorName.Text & "|"
                theString = theString & theForm.ErrorProvider3.GetError(theControl).ToString & "|TextBox"
            Case "tbInspectorPhoneNumber"
                theString = "Inspector's Phone|"
                theString = theString & theForm.tbInspectorPhoneNumber.Text.Replace("(", "").Replace(")", "").Replace("-", "") & "|"
                theString = theString & theForm.ErrorProvider3.GetError(theControl).ToString & "|MaskedTextBox"
            Case "tbOtherCauseOfDamage"
                theString = "Other Cause of Damage|"
                theString = theString & theForm.tbOtherCauseOfDamage.Text & "|"
                ' This Case reads ErrorProvider2, so its row belongs in the warnings list even
                ' though it sits after the ErrorProvider3 cases.
                theString = theString & theForm.ErrorProvider2.GetError(theControl).ToString & "|TextBox"

        End Select
        Return theString
    End Function

    ''' <summary>
    ''' Handles the blocking-errors grid. isValid is cleared first, even when the type tag matches
    ''' no branch or the control is not found. Each branch selects a hard-coded tab before focusing,
    ''' because a control on an unselected tab page is not visible and cannot take focus. A row
    ''' tagged MaskedTextBox or RichTextBox does nothing here except clear isValid.
    ''' </summary>
    Private Sub UltraGrid1_DoubleClickCell(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickCellEventArgs) Handles ugStopErrors.DoubleClickCell

        isValid = False

        Select Case e.Cell.Row.Cells("ControlType").Value
            Case "ComboBox"
                ' searchAllChildren = True lets Find reach controls nested inside tab pages and
                ' panels. The cell value is converted to the String key implicitly. Only the first
                ' match is used.
                Dim ctrlFound() As Control = theForm.Controls.Find(e.Cell.Row.Cells("ControlID").Value, True)
                If ctrlFound.Length > 0 Then
                    ' The implicit cast requires the found control to really be a ComboBox. A
                    ' control of another type raises an invalid cast here.
                    Dim theCombo As ComboBox = ctrlFound(0)
                    theForm.tabControlMain.SelectedIndex = 1
                    theCombo.Focus()
                    ' Close is used here rather than Hide, unlike the Save and Fix buttons, and
                    ' isValid stays False for the caller.
                    Me.Close()
                End If
            Case "TextBox"
                Dim ctrlFound() As Control = theForm.Controls.Find(e.Cell.Row.Cells("ControlID").Value, True)
                If ctrlFound.Length > 0 Then
                    Dim theTextBox As TextBox = ctrlFound(0)
                    ' Blocking text boxes are taken to live on the first tab. Combo boxes and date
                    ' editors in this grid go to tab 1.
                    theForm.tabControlMain.SelectedIndex = 0
                    theTextBox.SelectAll()
                    theTextBox.Focus()
                    Me.Close()
                End If
            Case "UltraDateTime"
                Dim ctrlFound() As Control = theForm.Controls.Find(e.Cell.Row.Cells("ControlID").Value, True)
                If ctrlFound.Length > 0 Then
                    Dim theDateTimeEditor As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor = ctrlFound(0)
                    theForm.tabControlMain.SelectedIndex = 1
                    theDateTimeEditor.SelectAll()
                    theDateTimeEditor.Focus()
                    Me.Close()
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Handles the warnings grid with the same find, switch tab, focus and close sequence. Text
    ''' boxes choose their tab by name, and rich text boxes have their own branch because the
    ''' depreciation explanation is tagged "RichTextBox".
    ''' </summary>
    Private Sub UltraGrid2_DoubleClickCell(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickCellEventArgs) Handles ugWarning.DoubleClickCell

        isValid = False

        Select Case e.Cell.Row.Cells("ControlType").Value
            Case "ComboBox"
                Dim ctrlFound() As Control = theForm.Controls.Find(e.Cell.Row.Cells("ControlID").Value, True)
                If ctrlFound.Length > 0 Then
                    Dim theCombo As ComboBox = ctrlFound(0)
                    theForm.tabControlMain.SelectedIndex = 1
                    theCombo.Focus()
                    Me.Close()
                End If
            Case "TextBox"
                Dim ctrlFound() As Control = theForm.Controls.Find(e.Cell.Row.Cells("ControlID").Value, True)
                If ctrlFound.Length > 0 Then
                    Dim theTextBox As TextBox = ctrlFound(0)
                    ' Example: a warning on tbLatitude opens tab 0, a warning on tbBaseCostPerSF
                    ' opens tab 2, and a warning on tbDepthOfFlood falls through to tab 1. A name
                    ' must be listed here to reach tab 0 or 2.
                    If ctrlFound(0).Name = "tbLongitude" Or ctrlFound(0).Name = "tbLatitude" Or ctrlFound(0).Name = "tbFloorElevation" Then
                        theForm.tabControlMain.SelectedIndex = 0
                    ElseIf ctrlFound(0).Name = "tbBaseCostPerSF" Or ctrlFound(0).Name = "tbLocalMultiplier" Or ctrlFound(0).Name = "cbDepreciation" Then
                        theForm.tabControlMain.SelectedIndex = 2
                    Else
                        theForm.tabControlMain.SelectedIndex = 1
                    End If

                    theTextBox.SelectAll()
                    theTextBox.Focus()
                    Me.Close()
                End If
            Case "UltraDateTime"
                Dim ctrlFound() As Control = theForm.Controls.Find(e.Cell.Row.Cells("ControlID").Value, True)
                If ctrlFound.Length > 0 Then
                    ' The cast requires the control to be an UltraDateTimeEditor, which is what
                    ' the "UltraDateTime" tag from getValues indicates.
                    Dim theDateTimeEditor As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor = ctrlFound(0)
                    theForm.tabControlMain.SelectedIndex = 1
                    theDateTimeEditor.SelectAll()
                    theDateTimeEditor.Focus()
                    Me.Close()
                End If
            Case "RichTextBox"
                Dim ctrlFound() As Control = theForm.Controls.Find(e.Cell.Row.Cells("ControlID").Value, True)
                If ctrlFound.Length > 0 Then
                    Dim theRTB As RichTextBox = ctrlFound(0)
                    ' The explanation box is taken to live on the same tab as the cost and
                    ' depreciation fields.
                    theForm.tabControlMain.SelectedIndex = 2
                    theRTB.SelectAll()
                    theRTB.Focus()
                    Me.Close()
                End If
        End Select

    End Sub
    ''' <summary>
    ''' Handles the suggestions grid. Combo boxes go to tab 0, and date editors go to tab 1. Text
    ''' and masked boxes go to tab 1 when their name contains "tbInspector" and to tab 0 otherwise.
    ''' The MaskedTextBox branch exists because getValues tags the three phone fields that way.
    ''' </summary>
    Private Sub UltraGrid3_DoubleClickCell(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickCellEventArgs) Handles ugSuggestions.DoubleClickCell
        isValid = False

        Select Case e.Cell.Row.Cells("ControlType").Value
            Case "ComboBox"
                Dim ctrlFound() As Control = theForm.Controls.Find(e.Cell.Row.Cells("ControlID").Value, True)
                If ctrlFound.Length > 0 Then
                    Dim theCombo As ComboBox = ctrlFound(0)
                    theForm.tabControlMain.SelectedIndex = 0
                    theCombo.Focus()
                    Me.Close()
                End If
            Case "TextBox"
                Dim ctrlFound() As Control = theForm.Controls.Find(e.Cell.Row.Cells("ControlID").Value, True)
                If ctrlFound.Length > 0 Then
                    Dim theTextBox As TextBox = ctrlFound(0)
                    ' A substring test, so tbInspectorName and tbInspectorPhoneNumber both match,
                    ' and any future name containing that text would also go to tab 1.
                    If ctrlFound(0).Name.Contains("tbInspector") Then
                        theForm.tabControlMain.SelectedIndex = 1
                    Else
                        theForm.tabControlMain.SelectedIndex = 0
                    End If

                    theTextBox.SelectAll()
                    theTextBox.Focus()
                    Me.Close()
                End If
            Case "UltraDateTime"
                Dim ctrlFound() As Control = theForm.Controls.Find(e.Cell.Row.Cells("ControlID").Value, True)
                If ctrlFound.Length > 0 Then
                    Dim theDateTimeEditor As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor = ctrlFound(0)
                    theForm.tabControlMain.SelectedIndex = 1
                    theDateTimeEditor.SelectAll()
                    theDateTimeEditor.Focus()
                    Me.Close()
                End If
            Case "MaskedTextBox"
                Dim ctrlFound() As Control = theForm.Controls.Find(e.Cell.Row.Cells("ControlID").Value, True)
                If ctrlFound.Length > 0 Then
                    Dim theMaskedTextBox As MaskedTextBox = ctrlFound(0)
                    If ctrlFound(0).Name.Contains("tbInspector") Then
                        theForm.tabControlMain.SelectedIndex = 1
                    Else
                        theForm.tabControlMain.SelectedIndex = 0
                    End If

                    theMaskedTextBox.SelectAll()
                    theMaskedTextBox.Focus()
                    Me.Close()
                End If
        End Select
    End Sub
    Private Sub btSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSave.Click
        ' The Save button is hidden whenever blocking errors exist, so reaching this means none
        ' were listed.
        Me.isValid = True
        ' The result ends the modal display (and lets Mono re-enable the forms behind it); the form
        ' is hidden, not disposed, so the caller can still read this dialog's fields.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Marks the result as not valid and returns Cancel. Hiding instead of closing keeps the
    ''' dialog's fields readable by the caller, as with Save.
    ''' </summary>
    Private Sub btFix_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFix.Click
        Me.isValid = False
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Sets HardClose on the owning form before this dialog closes, so the owner can tell this exit
    ''' apart from Save and Fix. isValid is left as loadData or an earlier handler set it.
    ''' </summary>
    Private Sub btClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btClose.Click
        theForm.HardClose = True
        Me.Close()
    End Sub
End Class
