' Handles the column-mapping controls of the enterprise import form and starts the import. When a
' mapping combo box's selection changes, it copies the chosen column name into its paired text box
' and into htSavedFields, then moves focus to a row text box so the combo stops taking keyboard
' and wheel input. The wheel handlers pass scrolling to the form instead. loadCustomFields fills
' the custom-field picker, and btAddField_Click turns a picked custom field into one of two extra
' mapping rows, each offered the same header list. btAttemptImport_Click validates the mappings,
' has loadMappings rebuild theMappings from the combo and text box state, and starts bcgWorker1
' behind a processing popup.
Imports ZenveNor.ProjectGlobals
Imports System.IO
Imports Microsoft.ApplicationBlocks.ExceptionManagement

Partial Public Class frmEnterpriseImport
    Inherits System.Windows.Forms.Form


    ' ________ CASE RELATED CHANGES _______________________________________________
    Private Sub cbCommunityID_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbCommunityID.SelectedIndexChanged
        ' loadMappings reads tbCommunityID only when cbCommunityID.SelectedIndex is above 0, so
        ' the text copied here is the value sent for a mapped column.
        tbCommunityID.Text = cbCommunityID.Text
        ' htSavedFields keeps the latest choice per field under a fixed key, and every
        ' SelectedIndexChanged handler below follows this pattern with its own key; the custom
        ' rows use CustomOne and CustomTwo rather than their control names.
        htSavedFields("CommunityID") = cbCommunityID.Text
        ' Moving focus to the row's text box takes it off the combo, so later arrow keys or wheel
        ' turns cannot silently change the mapping; both combos that share a row send focus to the
        ' same tbRow box.
        tbRow9.Focus()
    End Sub
    ''' <summary>
    ''' Closing the list or moving the mouse away also hands focus on, so the combo keeps focus only
    ''' while the user is actually choosing.
    ''' </summary>
    Private Sub cbFirmPanel_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbFirmPanel.DropDownClosed
        tbRow10.Focus()
    End Sub
    Private Sub cbFirmPanel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbFirmPanel.MouseLeave
        tbRow10.Focus()
    End Sub
    Private Sub cbFirmPanel_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbFirmPanel.SelectedIndexChanged
        tbFirmPanel.Text = cbFirmPanel.Text
        htSavedFields("FirmPanel") = cbFirmPanel.Text
        tbRow10.Focus()
    End Sub

    Private Sub cbFirmZone_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbFirmZone.DropDownClosed
        tbRow10.Focus()
    End Sub
    Private Sub cbFirmZone_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbFirmZone.MouseLeave
        tbRow10.Focus()
    End Sub
    ''' <summary>
    ''' Passing the event to the form's own OnMouseWheel lets a wheel turn over the combo act on the
    ''' form, while setting Handled stops the combo from stepping through its items and changing the
    ''' mapping.
    ''' </summary>
    Public Sub cbFirmZone_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbFirmZone.MouseWheel
        MyBase.OnMouseWheel(m)
        ' The cast relies on WinForms raising MouseWheel with a HandledMouseEventArgs instance;
        ' the implicit narrowing assignment from the base MouseEventArgs compiles only because
        ' Option Strict is off.
        Dim e As Windows.Forms.HandledMouseEventArgs = m
        e.Handled = True
    End Sub
    Private Sub cbFirmZone_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbFirmZone.SelectedIndexChanged
        tbFirmZone.Text = cbFirmZone.Text
        htSavedFields("FirmZone") = cbFirmZone.Text
        tbRow10.Focus()
    End Sub

    Private Sub cbBFE_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbBFE.DropDownClosed
        tbRow11.Focus()
    End Sub
    ''' <summary>
    ''' Same wheel suppression as cbFirmZone_MouseWheel; each remaining MouseWheel handler repeats
    ''' it for its own combo.
    ''' </summary>
    Public Sub cbBFE_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbBFE.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim e As Windows.Forms.HandledMouseEventArgs = m
        e.Handled = True
    End Sub
    Private Sub cbBFE_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbBFE.MouseLeave
        tbRow11.Focus()
    End Sub
    Private Sub cbBFE_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbBFE.SelectedIndexChanged
        tbBFE.Text = cbBFE.Text
        htSavedFields("BFE") = cbBFE.Text
        tbRow11.Focus()
    End Sub

    Public Sub cbSuffix_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbSuffix.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim e As Windows.Forms.HandledMouseEventArgs = m
        e.Handled = True
    End Sub
    Private Sub cbSuffix_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSuffix.DropDownClosed
        tbRow11.Focus()
    End Sub
    Private Sub cbSuffix_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSuffix.MouseLeave
        tbRow11.Focus()
    End Sub
    Private Sub cbSuffix_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSuffix.SelectedIndexChanged
        tbSuffix.Text = cbSuffix.Text
        htSavedFields("Suffix") = cbSuffix.Text
        tbRow11.Focus()
    End Sub

    Private Sub cbStructureType_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbStructureType.DropDownClosed
        tbRow12.Focus()
    End Sub
    Private Sub cbStructureType_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbStructureType.MouseLeave
        tbRow12.Focus()
    End Sub
    Public Sub cbStructureType_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbStructureType.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim e As Windows.Forms.HandledMouseEventArgs = m
        e.Handled = True
    End Sub
    Private Sub cbStructureType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbStructureType.SelectedIndexChanged
        tbStructureType.Text = cbStructureType.Text
        htSavedFields("StructureType") = cbStructureType.Text
        tbRow12.Focus()
    End Sub

    Public Sub cbPhoneNumber_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbPhoneNumber.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim e As Windows.Forms.HandledMouseEventArgs = m
        e.Handled = True
    End Sub
    Private Sub cbPhoneNumber_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbPhoneNumber.DropDownClosed
        tbRow12.Focus()
    End Sub
    Private Sub cbPhoneNumber_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbPhoneNumber.MouseLeave
        tbRow12.Focus()
    End Sub
    Private Sub cbPhoneNumber_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbPhoneNumber.SelectedIndexChanged
        tbPhoneNumber.Text = cbPhoneNumber.Text
        htSavedFields("PhoneNumber") = cbPhoneNumber.Text
        tbRow12.Focus()
    End Sub

    Public Sub cbDateOfFirmPanel_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbDateOfFirmPanel.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim e As Windows.Forms.HandledMouseEventArgs = m
        e.Handled = True
    End Sub
    Private Sub cbDateOfFirmPanel_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbDateOfFirmPanel.DropDownClosed
        tbRow13.Focus()
    End Sub
    Private Sub cbDateOfFirmPanel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbDateOfFirmPanel.MouseLeave
        tbRow13.Focus()
    End Sub
    Private Sub cbDateOfFirmPanel_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbDateOfFirmPanel.SelectedIndexChanged
        tbDateOfFirmPanel.Text = cbDateOfFirmPanel.Text
        htSavedFields("DateOfFirmPanel") = cbDateOfFirmPanel.Text
        tbRow13.Focus()
    End Sub

    Public Sub cbRegFloodway_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbRegFloodway.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim e As Windows.Forms.HandledMouseEventArgs = m
        e.Handled = True
    End Sub
    Private Sub cbRegFloodway_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbRegFloodway.DropDownClosed
        tbRow13.Focus()
    End Sub
    Private Sub cbRegFloodway_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbRegFloodway.MouseLeave
        tbRow13.Focus()
    End Sub
    Private Sub cbRegFloodway_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbRegFloodway.SelectedIndexChanged
        tbRegFloodway.Text = cbRegFloodway.Text
        htSavedFields("RegFloodway") = cbRegFloodway.Text
        tbRow13.Focus()
    End Sub

    Public Sub cbSubdivision_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbSubdivision.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim e As Windows.Forms.HandledMouseEventArgs = m
        e.Handled = True
    End Sub
    Private Sub cbSubdivision_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSubdivision.DropDownClosed
        tbRow14.Focus()
    End Sub
    Private Sub cbSubdivision_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSubdivision.MouseLeave
        tbRow14.Focus()
    End Sub
    Private Sub cbSubdivision_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSubdivision.SelectedIndexChanged
        tbSubdivision.Text = cbSubdivision.Text
        htSavedFields("Subdivision") = cbSubdivision.Text
        tbRow14.Focus()
    End Sub

    Public Sub cbFFE_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbFFE.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim e As Windows.Forms.HandledMouseEventArgs = m
        e.Handled = True
    End Sub
    Private Sub cbFFE_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbFFE.DropDownClosed
        tbRow14.Focus()
    End Sub
    Private Sub cbFFE_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbFFE.MouseLeave
        tbRow14.Focus()
    End Sub
    Private Sub cbFFE_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbFFE.SelectedIndexChanged
        tbFFE.Text = cbFFE.Text
        htSavedFields("FFE") = cbFFE.Text
        tbRow14.Focus()
    End Sub

    Private Sub cbDatum_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbDatum.DropDownClosed
        tbRow15.Focus()
    End Sub
    Private Sub cbDatum_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbDatum.MouseLeave
        tbRow15.Focus()
    End Sub
    Public Sub cbDatum_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbDatum.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim e As Windows.Forms.HandledMouseEventArgs = m
        e.Handled = True
    End Sub
    Private Sub cbDatum_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbDatum.SelectedIndexChanged
        tbDatum.Text = cbDatum.Text
        htSavedFields("Datum") = cbDatum.Text
        tbRow15.Focus()
    End Sub

    Public Sub cbTotalSqFt_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbTotalSqFt.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim e As Windows.Forms.HandledMouseEventArgs = m
        e.Handled = True
    End Sub
    Private Sub cbTotalSqFt_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbTotalSqFt.DropDownClosed
        tbRow15.Focus()
    End Sub
    Private Sub cbTotalSqFt_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbTotalSqFt.MouseLeave
        tbRow15.Focus()
    End Sub
    Private Sub cbTotalSqFt_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbTotalSqFt.SelectedIndexChanged
        tbTotalSqFt.Text = cbTotalSqFt.Text
        htSavedFields("TotalSqFt") = cbTotalSqFt.Text
        tbRow15.Focus()
    End Sub

    Private Sub cbCustom1_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbCustom1.DropDownClosed
        tbRow16.Focus()
    End Sub
    Private Sub cbCustom1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbCustom1.MouseLeave
        tbRow16.Focus()
    End Sub
    ''' <summary>
    ''' cbCustom1 lists "None" followed by the import headers, so the text copied here is either
    ''' "None" or a header name.
    ''' </summary>
    Private Sub cbCustom1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbCustom1.SelectedIndexChanged
        tbCustom1.Text = cbCustom1.Text
        htSavedFields("CustomOne") = cbCustom1.Text
        tbRow16.Focus()
    End Sub

    Private Sub cbCustom2_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbCustom2.DropDownClosed
        tbRow16.Focus()
    End Sub
    Private Sub cbCustom2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbCustom2.MouseLeave
        tbRow16.Focus()
    End Sub
    Private Sub cbCustom2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbCustom2.SelectedIndexChanged
        tbCustom2.Text = cbCustom2.Text
        htSavedFields("CustomTwo") = cbCustom2.Text
        tbRow16.Focus()
    End Sub

    ''' <summary>
    ''' Adds the picked custom field as the first free of two extra mapping rows. A pick is refused
    ''' if its name already labels a row, compared without regard to case, or if both rows are
    ''' already shown. Slot 1 is used when neither custom text box is visible, slot 2 when only the
    ''' first one is.
    ''' </summary>
    Private Sub btAddField_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btAddField.Click
        Dim WhatPanel As Integer
        ' "Select One..." is the placeholder that loadCustomFields puts at index 0, so the click
        ' does nothing while it is selected; this string must match that placeholder exactly,
        ' including case.
        If cbCustomeFields.Text <> "Select One..." Then
            ' Example: picking "Owner Notes" while lbCustom1 reads "OWNER NOTES" matches after
            ' ToUpper and shows the duplicate message.
            If cbCustomeFields.Text.ToUpper = lbCustom1.Text.ToUpper Or cbCustomeFields.Text.ToUpper = lbCustom2.Text.ToUpper Then
                theMessage = New frmMessage
                theMessage.BannerText = "Enterprise Import"
                theMessage.theMessage = "This field has already been added."
                theMessage.OverridePosition = True
                theMessage.ShowDialog()
                Exit Sub
            Else
                ' The full-set test reads label visibility, while the slot choice below reads text
                ' box visibility; the Case blocks set both together.
                If lbCustom1.Visible = True And lbCustom2.Visible = True Then
                    ' Only two custom lists are currently allowed.  I need to advise the use that only two custom fields are allowed.
                    theMessage = New frmMessage
                    theMessage.BannerText = "Enterprise Import"
                    theMessage.theMessage = "A maximum of two custom fields are allowed."
                    theMessage.OverridePosition = True
                    theMessage.ShowDialog()
                    Exit Sub
                End If
                ' WhatPanel starts at 0. When neither test holds, for instance with only the
                ' second row showing, no Case runs and only the panel reload below happens.
                If tbCustom1.Visible = False And tbCustom2.Visible = False Then
                    WhatPanel = 1
                End If
                If tbCustom1.Visible = True And tbCustom2.Visible = False Then
                    WhatPanel = 2
                End If

                Select Case WhatPanel
                    Case Is = 1
                        lbCustom1.Visible = True
                        ' SelectedItem is the CustomField object bound by loadCustomFields, read
                        ' late-bound, so the label shows its display name, the same text the
                        ' duplicate check compares.
                        lbCustom1.Text = cbCustomeFields.SelectedItem.CustomField
                        tbCustom1.Visible = True
                        cbCustom1.Visible = True
                        btRemoveCF1.Visible = True
                        ' Assemble combo options
                        Dim cf1 As New Collection
                        ' "None" sits at index 0 because loadMappings treats SelectedIndex 0 as
                        ' unmapped, so a new row stays empty until a header is chosen;
                        ' finalHeaders entry n, counted from 0, lands at index n + 1.
                        cf1.Add("None")
                        For Each x As String In finalHeaders
                            cf1.Add(x)
                        Next x
                        cbCustom1.DataSource = cf1
                        ' Starting on "None" keeps the new row unmapped. The list is copied into a
                        ' new Collection, so later changes to finalHeaders reach only rows added
                        ' afterwards.
                        cbCustom1.SelectedIndex = 0

                    Case Is = 2

                        lbCustom2.Visible = True
                        lbCustom2.Text = cbCustomeFields.SelectedItem.CustomField
                        tbCustom2.Visible = True
                        cbCustom2.Visible = True
                        btRemoveCF2.Visible = True
                        ' Assemble combo options
                        Dim cf2 As New Collection
                        ' The second slot gets the same items in its own Collection; two combos
                        ' bound to one list object would share a currency manager, and their
                        ' selections would then move together.
                        cf2.Add("None")
                        For Each x As String In finalHeaders
                            cf2.Add(x)
                        Next x
                        cbCustom2.DataSource = cf2
                        cbCustom2.SelectedIndex = 0

                End Select
                ' ReLoadCustomFieldPanel runs on every path that gets past the checks above,
                ' including when no slot was filled.
                ReLoadCustomFieldPanel()
            End If

        End If
    End Sub

#Region "Custom Field Methods"

    ''' <summary>
    ''' Fills cbCustomeFields with a "Select One..." placeholder followed by every field that
    ''' getAllCustomFields returns, showing CustomField and using CustomFieldID as the value. The
    ''' placeholder, with ID 0, is always index 0, and btAddField_Click recognises it by its text.
    ''' </summary>
    Private Sub loadCustomFields()

        Dim theCompleteItems As New BELMETEC.CALMEVIO.BELMETEC.CustomFieldCollection
        Dim theCustomFields As New BELMETEC.CALMEVIO.BELMETEC.CustomFieldCollection

        theCustomFields = BELMETEC.CALMEVIO.BELMETEC.CustomField.getAllCustomFields

        ' The placeholder is added before the real fields so it becomes index 0 and is the
        ' selected item once the list is bound.
        Dim pleaseSelect As New BELMETEC.CALMEVIO.BELMETEC.CustomField
        pleaseSelect.CustomField = "Select One..."
        pleaseSelect.CustomFieldID = 0
        theCompleteItems.add(pleaseSelect)

        For Each theCustomField As BELMETEC.CALMEVIO.BELMETEC.CustomField In theCustomFields
            theCompleteItems.add(theCustomField)
        Next

        With cbCustomeFields
            .DataSource = theCompleteItems
            .DisplayMember = "CustomField"
            .ValueMember = "CustomFieldID"
        End With


        cbCustomeFields.SelectedIndex = 0

        ' A count of 1 means only the placeholder is present and no custom fields exist, so the
        ' picker and the add button are disabled; with one real field the count is 2 and both stay
        ' enabled.
        If cbCustomeFields.Items.Count < 2 Then
            cbCustomeFields.Enabled = False
            btAddField.Enabled = False
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Runs the import in order: it refuses while the worker is running, resets theMappings and
    ''' reloads importDataTable, then requires at least one unique field and a parse schema for each
    ''' mapped address line. It then calls loadMappings, shows the popup and starts bcgWorker1. Any
    ''' failed check exits before loadMappings, leaving theMappings empty because it was cleared
    ''' first.
    ''' </summary>
    Private Sub btAttemptImport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btAttemptImport.Click
        ' A running import still reads theMappings and importDataTable, so leave them alone.
        If bcgWorker1.IsBusy Then
            MsgBox("Please try again ...", MsgBoxStyle.Information, "Property Preview")
            Exit Sub
        End If
        ' loadMappings adds every key afresh on each call, so the set must be emptied before a new
        ' run fills it again.
        theMappings.Clear()
        'refresh xlreader and add data connection
        importDataTable = refreshDataTable()

        ' validate assignment to a unique field
        Dim uniqueFieldMapped As Boolean = False

        ' Lot number, parcel number and the two address lines are the unique fields, and index 0
        ' in each is unmapped. Example: cbParcelNumber alone at index 3 makes the whole And false,
        ' and the check passes.
        If cbLotNumber.SelectedIndex = 0 And _
            cbParcelNumber.SelectedIndex = 0 And _
            cbAddressLine1.SelectedIndex = 0 And _
            cbAddressLine2.SelectedIndex = 0 And _
            uniqueFieldMapped = False Then

            ' Present message to user
            theMessage = New frmMessage

            theMessage.BannerText = "Enterprise Import"
            theMessage.theMessage = "Please map a value to a 'Unique' field."
            theMessage.OverridePosition = True
            theMessage.ShowDialog()
            Exit Sub

        End If

        ' Validate parsing
        If tbAddressLine1.Text.ToUpper <> "SELECT ONE" And cbAddressLine1Parse.Text.ToUpper = "NONE" Then

            ' Present message to user
            theMessage = New frmMessage

            theMessage.BannerText = "Enterprise Import"
            theMessage.theMessage = "Please select a parsing schema for 'Address Line 1'."
            theMessage.OverridePosition = True
            theMessage.ShowDialog()
            Exit Sub

        End If
        If tbAddressLine2.Text.ToUpper <> "SELECT ONE" And cbAddressLine2Parse.Text.ToUpper = "NONE" Then
            ' Present message to user
            theMessage = New frmMessage

            theMessage.BannerText = "Enterprise Import"
            theMessage.theMessage = "Please select a parsing schema for 'Address Line 2'."
            theMessage.OverridePosition = True
            theMessage.ShowDialog()
            Exit Sub

        End If


        'load connection Properties and add those database fields
        'that have a mapped excel column
        loadMappings()

        ' The worker was idle at the top of this method. If it is busy by now, cancellation is
        ' requested and no second run starts, since RunWorkerAsync on a busy BackgroundWorker
        ' throws.
        If bcgWorker1.IsBusy Then
            bcgWorker1.CancelAsync()
            MsgBox("Please try again ...", MsgBoxStyle.Information, "Property Preview")
        Else
            '   set focus point
            Dim p As Point = New Point(Me.PointToScreen(New Point(0, 0)).X + Me.Width / 2 - 150, Me.PointToScreen(New Point(0, 0)).Y + Me.Height / 2 - 150)
            ' Start processing popup
            thePopup = New frmProcessing
            ' The popup is centred on the form, less 150 pixels on each axis. Example: a form at
            ' screen position (100, 200) sized 800 by 600 gives (350, 350). The divisions yield
            ' Doubles, which are converted to Integer for the Point.
            thePopup.BannerText = "Writing Files..."
            thePopup.Show()
            thePopup.Location = p
            ' Start the Background worker to import Property Data into the BELMETEC
            bcgWorker1.RunWorkerAsync()
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds theMappings from the form and adds each key whether or not it is mapped, so the
    ''' importer can read any key without checking that it exists. A mapped field, with
    ''' SelectedIndex above 0, stores its paired text box or combo text, or for a few keys the index
    ''' itself; an unmapped one stores an empty string or 0.
    ''' </summary>
    Private Sub loadMappings()

        ' Check for use of the user defined state ... if present alert to it
        ' Else map form field name based upon index position
        If cbState.SelectedIndex = 0 And cbCounty.SelectedIndex > 0 Then

            ' frmUserToDefineState is the form's default instance shown modally, so this method
            ' waits for it to close when a county column is mapped without a state column.
            Dim userDefinesStateForm As New Form
            userDefinesStateForm = frmUserToDefineState
            userDefinesStateForm.ShowDialog()
        End If

        ' Example: with cbState on index 2, State receives tbState's text; at index 0 it receives
        ' an empty string, and every plain key below works the same way.
        If cbState.SelectedIndex > 0 Then
            theMappings.Add("State", tbState.Text)
        Else
            theMappings.Add("State", "")
        End If

        If cbSubdivision.SelectedIndex > 0 Then
            theMappings.Add("Subdivision", tbSubdivision.Text)
        Else
            theMappings.Add("Subdivision", "")
        End If

        If cbDatum.SelectedIndex > 0 Then
            theMappings.Add("Datum", tbDatum.Text)
        Else
            theMappings.Add("Datum", "")
        End If

        If cbFFE.SelectedIndex > 0 Then
            theMappings.Add("FFE", tbFFE.Text)
        Else
            theMappings.Add("FFE", "")
        End If

        If cbParcelNumber.SelectedIndex > 0 Then
            theMappings.Add("ParcelNumber", tbParcelNumber.Text)
        Else
            theMappings.Add("ParcelNumber", "")
        End If

        If cbLotNumber.SelectedIndex > 0 Then
            theMappings.Add("LotNumber", tbLotNumber.Text)
        Else
            theMappings.Add("LotNumber", "")
        End If

        If cbOFN.SelectedIndex > 0 Then
            ' The OFN value is read from tbOFNText, whose name differs from the key's pattern.
            theMappings.Add("OFN", tbOFNText.Text)
        Else
            theMappings.Add("OFN", "")
        End If

        If cboOFNParse.SelectedIndex > 0 Then
            ' The parse keys store the selected position as an Integer, with 0 for none, so the
            ' consumer must read them as numbers, unlike the string-valued keys.
            theMappings.Add("OFNParse", cboOFNParse.SelectedIndex)
        Else
            theMappings.Add("OFNParse", 0)
        End If

        If cbOLN.SelectedIndex > 0 Then
            theMappings.Add("OLN", tbOLNText.Text)
        Else
            theMappings.Add("OLN", "")
        End If

        If cboOLNParse.SelectedIndex > 0 Then
            theMappings.Add("OLNParse", cboOLNParse.SelectedIndex)
        Else
            theMappings.Add("OLNParse", 0)
        End If

        If cbStructureType.SelectedIndex > 0 Then
            ' StructureType likewise stores the index; the chosen text goes separately under
            ' StructureTypeString below.
            theMappings.Add("StructureType", cbStructureType.SelectedIndex)
        Else
            theMappings.Add("StructureType", 0)
        End If

        ' These three entries are added unconditionally, so they hold whatever the text boxes
        ' contain, even an empty string.
        theMappings.Add("ResidentialString", tbResidentialString.Text)
        theMappings.Add("NonResidentialString", tbNonResidentialString.Text)
        theMappings.Add("StructureTypeString", tbStructureType.Text)

        If cbPhoneNumber.SelectedIndex > 0 Then
            theMappings.Add("PhoneNumber", tbPhoneNumber.Text)
        Else
            theMappings.Add("PhoneNumber", "")
        End If

        If cbCommunityName.SelectedIndex > 0 Then
            theMappings.Add("CommunityName", tbCommunityName.Text)
        Else
            theMappings.Add("CommunityName", "")
        End If

        If cbCommunityID.SelectedIndex > 0 Then
            theMappings.Add("CommunityID", tbCommunityID.Text)
        Else
            theMappings.Add("CommunityID", "")
        End If

        If cbDateOfConstruction.SelectedIndex > 0 Then
            ' DateOfConstruction is read from tbYearOfConstruction, whose name differs from both
            ' its key and its combo.
            theMappings.Add("DateOfConstruction", tbYearOfConstruction.Text)
        Else
            theMappings.Add("DateOfConstruction", "")
        End If

        If cbFirmPanel.SelectedIndex > 0 Then
            theMappings.Add("FirmPanel", tbFirmPanel.Text)
        Else
            theMappings.Add("FirmPanel", "")
        End If

        If cbSuffix.SelectedIndex > 0 Then
            theMappings.Add("Suffix", tbSuffix.Text)
        Else
            theMappings.Add("Suffix", "")
        End If

        If cbDateOfFirmPanel.SelectedIndex > 0 Then
            theMappings.Add("DateOfFirmPanel", tbDateOfFirmPanel.Text)
        Else
            theMappings.Add("DateOfFirmPanel", "")
        End If

        If cbFirmZone.SelectedIndex > 0 Then
            theMappings.Add("FirmZone", tbFirmZone.Text)
        Else
            theMappings.Add("FirmZone", "")
        End If

        If cbLongitude.SelectedIndex > 0 Then
            theMappings.Add("Longitude", tbLongitude.Text)
        Else
            theMappings.Add("Longitude", "")
        End If

        If cbLatitude.SelectedIndex > 0 Then
            theMappings.Add("Latitude", tbLatitude.Text)
        Else
            theMappings.Add("Latitude", "")
        End If

        If cbBFE.SelectedIndex > 0 Then
            theMappings.Add("BFE", tbBFE.Text)
        Else
            theMappings.Add("BFE", "")
        End If

        If cbRegFloodway.SelectedIndex > 0 Then
            theMappings.Add("RegFloodway", tbRegFloodway.Text)
        Else
            theMappings.Add("RegFloodway", "")
        End If

        If cbCity.SelectedIndex > 0 Then
            theMappings.Add("City", tbCity.Text)
        Else
            theMappings.Add("City", "")
        End If

        If cbAddressLine2Parse.SelectedIndex > 0 Then
            ' From here on, the parse combos, the address-line combos and the street-suffix combo
            ' store the combo's own Text rather than a paired text box.
            theMappings.Add("AddressLine2Parse", cbAddressLine2Parse.Text)
        Else
            theMappings.Add("AddressLine2Parse", "")
        End If

        If cbAddressLine1Parse.SelectedIndex > 0 Then
            theMappings.Add("AddressLine1Parse", cbAddressLine1Parse.Text)
        Else
            theMappings.Add("AddressLine1Parse", "")
        End If

        If cbStreetSuffixParse.SelectedIndex > 0 Then
            theMappings.Add("StreetSuffixParse", cbStreetSuffixParse.Text)
        Else
            theMappings.Add("StreetSuffixParse", "")
        End If

        If cbAddressLine2.SelectedIndex > 0 Then
            theMappings.Add("AddressLine2", cbAddressLine2.Text)
        Else
            theMappings.Add("AddressLine2", "")
        End If

        If cbAddressLine1.SelectedIndex > 0 Then
            theMappings.Add("AddressLine1", cbAddressLine1.Text)
        Else
            theMappings.Add("AddressLine1", "")
        End If

        If cbStreetSuffix.SelectedIndex > 0 Then
            theMappings.Add("StreetSuffix", cbStreetSuffix.Text)
        Else
            theMappings.Add("StreetSuffix", "")
        End If

        If cbCounty.SelectedIndex > 0 Then
            theMappings.Add("County", tbCounty.Text)
        Else
            theMappings.Add("County", "")
        End If

        If cbZip.SelectedIndex > 0 Then
            theMappings.Add("Zip", tbZip.Text)
        Else
            theMappings.Add("Zip", "")
        End If

        If cbDirection.SelectedIndex > 0 Then
            theMappings.Add("Direction", tbDirection.Text)
        Else
            theMappings.Add("Direction", "")
        End If

        If cbUnit.SelectedIndex > 0 Then
            theMappings.Add("Unit", tbUnit.Text)
        Else
            theMappings.Add("Unit", "")
        End If

        If cbTotalSqFt.SelectedIndex > 0 Then
            theMappings.Add("TotalSqFt", tbTotalSqFt.Text)
        Else
            theMappings.Add("TotalSqFt", "")
        End If

        'Custom Fields
        ' ****************************************************************************
        ' A third column of data is being introduced to the xls import.  Two things are happening here.
        ' One, ssuming the user selects a match from the drop down, I need to pass the index value for the
        ' matching field in the reference collection.  Second, I need to keep track of the specific column
        ' name for the 'String used in the destination file name' to stage static inputs made by the user
        ' for additional comment lines
        ' ****************************************************************************
        If cbCustom1.SelectedIndex > 0 Then
            ' Example: with cbCustom1 listing None, Owner, Parcel, choosing Parcel stores index 2,
            ' which is finalHeaders entry 1 counted from 0. Custom1Text gets the text in
            ' tbCustom1, which the SelectedIndexChanged handler set to Parcel.
            theMappings.Add("Custom1Index", cbCustom1.SelectedIndex)
            theMappings.Add("Custom1Text", tbCustom1.Text)
            ' theCustom1Name is assigned only when a column is mapped; otherwise it keeps whatever
            ' value it held before this call.
            theCustom1Name = lbCustom1.Text
        Else
            theMappings.Add("Custom1Index", 0)
            theMappings.Add("Custom1Text", "")
        End If
        ' Visibility is recorded separately, since a row that is shown can still be on "None" and
        ' report index 0.
        If cbCustom1.Visible = True Then
            theMappings.Add("Custom1Visible", True)
        Else
            theMappings.Add("Custom1Visible", False)
        End If

        ' The second custom row fills the same three keys and captures its name the same way, into
        ' theCustom2Name.
        If cbCustom2.SelectedIndex > 0 Then
            theMappings.Add("Custom2Index", cbCustom2.SelectedIndex)
            theMappings.Add("Custom2Text", tbCustom2.Text)
            theCustom2Name = lbCustom2.Text
        Else
            theMappings.Add("Custom2Index", 0)
            theMappings.Add("Custom2Text", "")
        End If
        If cbCustom2.Visible = True Then
            theMappings.Add("Custom2Visible", True)
        Else
            theMappings.Add("Custom2Visible", False)
        End If
    End Sub

End Class
