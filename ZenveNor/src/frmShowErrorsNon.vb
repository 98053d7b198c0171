' Lists the validation problems recorded on a frmNewCommercial form in three grids, and lets the
' user jump back to a field, save or close. Once theForm is set, loadData walks the _errorList of
' ErrorProvider1, ErrorProvider2 and ErrorProvider3 in turn. getValues turns each listed control
' into a row, and the rows are bound to ugStopErrors, ugWarning and ugSuggestions. loadData also
' sets isValid, IsComplete and IsWriteable from the row counts. The buttons and the double-click
' handlers then adjust isValid or theForm.HardClose before closing, and all of these stay public
' so they can be read after the dialog closes.
Imports Infragistics
Imports Infragistics.Win.UltraWinGrid
Public Class frmShowErrorsNon

    ''' <summary>
    ''' Form whose error providers, tab control and fields are read here. It must be set before
    ''' loadData or any handler runs, since every one of them dereferences it.
    ''' </summary>
    Public theForm As frmNewCommercial
    ''' <summary>
    ''' Starts True. loadData clears it when any blocking row exists, and every exit below except
    ''' btClose overwrites it: Save sets True, while Fix and each row double-click set False.
    ''' </summary>
    Public isValid As Boolean = True
    ''' <summary>
    ''' Set by loadData: True only when both the blocking grid and the warning grid are empty.
    ''' Suggestions are not counted.
    ''' </summary>
    Public IsComplete As Boolean
    ''' <summary>
    ''' After loadData this is always the opposite of IsComplete: False when nothing blocks or
    ''' warns, True otherwise.
    ''' </summary>
    Public IsWriteable As Boolean

    ''' <summary>
    ''' Fills the three grids with tables of the same five-column shape. The hidden ControlID and
    ''' ControlType columns are what the double-click handlers read back by name, so those column
    ''' names must match the strings used there. Grid visibility and the Save button are decided
    ''' here, so this must run before the dialog is shown.
    ''' </summary>
    Public Sub loadData()
        Dim stopErrors As New System.Data.DataTable
        ' Column order matters: rows are filled by index 0 to 4, and the layout code below hides
        ' and sizes columns by the same indexes.
        stopErrors.Columns.Add("ControlID")
        stopErrors.Columns.Add("The Field")
        stopErrors.Columns.Add("Your Entry")
        stopErrors.Columns.Add("Required Format")
        stopErrors.Columns.Add("ControlType")

        ' Each control in ErrorProvider1's list becomes one blocking row. Every listed control
        ' needs a matching Case in getValues that yields four pipe-separated parts; a name with no
        ' case returns an empty string whose Split has a single element, so tokens1(1) would not
        ' exist.
        For Each c As Control In theForm.ErrorProvider1._errorList

            Dim dr1 As DataRow
            dr1 = stopErrors.NewRow
            Dim theValues As String = getValues(c, theForm)
            ' Example: cbStories with nothing selected yields "Stories|Not Selected|<provider
            ' message>|ComboBox", which splits into the four tokens placed in columns 1 to 4. The
            ' split relies on no label, entry or message containing a pipe.
            Dim tokens1() As String = theValues.Split("|")
            dr1.Item(0) = c.Name
            dr1.Item(1) = tokens1(0)
            dr1.Item(2) = tokens1(1)
            dr1.Item(3) = tokens1(2)
            dr1.Item(4) = tokens1(3)
            ' Rows appear in the same order as the provider's list.
            stopErrors.Rows.Add(dr1)
        Next

        ' Bound before the layout calls below, which address Bands(0).Columns by index.
        ugStopErrors.DataSource = stopErrors
        ugStopErrors.DataBind()
        ugStopErrors.Text = "These errors must be corrected before you can save this assessment."
        ' ControlID and ControlType are hidden from the user but stay in each row for the
        ' double-click handler.
        ugStopErrors.DisplayLayout.Bands(0).Columns(0).Hidden = True
        ugStopErrors.DisplayLayout.Bands(0).Columns(4).Hidden = True
        ugStopErrors.DisplayLayout.Bands(0).Columns(1).Width = 211
        ugStopErrors.DisplayLayout.Bands(0).Columns(2).Width = 211
        ugStopErrors.DisplayLayout.Bands(0).Columns(3).Width = 265

        ' A click selects the whole row instead of putting a cell into edit mode.
        ugStopErrors.DisplayLayout.Override.CellClickAction = CellClickAction.RowSelect
        ' An empty blocking list hides its grid and leaves Save visible. Any blocking row hides
        ' Save and clears isValid, so the user can only leave through Fix, Close or a row
        ' double-click.
        If ugStopErrors.DisplayLayout.Rows.Count < 1 Then
            Me.ugStopErrors.Visible = False
        Else
            Me.btSave.Visible = False
            isValid = False
        End If

        ' Same five-column shape as the blocking table, so the warning grid's handler can read
        ' ControlID and ControlType by name.
        Dim standardWarnings As New System.Data.DataTable
        standardWarnings.Columns.Add("ControlID")
        standardWarnings.Columns.Add("The Field")
        standardWarnings.Columns.Add("Your Entry")
        standardWarnings.Columns.Add("Required Format")
        standardWarnings.Columns.Add("ControlType")

        ' Same row building as above, fed from ErrorProvider2. These rows go to the warning grid
        ' and do not hide Save.
        For Each c As Control In theForm.ErrorProvider2._errorList

            Dim dr2 As DataRow
            dr2 = standardWarnings.NewRow
            Dim theValues As String = getValues(c, theForm)
            Dim tokens2() As String = theValues.Split("|")
            dr2.Item(0) = c.Name
            dr2.Item(1) = tokens2(0)
            dr2.Item(2) = tokens2(1)
            dr2.Item(3) = tokens2(2)
            dr2.Item(4) = tokens2(3)
            standardWarnings.Rows.Add(dr2)
        Next

        ugWarning.DataSource = standardWarnings
        ugWarning.DataBind()
        ugWarning.Text = "These errors must be corrected before this can be a valid assessment."
        ugWarning.DisplayLayout.Bands(0).Columns(0).Hidden = True
        ugWarning.DisplayLayout.Bands(0).Columns(4).Hidden = True
        ugWarning.DisplayLayout.Bands(0).Columns(1).Width = 211
        ugWarning.DisplayLayout.Bands(0).Columns(2).Width = 211
        ugWarning.DisplayLayout.Bands(0).Columns(3).Width = 275

        ugWarning.DisplayLayout.Override.CellClickAction = CellClickAction.RowSelect

        ' Only the grid is hidden; warnings leave isValid and btSave untouched.
        If ugWarning.DisplayLayout.Rows.Count < 1 Then
            Me.ugWarning.Visible = False
        End If

        Dim warnings As New System.Data.DataTable
        warnings.Columns.Add("ControlID")
        warnings.Columns.Add("The Field")
        warnings.Columns.Add("Your Entry")
        warnings.Columns.Add("Required Format")
        warnings.Columns.Add("ControlType")

        ' Third pass, over ErrorProvider3, for suggestions. These rows affect neither isValid nor
        ' the completion flags.
        For Each c As Control In theForm.ErrorProvider3._errorList

            Dim dr3 As DataRow
            dr3 = warnings.NewRow
            Dim theValues As String = getValues(c, theForm)
            Dim tokens3() As String = theValues.Split("|")
            dr3.Item(0) = c.Name
            dr3.Item(1) = tokens3(0)
            dr3.Item(2) = tokens3(1)
            dr3.Item(3) = tokens3(2)
            dr3.Item(4) = tokens3(3)
            warnings.Rows.Add(dr3)
        Next

        ugSuggestions.DataSource = warnings
        ugSuggestions.DataBind()
        ugSuggestions.Text = "It is suggested that you provide the following information."
        ugSuggestions.DisplayLayout.Bands(0).Columns(0).Hidden = True
        ugSuggestions.DisplayLayout.Bands(0).Columns(4).Hidden = True
        ugSuggestions.DisplayLayout.Bands(0).Columns(1).Width = 211
        ugSuggestions.DisplayLayout.Bands(0).Columns(2).Width = 211
        ugSuggestions.DisplayLayout.Bands(0).Columns(3).Width = 275

        ugSuggestions.DisplayLayout.Override.CellClickAction = CellClickAction.RowSelect

        If ugSuggestions.DisplayLayout.Rows.Count < 1 Then
            Me.ugSuggestions.Visible = False
        End If

        ' Counts come from the tables just bound. Example: zero blocking rows, zero warnings and
        ' five suggestions give IsComplete True and IsWriteable False; a single warning flips
        ' both.
        If ugStopErrors.Rows.Count < 1 And ugWarning.Rows.Count < 1 Then
            IsComplete = True
            IsWriteable = False
        Else
            IsComplete = False
            IsWriteable = True
        End If


    End Sub

    ''' <summary>
    ''' Maps one control to "label|entry|message|type". The label is fixed per case, the entry is
    ''' the current value read from theForm, the message comes from the error provider named in that
    ''' case, and the type tag is what the double-click handlers switch on. The provider is picked
    ''' by the case, not by the list the control came from, so moving a control to another provider
    ''' also means changing its case here. A name with no case returns an empty string.
    ''' </summary>
    Private Function getValues(ByVal theControl As Control, ByVal theForm As frmNewCommercial) As String
        Dim theReturn As String = ""
        Select Case theControl.Name

            Case "cbUse"
                ' SelectedItem's members are read late-bound. With nothing selected, reading
                ' StructureUseType throws, and the catch substitutes a fixed entry and message in
                ' place of the provider's text.
                Try
                    theReturn = "Structure Use|"
                    theReturn &= theForm.cbUse.SelectedItem.StructureUseType & "|"
                    theReturn &= theForm.ErrorProvider1.GetError(theControl).ToString & "|ComboBox"
                Catch ex As Exception
                    theReturn = "Structure Use|Not Selected|Please select the use for this structure|ComboBox"
                End Try
                'and begin the remaining fields on page one.
            Case "cbStories"
                theReturn = "Stories|"
                ' The inline If skips the member read when SelectedItem is Nothing, so an empty
                ' combo shows "Not Selected" while the message still comes from ErrorProvider1.
                theReturn &= If(theForm.cbStories.SelectedItem Is Nothing, "Not Selected", theForm.cbStories.SelectedItem.StoriesType) & "|"
                theReturn &= theForm.ErrorProvider1.GetError(theControl).ToString & "|ComboBox"
            Case "tbCommunityNameID"
                theReturn = "NFIP Community ID|"
                theReturn &= theForm.tbCommunityNameID.Text & "|"
                theReturn &= theForm.ErrorProvider1.GetError(theControl).ToString & "|TextBox"
            Case "cbDateOfInspection"
                theReturn = "Date of Inspection|"
                ' Value is joined with &, so an unset date (Nothing) adds an empty entry instead
                ' of throwing.
                theReturn &= theForm.cbDateOfInspection.Value & "|"
                theReturn &= theForm.ErrorProvider1.GetError(theControl).ToString & "|UltraDateTime"

                'page two controls
            Case "tbFloorElevation"
                theReturn = "Elev. of Lowest Floor|"
                theReturn &= theForm.tbFloorElevation.Text & "|"
                theReturn &= theForm.ErrorProvider2.GetError(theControl).ToString & "|TextBox"
            Case "tbLatitude"
                theReturn = "Latitude|"
                theReturn &= theForm.tbLatitude.Text & "|"
                theReturn &= theForm.ErrorProvider2.GetError(theControl).ToString & "|TextBox"
            ' Listed under its own name and with its own provider message, but labelled and valued
            ' as tbLatitude. The row therefore shows the latitude text while its ControlID stays
            ' tbLatitudeVState.
            Case "tbLatitudeVState"
                theReturn = "Latitude|"
                theReturn &= theForm.tbLatitude.Text & "|"
                theReturn &= theForm.ErrorProvider2.GetError(theControl).ToString & "|TextBox"
            Case "tbLongitude"
                theReturn = "Longitude|"
                theReturn &= theForm.tbLongitude.Text & "|"
                theReturn &= theForm.ErrorProvider2.GetError(theControl).ToString & "|TextBox"
            Case "tbLongitudeVState"
                theReturn = "Longitude|"
                theReturn &= theForm.tbLongitude.Text & "|"
                theReturn &= theForm.ErrorProvider2.GetError(theControl).ToString & "|TextBox"
            Case "cbDateOfConstruction"
                theReturn = "Year of Construction|"
                theReturn &= theForm.cbDateOfConstruction.Text & "|"
                theReturn &= theForm.ErrorProvider2.GetError(theControl).ToString & "|TextBox"
            Case "cbQuality"
                theReturn = "Quality|"
                theReturn &= If(theForm.cbQuality.SelectedItem Is Nothing, "Not Selected", theForm.cbQuality.SelectedItem.Quality) & "|"
                theReturn &= theForm.ErrorProvider2.GetError(theControl).ToString & "|ComboBox"
            Case "cbDateOfDamage"
                theReturn = "Date Damage Occurred|"
                theReturn &= theForm.cbDateOfDamage.Value & "|"
                theReturn &= theForm.ErrorProvider2.GetError(theControl).ToString & "|UltraDateTime"
            Case "cbDamage"
                theReturn = "Cause of Damage|"
                theReturn &= If(theForm.cbDamage.SelectedItem Is Nothing, "Not Selected", theForm.cbDamage.SelectedItem.DamageType) & "|"
                theReturn &= theForm.ErrorProvider2.GetError(theControl).ToString & "|ComboBox"
            Case "tbDurationOfFlood"
                theReturn = "Duration of Flood (Value)|"
                theReturn &= theForm.tbDurationOfFlood.Text & "|"
                theReturn &= theForm.ErrorProvider2.GetError(theControl).ToString & "|TextBox"
            Case "cbUnitOfMeasureTime"
                theReturn = "Duration of Flood (time measurement)|"
                theReturn &= theForm.cbUnitOfMeasureTime.Text & "|"
                theReturn &= theForm.ErrorProvider2.GetError(theControl).ToString & "|ComboBox"
            Case "tbDepthOfFlood"
                theReturn = "Depth of Flood Above Ground|"
                theReturn &= theForm.tbDepthOfFlood.Text & "|"
                theReturn &= theForm.ErrorProvider2.GetError(theControl).ToString & "|TextBox"
            Case "tbDepthOfFloodAboveFloor"
                theReturn = "Depth of Flood Above First Floor|"
                theReturn &= theForm.tbDepthOfFloodAboveFloor.Text & "|"
                theReturn &= theForm.ErrorProvider2.GetError(theControl).ToString & "|TextBox"
            Case "tbFirmPanelNumber"
                theReturn = "FIRM Panel Number|"
                theReturn &= theForm.tbFirmPanelNumber.Text & "|"
                theReturn &= theForm.ErrorProvider2.GetError(theControl).ToString & "|TextBox"
            Case "cbSuffix"
                theReturn = "Suffix|"
                theReturn &= theForm.cbSuffix.Text & "|"
                theReturn &= theForm.ErrorProvider2.GetError(theControl).ToString & "|ComboBox"
            Case "cbDateOfFirmPanel"
                theReturn = "Date of FIRM Panel|"
                theReturn &= theForm.cbDateOfFirmPanel.Value & "|"
                theReturn &= theForm.ErrorProvider2.GetError(theControl).ToString & "|UltraDateTime"
            Case "cbFirmZone"
                theReturn = "FIRM Zone|"
                theReturn &= If(theForm.cbFirmZone.SelectedItem Is Nothing, "Not Selected", theForm.cbFirmZone.SelectedItem.FirmZone) & "|"
                theReturn &= theForm.ErrorProvider2.GetError(theControl).ToString & "|ComboBox"
            Case "tbBFE"
                theReturn = "Base Flood Elevation|"
                theReturn &= theForm.tbBFE.Text & "|"
                theReturn &= theForm.ErrorProvider2.GetError(theControl).ToString & "|TextBox"
            Case "cbFloodWay"
                theReturn = "Regulatory Floodway|"
                theReturn &= If(theForm.cbFloodWay.SelectedItem Is Nothing, "Not Selected", theForm.cbFloodWay.SelectedItem.Floodway) & "|"
                theReturn &= theForm.ErrorProvider2.GetError(theControl).ToString & "|ComboBox"

                ' Pricing Tab Error Stuff
            Case "tbBaseCostPerSF"
                theReturn = "Base Cost per SqFt|"
                theReturn &= theForm.tbBaseCostPerSF.Text & "|"
                theReturn &= theForm.ErrorProvider2.GetError(theControl).ToString & "|TextBox"
            Case "tbLocalMultiplier"
                theReturn = "Geographic Adjustment|"
                theReturn &= theForm.tbLocalMultiplier.Text & "|"
                theReturn &= theForm.ErrorProvider2.GetError(theControl).ToString & "|TextBox"
            Case "cbDepreciation"
                theReturn = "Depreciation Determination|"
                theReturn &= theForm.cbDepreciation.Text & "|"
                theReturn &= theForm.ErrorProvider2.GetError(theControl).ToString & "|ComboBox"
            Case "tbDepreciationPercent"
                theReturn = "Depreciation Percentage|"
                theReturn &= theForm.tbDepreciationPercent.Text & "|"
                theReturn &= theForm.ErrorProvider2.GetError(theControl).ToString & "|TextBox"
            Case "rtbExplanation"
                theReturn = "Explanation for depreciation|"
                theReturn &= theControl.Text & "|"
                theReturn &= theForm.ErrorProvider2.GetError(theControl).ToString & "|RichTextBox"

                'building contact
            Case "tbFirstName"
                theReturn = "Building First Name|"
                theReturn &= theForm.tbFirstName.Text & "|"
                theReturn &= theForm.ErrorProvider3.GetError(theControl).ToString & "|TextBox"
            Case "tbLastName"
                theReturn = "Building Last Name|"
                theReturn &= theForm.tbLastName.Text & "|"
                theReturn &= theForm.ErrorProvider3.GetError(theControl).ToString & "|TextBox"
            Case "tbAddressLine1"
                theReturn = "Building Street Number|"
                theReturn &= theForm.tbAddressLine1.Text & "|"
                theReturn &= theForm.ErrorProvider3.GetError(theControl).ToString & "|TextBox"
            Case "tbAddressLine2"
                theReturn = "Building Street Name|"
                theReturn &= theForm.tbAddressLine2.Text & "|"
                theReturn &= theForm.ErrorProvider3.GetError(theControl).ToString & "|TextBox"
            Case "cbStreetSuffix"
                theReturn = "Building Street Suffix|"
                theReturn &= theForm.cbStreetSuffix.SelectedItem.StreetSuffix & "|"
                theReturn &= theForm.ErrorProvider3.GetError(theControl).ToString & "|ComboBox"
            Case "tbCity"
                theReturn = "Building City|"
                theReturn &= theForm.tbCity.Text & "|"
                theReturn &= theForm.ErrorProvider3.GetError(theControl).ToString & "|TextBox"
            Case "cbState"
                theReturn = "Building State|"
                theReturn &= If(theForm.cbState.SelectedItem Is Nothing, "Not Selected", theForm.cbState.SelectedItem.State) & "|"
                theReturn &= theForm.ErrorProvider3.GetError(theControl).ToString & "|ComboBox"
            Case "cbCounty"
                theReturn = "Building County|"
                ' The county read is wrapped in Try. On failure the entry becomes "State not
                ' selected", but the ErrorProvider3 message is still appended, so the row keeps
                ' all four parts.
                Try
                    theReturn &= theForm.cbCounty.SelectedItem.County & "|"
                    theReturn &= theForm.ErrorProvider3.GetError(theControl).ToString & "|ComboBox"
                Catch ex As Exception
                    theReturn &= "State not selected|"
                    theReturn &= theForm.ErrorProvider3.GetError(theControl).ToString & "|ComboBox"
                End Try
            Case "tbZip"
                theReturn = "Building Zip|"
                theReturn &= theForm.tbZip.Text & "|"
                theReturn &= theForm.ErrorProvider3.GetError(theControl).ToString & "|TextBox"
            Case "tbPhoneNumber"
                theReturn = "Building Phone Number|"
                ' Mask punctuation is stripped before display: "(123)456-7890" becomes
                ' "1234567890", while "(123) 456-7890" keeps its space and becomes "123 4567890".
                theReturn &= theForm.tbPhoneNumber.Text.Replace("(", "").Replace(")", "").Replace("-", "") & "|"
                theReturn &= theForm.ErrorProvider3.GetError(theControl).ToString & "|MaskedTextBox"

                'owner contact info
            Case "tbOwnerFirstName"
                theReturn = "Mailing First Name|"
                theReturn &= theForm.tbOwnerFirstName.Text & "|"
                theReturn &= theForm.ErrorProvider3.GetError(theControl).ToString & "|TextBox"
            Case "tbOwnerLastName"
                theReturn = "Mailing Last Name|"
                theReturn &= theForm.tbOwnerLastName.Text & "|"
                theReturn &= theForm.ErrorProvider3.GetError(theControl).ToString & "|TextBox"
            Case "tbOwnerAddressLine1"
                theReturn = "Mailing Street Number|"
                theReturn &= theControl.Text & "|"
                theReturn &= theForm.ErrorProvider3.GetError(theControl).ToString & "|TextBox"
            Case "tbOwnerAddressLine2"
                theReturn = "Mailing Street Name|"
                theReturn &= theForm.tbOwnerAddressLine2.Text & "|"
                theReturn &= theForm.ErrorProvider3.GetError(theControl).ToString & "|TextBox"
            Case "cbOwnerStreetSuffix"
                theReturn = "Mailing Street Suffix|"
                theReturn &= theForm.cbOwnerStreetSuffix.SelectedItem.StreetSuffix & "|"
                theReturn &= theForm.ErrorProvider3.GetError(theControl).ToString & "|ComboBox"
            Case "tbOwnerCity"
                theReturn = "Mailing City|"
                theReturn &= theForm.tbOwnerCity.Text & "|"
                theReturn &= theForm.ErrorProvider3.GetError(theControl).ToString & "|TextBox"
            Case "cbOwnerState"
                theReturn = "Mailing State|"
                theReturn &= theForm.cbOwnerState.SelectedItem.State & "|"
                theReturn &= theForm.ErrorProvider3.GetError(theControl).ToString & "|ComboBox"
            Case "cbOwnerCounty"
                theReturn = "Mailing County|"
                Try
                    theReturn &= theForm.cbOwnerCounty.SelectedItem.County & "|"
                    theReturn &= theForm.ErrorProvider3.GetError(theControl).ToString & "|ComboBox"
                Catch ex As Exception
                    theReturn &= "State not selected|"
                    theReturn &= theForm.ErrorProvider3.GetError(theControl).ToString & "|ComboBox"
                End Try
            Case "tbOwnerZip"
                theReturn = "Mailing Zip|"
                theReturn &= theForm.tbOwnerZip.Text & "|"
                theReturn &= theForm.ErrorProvider3.GetError(theControl).ToString & "|TextBox"
            Case "tbOwnerPhone"
                theReturn = "Mailing Phone Number|"
                theReturn &= theForm.tbOwnerPhone.Text.Replace("(", "").Replace(")", "").Replace("-", "") & "|"
                theReturn &= theForm.ErrorProvider3.GetError(theControl).ToString & "|MaskedTextBox"

                'inspector info
            Case "tbInspectorName"
                theReturn = "Inspector's Name|"
                theReturn &= theForm.tbInspectorName.Text & "|"
                theReturn &= theForm.ErrorProvider3.GetError(theControl).ToString & "|TextBox"
            Case "tbInspectorPhoneNumber"
                theReturn = "Inspector's Phone|"
                theReturn &= theForm.tbInspectorPhoneNumber.Text.Replace("(", "").Replace(")", "").Replace("-", "") & "|"
                theReturn &= theForm.ErrorProvider3.GetError(theControl).ToString & "|MaskedTextBox"
            ' Grouped after the inspector fields but read from ErrorProvider2, the same provider
            ' used for the cause-of-damage combo.
            Case "tbOtherCauseOfDamage"
                theReturn = "Other Cause of Damage|"
                theReturn &= theForm.tbOtherCauseOfDamage.Text & "|"
                theReturn &= theForm.ErrorProvider2.GetError(theControl).ToString & "|TextBox"

        End Select
        ' Empty when the name matched no case.
        Return theReturn
    End Function

    ''' <summary>
    ''' Handles the blocking grid. The hidden ControlType picks the cast, and the hidden ControlID
    ''' is looked up anywhere in theForm's control tree (searchAllChildren True). The handler then
    ''' switches tabControlMain to the page used for that type, focuses the control and closes. Rows
    ''' tagged MaskedTextBox or RichTextBox match no case here, so double-clicking them only clears
    ''' isValid and leaves the dialog open.
    ''' </summary>
    Private Sub UltraGrid1_DoubleClickCell(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickCellEventArgs) Handles ugStopErrors.DoubleClickCell
        ' Cleared first, so any jump back to a field reports the form as not ready, whether or not
        ' a case then matches.
        Me.isValid = False
        Select Case e.Cell.Row.Cells("ControlType").Value
            Case "ComboBox"
                ' Find can return several matches; only the first is used. An empty result skips
                ' the jump and keeps the dialog open.
                Dim theObject() As Control = theForm.Controls.Find(e.Cell.Row.Cells("ControlID").Value, True)
                If theObject.Length > 0 Then
                    ' Implicit narrowing from Control: the ControlType tag must agree with the
                    ' control's real class, or this assignment throws.
                    Dim theControl As ComboBox = theObject(0)
                    ' The tab is switched before Focus because a control on a page that is not
                    ' shown cannot take focus.
                    Me.theForm.tabControlMain.SelectedIndex = 1
                    theControl.Focus()
                    Me.Close()
                End If
            Case "TextBox"
                Dim theObject() As Control = theForm.Controls.Find(e.Cell.Row.Cells("ControlID").Value, True)
                If theObject.Length > 0 Then
                    Dim theControl As TextBox = theObject(0)
                    Me.theForm.tabControlMain.SelectedIndex = 0
                    ' Selecting the whole entry lets the user overwrite the bad value by typing.
                    theControl.SelectAll()
                    theControl.Focus()
                    Me.Close()
                End If
            Case "UltraDateTime"
                Dim theObject() As Control = theForm.Controls.Find(e.Cell.Row.Cells("ControlID").Value, True)
                If theObject.Length > 0 Then
                    Dim theControl As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor = theObject(0)
                    Me.theForm.tabControlMain.SelectedIndex = 1
                    theControl.SelectAll()
                    theControl.Focus()
                    Me.Close()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Same lookup and cast rules as the blocking-error grid.
    ''' </summary>
    Private Sub UltraGrid2_DoubleClickCell(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickCellEventArgs) Handles ugWarning.DoubleClickCell
        Me.isValid = False
        Select Case e.Cell.Row.Cells("ControlType").Value
            Case "ComboBox"
                Dim theObject() As Control = theForm.Controls.Find(e.Cell.Row.Cells("ControlID").Value, True)
                If theObject.Length > 0 Then
                    Dim theControl As ComboBox = theObject(0)
                    Me.theForm.tabControlMain.SelectedIndex = 1
                    theControl.Focus()
                    Me.Close()
                End If
            Case "TextBox"
                Dim theObject() As Control = theForm.Controls.Find(e.Cell.Row.Cells("ControlID").Value, True)
                If theObject.Length > 0 Then
                    Dim theControl As TextBox = theObject(0)
                    ' For text boxes the page is chosen by name: tbLongitude, tbLatitude and
                    ' tbFloorElevation go to page 0, the pricing names to page 2, and every other
                    ' name to page 1. A new warning field that lives on another page needs its
                    ' name added here.
                    If theObject(0).Name = "tbLongitude" Or theObject(0).Name = "tbLatitude" Or theObject(0).Name = "tbFloorElevation" Then
                        Me.theForm.tabControlMain.SelectedIndex = 0
                    Else
                        If theObject(0).Name = "tbBaseCostPerSF" Or theObject(0).Name = "tbLocalMultiplier" Or theObject(0).Name = "cbDepreciation" Then
                            Me.theForm.tabControlMain.SelectedIndex = 2
                        Else
                            Me.theForm.tabControlMain.SelectedIndex = 1
                        End If
                    End If

                    theControl.SelectAll()
                    theControl.Focus()
                    Me.Close()
                End If
            Case "UltraDateTime"
                Dim theObject() As Control = theForm.Controls.Find(e.Cell.Row.Cells("ControlID").Value, True)
                If theObject.Length > 0 Then
                    Dim theControl As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor = theObject(0)
                    Me.theForm.tabControlMain.SelectedIndex = 1
                    theControl.SelectAll()
                    theControl.Focus()
                    Me.Close()
                End If
            ' Only this grid handles RichTextBox, sending it to page 2 with the pricing fields.
            ' rtbExplanation is the only case in getValues tagged that way.
            Case "RichTextBox"
                Dim theObject() As Control = theForm.Controls.Find(e.Cell.Row.Cells("ControlID").Value, True)
                If theObject.Length > 0 Then
                    Dim theControl As RichTextBox = theObject(0)
                    Me.theForm.tabControlMain.SelectedIndex = 2
                    theControl.SelectAll()
                    theControl.Focus()
                    Me.Close()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Suggestion grid handler, using the same lookup as the other two grids but with its own tab
    ''' mapping. It is the only handler with a MaskedTextBox case, matching the phone fields that
    ''' getValues tags that way.
    ''' </summary>
    Private Sub UltraGrid3_DoubleClickCell(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickCellEventArgs) Handles ugSuggestions.DoubleClickCell
        Me.isValid = False
        Select Case e.Cell.Row.Cells("ControlType").Value
            Case "ComboBox"
                Dim theObject() As Control = theForm.Controls.Find(e.Cell.Row.Cells("ControlID").Value, True)
                If theObject.Length > 0 Then
                    Dim theControl As ComboBox = theObject(0)
                    ' Combo suggestions always go to page 0, whereas the blocking grid sends
                    ' combos to page 1.
                    Me.theForm.tabControlMain.SelectedIndex = 0
                    theControl.Focus()
                    Me.Close()
                End If
            Case "TextBox"
                Dim theObject() As Control = theForm.Controls.Find(e.Cell.Row.Cells("ControlID").Value, True)
                If theObject.Length > 0 Then
                    Dim theControl As TextBox = theObject(0)
                    ' tbInspectorName is sent to page 1; every other text-box suggestion is taken
                    ' to be on page 0.
                    If theObject(0).Name = "tbInspectorName" Then
                        Me.theForm.tabControlMain.SelectedIndex = 1
                    Else
                        Me.theForm.tabControlMain.SelectedIndex = 0
                    End If

                    theControl.SelectAll()
                    theControl.Focus()
                    Me.Close()
                End If
            Case "UltraDateTime"
                Dim theObject() As Control = theForm.Controls.Find(e.Cell.Row.Cells("ControlID").Value, True)
                If theObject.Length > 0 Then
                    Dim theControl As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor = theObject(0)
                    Me.theForm.tabControlMain.SelectedIndex = 1
                    theControl.SelectAll()
                    theControl.Focus()
                    Me.Close()
                End If
            Case "MaskedTextBox"
                Dim theObject() As Control = theForm.Controls.Find(e.Cell.Row.Cells("ControlID").Value, True)
                If theObject.Length > 0 Then
                    Dim theControl As MaskedTextBox = theObject(0)
                    ' Contains is used rather than equality: tbInspectorPhoneNumber goes to page
                    ' 1, while tbPhoneNumber and tbOwnerPhone go to page 0.
                    If theObject(0).Name.Contains("tbInspector") Then
                        Me.theForm.tabControlMain.SelectedIndex = 1
                    Else
                        Me.theForm.tabControlMain.SelectedIndex = 0
                    End If

                    theControl.SelectAll()
                    theControl.Focus()
                    Me.Close()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Save is visible only when loadData found no blocking errors. Closing a modal dialog leaves
    ''' the instance alive, so the caller can still read isValid.
    ''' </summary>
    Private Sub btSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSave.Click
        isValid = True
        Me.Close()

    End Sub

    Private Sub btFix_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFix.Click
        ' Clears isValid without moving focus, so theForm stays on whichever page it last showed.
        isValid = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Leaves isValid as loadData or earlier clicks set it and raises theForm.HardClose instead;
    ''' what that flag does is decided on theForm's side.
    ''' </summary>
    Private Sub btClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btClose.Click
        theForm.HardClose = True
        Me.Close()

    End Sub
End Class
