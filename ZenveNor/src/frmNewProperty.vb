' Drives a property-entry form that either creates a new property or edits an existing one,
' keeping the edits in the shared ThisProperty object and its custom fields in WorkCustomFields.
' On load, a new property gets fresh IDs and a bare base record written to the database at once,
' while an existing one is read back into the controls. The isloading flag keeps the change
' handlers from marking the form dirty during that fill. Each control's Validating handler runs
' ValidationRules against the form, copies the control's value into ThisProperty and sets doSave.
' The Save button checks the two error providers, copies every control again and writes the full
' property and its custom fields. Closing without saving either prompts or deletes the base record
' of a new property.
Imports BELMETEC.CALMEVIO.BELMETEC
Imports System.Collections.Specialized
Imports Microsoft.ApplicationBlocks.ExceptionManagement

Public Class frmNewProperty
    ''' <summary>
    ''' Reused for the plain message dialogs raised by the Save button and the close handling; the
    ''' Leave handlers declare their own local message forms instead.
    ''' </summary>
    Private theMessage As frmMessage
    ''' <summary>
    ''' Three-button confirm shown at save when only suggestions remain; its theResult string
    ''' decides between saving, closing unsaved, or staying on the form.
    ''' </summary>
    Private theConfirm As frmConfirmString
    ''' <summary>
    ''' Two-button confirm shown on closing with unsaved edits; its theResult text is converted to a
    ''' Boolean.
    ''' </summary>
    Private theConfirm1 As frmConfirm
    ''' <summary>
    ''' Working list of up to three custom fields shown in the three group boxes. Edits, adds and
    ''' removals change only this list until UpdateCustomFields writes it for the property.
    ''' </summary>
    Private WorkCustomFields As New BELMETEC.CALMEVIO.BELMETEC.CustomFieldCollection
    ''' <summary>
    ''' A caller that sets ThePropertyID before the form loads opens it in edit mode; a property
    ''' still without an ID is created fresh by setBasicPropertyInfo.
    ''' </summary>
    Public ThisProperty As New BELMETEC.CALMEVIO.BELMETEC.TheProperty
    ''' <summary>
    ''' Copied from the MDI parent at load; when True, latitude and longitude get an extra check
    ''' against the chosen state.
    ''' </summary>
    Public CheckLatLong As Boolean
    ''' <summary>
    ''' Holds blocking errors: the Save button refuses to continue while this provider has any.
    ''' </summary>
    Public ErrorProvider1 As MyErrorProvider
    ''' <summary>
    ''' Holds suggestions: the Save button asks whether to go on while this provider has any, and
    ''' several handlers copy a value into ThisProperty only when this provider shows no message for
    ''' that control.
    ''' </summary>
    Public ErrorProvider2 As MyErrorProvider
    ''' <summary>
    ''' True while the form fills its controls, so handlers fired by that fill neither set doSave
    ''' nor rewrite StructureType.
    ''' </summary>
    Dim isloading As Boolean
    ''' <summary>
    ''' Set by the handlers after any user edit; FormClosing uses it to decide whether to ask about
    ''' saving.
    ''' </summary>
    Dim doSave As Boolean
    ''' <summary>
    ''' True once the property was stored by the Save button or was loaded for editing; together
    ''' with doSave it keeps FormClosing from deleting the record.
    ''' </summary>
    Dim alreadySaved As Boolean = False
    ''' <summary>
    ''' Separates edit from create so that FormClosing never deletes an existing property when its
    ''' edits are discarded.
    ''' </summary>
    Dim isEdit As Boolean
#Region "New Property"
    Private Sub frmNewProperty_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Icon = My.Resources.sdeIcon
        Catch
            ' Not a valid image type for an icon
        End Try
        ' The checkbox for loading defaults is usable only when at least one default-values record
        ' exists; its handler reads just the first record.
        Dim Defaults As DefaultValuesCollection = DefaultValuesDB.getAllDefaultValues()
        If Defaults.Count = 0 Then
            cbdvLoadDefaultValues.Enabled = False
        Else
            cbdvLoadDefaultValues.Enabled = True
        End If
        ' doSave is cleared and isloading raised before any control is filled, so events raised by
        ' the fill do not count as user edits.
        doSave = False
        isloading = True
        Me.Cursor = Cursors.WaitCursor
        Me.CheckLatLong = ZenveNor.frmMDIParent.checkLatLong
        ' A property without an ID is new: it gets IDs and a database base record first, then
        ' empty drop-downs and the automatic custom fields. A property with an ID is marked
        ' alreadySaved and has its stored values and custom fields loaded.
        If ThisProperty.ThePropertyID Is Nothing Then
            ' setBasicPropertyInfo must run first because it assigns ThePropertyID and writes the
            ' base record that a later save updates and that FormClosing may delete.
            setBasicPropertyInfo()
            loadErrorHandlerStuff()
            loadDropDowns()
            LoadCustomFieldPanel()
            isEdit = False
        Else
            alreadySaved = True
            loadErrorHandlerStuff()
            ' The drop-downs are bound before loadPropertyInfo so that its SelectedValue
            ' assignments can find matching items.
            loadDropDowns()
            loadPropertyInfo()
            isEdit = True
        End If
        Me.Cursor = Cursors.Default
        ' From here on, the Validating and change handlers treat any change as a user edit.
        isloading = False
        ' Sets the form's Name at runtime; the error reports built on save and close record this
        ' name.
        Me.Name = "frmNewProperty"
        ' Refreshes the MDI parent's status bar now that the form is open; the Disposed handler
        ' refreshes it again when the form goes away.
        frmMDIParent.loadStatusBar()
    End Sub
#Region "Load HandlingMSEdits"
    ''' <summary>
    ''' Copies the stored property into the controls for edit mode. Each assignment has its own
    ''' empty Try, so a missing sub-object or a value that cannot be applied leaves only that
    ''' control unchanged and the rest still load.
    ''' </summary>
    Private Sub loadPropertyInfo()
        Try
            tbAddressLine1.Text = ThisProperty.ThePropertyAddress.AddressLine1
        Catch ex As Exception

        End Try
        Try
            tbAddressLine2.Text = ThisProperty.ThePropertyAddress.AddressLine2
        Catch ex As Exception

        End Try
        Try
            tbBFE.Text = ThisProperty.NFIPInfo.BaseFloodElevation
        Catch ex As Exception

        End Try
        Try
            tbCity.Text = ThisProperty.ThePropertyAddress.City
        Catch ex As Exception

        End Try
        Try
            tbCommunityID.Text = ThisProperty.NFIPInfo.CommunityNameID
        Catch ex As Exception

        End Try
        Try
            tbCommunityName.Text = ThisProperty.NFIPInfo.CommunityName
        Catch ex As Exception

        End Try
        Try
            tbFirmPanelNumber.Text = ThisProperty.NFIPInfo.FirmPanelNumber
        Catch ex As Exception

        End Try
        Try
            tbFirstName.Text = ThisProperty.ThePropertyAddress.FirstName
        Catch ex As Exception

        End Try
        Try
            tbLastName.Text = ThisProperty.ThePropertyAddress.LastName
        Catch ex As Exception

        End Try
        Try
            tbZipCode.Text = ThisProperty.ThePropertyAddress.Zip
        Catch ex As Exception

        End Try
        Try
            tbLatitude.Text = ThisProperty.Latitude
        Catch ex As Exception

        End Try
        Try
            tbLongitude.Text = ThisProperty.Longitude
        Catch ex As Exception

        End Try
        Try
            tbParcelNumber.Text = ThisProperty.ParcelNumber
        Catch ex As Exception

        End Try
        Try
            tbLotNumber.Text = ThisProperty.LotNumber
        Catch ex As Exception

        End Try
        Try
            tbYearOfConstruction.Text = ThisProperty.YearOfConstruction
        Catch ex As Exception

        End Try
        Try
            cbSuffix.Text = ThisProperty.NFIPInfo.Suffix
        Catch ex As Exception

        End Try
        ' Maps "Residential" to index 1 and both "NonResidential" spellings to index 2, then locks
        ' the box so a stored type cannot be changed. An unknown or empty type leaves the index 0
        ' set by loadDropDowns and the box enabled.
        Try
            If ThisProperty.StructureType = "Residential" Then
                cbStructureType.SelectedIndex = 1
                cbStructureType.Enabled = False
            ElseIf ThisProperty.StructureType = "NonResidential" Then
                cbStructureType.SelectedIndex = 2
                cbStructureType.Enabled = False
            ElseIf ThisProperty.StructureType = "Non-Residential" Then
                cbStructureType.SelectedIndex = 2
                cbStructureType.Enabled = False
            End If

        Catch ex As Exception

        End Try
        Try
            cbFirmZone.SelectedValue = ThisProperty.NFIPInfo.FirmZoneID
        Catch ex As Exception

        End Try
        Try
            cbRegFloodway.SelectedValue = ThisProperty.NFIPInfo.FloodWayID
        Catch ex As Exception

        End Try
        ' State is set before county because changing the state selection raises
        ' SelectedIndexChanged, which rebinds cbCounty through populateCounties. A county set
        ' first would be wiped by that rebind.
        Try
            cbState.SelectedValue = ThisProperty.ThePropertyAddress.StateID
        Catch ex As Exception

        End Try
        Try
            cbCounty.SelectedValue = ThisProperty.ThePropertyAddress.CountyID
        Catch ex As Exception

        End Try
        Try
            cbStreetSuffix.SelectedValue = ThisProperty.ThePropertyAddress.StreetSuffixID
        Catch ex As Exception

        End Try
        ' The stored FIRM panel date goes into the picker's Value; a value the picker rejects is
        ' skipped by its Try.
        Try
            cbDateOfFirmPanelNon.Value = ThisProperty.NFIPInfo.FirmPanelDate
        Catch ex As Exception

        End Try
        ' For an existing property the custom fields come from the database for this property, not
        ' from the automatic set used for new properties.
        LoadCustomFieldPanelWithData()
    End Sub
    ''' <summary>
    ''' Reads the property's stored custom fields into WorkCustomFields, lays them out in the three
    ''' group boxes, then rebuilds the list of fields still available to add.
    ''' </summary>
    Private Sub LoadCustomFieldPanelWithData()
        Dim theCustomFieldCollection As New CustomFieldCollection
        theCustomFieldCollection = CustomField.GetCustomFieldsForProperty(ThisProperty.ThePropertyID)
        WorkCustomFields = theCustomFieldCollection
        ' Layout by count: one field fills the middle box gbCF2 alone; two fill the outer boxes
        ' gbCF1 and gbCF3; three fill all boxes in order. With zero or more than three fields no
        ' case matches and the boxes keep their designer state.
        Select Case theCustomFieldCollection.Count
            Case 1
                gbCF1.Visible = False
                gbCF3.Visible = False
                gbCF2.Visible = True
                gbCF2.Text = theCustomFieldCollection.item(0).CustomField
                tbCustomField2.Text = theCustomFieldCollection.item(0).theValue
                If theCustomFieldCollection.item(0).IsUnique = True Then
                    lbCustomField2.Visible = True
                    lbCustomField2.Text = "Unique for each property"
                Else
                    lbCustomField2.Visible = False
                    lbCustomField2.Text = ""
                End If
                ' Finds the position of the field named by the box caption. The caption was just
                ' set from item(0), so the loop stops on the first entry with that name.
                Dim i As Integer = 0
                For Each CF As CustomField In theCustomFieldCollection
                    If CF.CustomField = gbCF2.Text Then
                        Exit For
                    End If
                    i += 1
                Next
                ' The Remove button is shown only for a field that is neither a default nor
                ' unique, so such fields cannot be taken off the property from this form.
                If theCustomFieldCollection.item(i).IsDefault = True Or theCustomFieldCollection.item(i).IsUnique Then
                    btCF2Remove.Visible = False
                Else
                    btCF2Remove.Visible = True
                End If
            Case 2
                gbCF1.Visible = True
                gbCF3.Visible = True
                gbCF2.Visible = False
                gbCF1.Text = theCustomFieldCollection.item(0).CustomField
                tbCustomField1.Text = theCustomFieldCollection.item(0).theValue
                gbCF1.Visible = True
                If theCustomFieldCollection.item(0).IsUnique = True Then
                    lbCustomField1.Visible = True
                    lbCustomField1.Text = "Unique for each property"
                Else
                    lbCustomField1.Visible = False
                    lbCustomField1.Text = ""
                End If
                Dim i As Integer = 0
                For Each CF As CustomField In theCustomFieldCollection
                    If CF.CustomField = gbCF1.Text Then
                        Exit For
                    End If
                    i += 1
                Next
                If theCustomFieldCollection.item(i).IsDefault = True Or theCustomFieldCollection.item(i).IsUnique Then
                    btCF1Remove.Visible = False
                Else
                    btCF1Remove.Visible = True
                End If

                ' With two fields, the second goes in the third box and the middle box stays
                ' hidden.
                gbCF3.Text = theCustomFieldCollection.item(1).CustomField
                tbCustomField3.Text = theCustomFieldCollection.item(1).theValue
                gbCF3.Visible = True
                If theCustomFieldCollection.item(1).IsUnique = True Then
                    lbCustomField3.Visible = True
                    lbCustomField3.Text = "Unique for each property"
                Else
                    lbCustomField3.Visible = False
                    lbCustomField3.Text = ""
                End If
                Dim j As Integer = 0
                For Each CF As CustomField In theCustomFieldCollection
                    If CF.CustomField = gbCF3.Text Then
                        Exit For
                    End If
                    j += 1
                Next
                If theCustomFieldCollection.item(j).IsDefault = True Or theCustomFieldCollection.item(j).IsUnique Then
                    btCF3Remove.Visible = False
                Else
                    btCF3Remove.Visible = True
                End If
            ' Unlike LoadCustomFieldPanel, this method does not toggle the add controls by count;
            ' btAddField_Click still refuses to add once three fields are present.
            Case 3
                gbCF1.Text = theCustomFieldCollection.item(0).CustomField
                tbCustomField1.Text = theCustomFieldCollection.item(0).theValue
                gbCF1.Visible = True
                If theCustomFieldCollection.item(0).IsUnique = True Then
                    lbCustomField1.Visible = True
                    lbCustomField1.Text = "Unique for each property"
                Else
                    lbCustomField1.Visible = False
                    lbCustomField1.Text = ""
                End If
                Dim i As Integer = 0
                For Each CF As CustomField In theCustomFieldCollection
                    If CF.CustomField = gbCF1.Text Then
                        Exit For
                    End If
                    i += 1
                Next
                If theCustomFieldCollection.item(i).IsDefault = True Or theCustomFieldCollection.item(i).IsUnique Then
                    btCF1Remove.Visible = False
                Else
                    btCF1Remove.Visible = True
                End If
                gbCF2.Text = theCustomFieldCollection.item(1).CustomField
                tbCustomField2.Text = theCustomFieldCollection.item(1).theValue
                gbCF2.Visible = True
                If theCustomFieldCollection.item(1).IsUnique = True Then
                    lbCustomField2.Visible = True
                    lbCustomField2.Text = "Unique for each property"
                Else
                    lbCustomField2.Visible = False
                    lbCustomField2.Text = ""
                End If
                Dim j As Integer = 0
                For Each CF As CustomField In theCustomFieldCollection
                    If CF.CustomField = gbCF2.Text Then
                        Exit For
                    End If
                    j += 1
                Next
                If theCustomFieldCollection.item(j).IsDefault = True Or theCustomFieldCollection.item(j).IsUnique Then
                    btCF2Remove.Visible = False
                Else
                    btCF2Remove.Visible = True
                End If
                gbCF3.Text = theCustomFieldCollection.item(2).CustomField
                tbCustomField3.Text = theCustomFieldCollection.item(2).theValue
                gbCF3.Visible = True
                If theCustomFieldCollection.item(2).IsUnique = True Then
                    lbCustomField3.Visible = True
                    lbCustomField3.Text = "Unique for each property"
                Else
                    lbCustomField3.Visible = False
                    lbCustomField3.Text = ""
                End If
                Dim k As Integer = 0
                For Each CF As CustomField In theCustomFieldCollection
                    If CF.CustomField = gbCF3.Text Then
                        Exit For
                    End If
                    k += 1
                Next
                If theCustomFieldCollection.item(k).IsDefault = True Or theCustomFieldCollection.item(k).IsUnique Then
                    btCF3Remove.Visible = False
                Else
                    btCF3Remove.Visible = True
                End If
        End Select
        ' Rebuilds the add-field drop-down so that it leaves out the fields just loaded.
        loadCustomFields()
    End Sub
    ''' <summary>
    ''' Creates a fresh property both in memory and in the database, so that later handlers and the
    ''' Save button only need to update it.
    ''' </summary>
    Private Sub setBasicPropertyInfo()
        ' This loads empty values in the database.  This way it can be populated by the edits 
        Dim theGuID As System.Guid = System.Guid.NewGuid()
        Dim PropertyGuID As String = theGuID.ToString
        ' One new GUID becomes ThePropertyID, and PropertyGuID is pointed at it so that every
        ' child record below carries the same property ID and links to this property.
        With ThisProperty
            .ThePropertyID = System.Guid.NewGuid().ToString()
            PropertyGuID = .ThePropertyID
            .StructureType = "Residential"
            ' Records which database the property was created in, as held by the MDI parent.
            .OriginalDataBaseID = frmMDIParent.theDataBase.DataBaseID
            .IsOverwritable = True
            .TheAdjustments.AdjustmentsID = System.Guid.NewGuid().ToString
            .TheAdjustments.ConveyanceID = 1 'the property haven't gone trough the adjustment page yet so no adjustments are in place. This is the '100%' value
            .TheAdjustments.ExteriorFinishID = 1
            .TheAdjustments.FoundationID = 1
            .TheAdjustments.HVACID = 1
            .TheAdjustments.PropertyID = PropertyGuID
            .TheAdjustments.RoofingID = 1
            .TheAdjustments.SprinklerID = 1
            .TheAdjustments.StoryID = 1
            .TheAdjustments.SuperstructureID = 1
            ' Total square footage starts as the string "0".
            .TheSquareFoot.SquareFootID = System.Guid.NewGuid().ToString()
            .TheSquareFoot.PropertyID = PropertyGuID
            .TheSquareFoot.TotalSquareFoot = "0"
            .NFIPInfo.NFIPInfoID = System.Guid.NewGuid().ToString()
            .NFIPInfo.PropertyID = PropertyGuID
            .OwnerAddress.OwnerAddressID = System.Guid.NewGuid().ToString()
            .OwnerAddress.ThePropertyID = PropertyGuID
            ' Both the owner and the property address start with state 60, street suffix 203 and
            ' county 3252, the same values getValues falls back to when those drop-downs are left
            ' at value 0.
            .OwnerAddress.StateID = 60
            .OwnerAddress.StreetSuffixID = 203
            .OwnerAddress.CountyID = 3252 ' unassigned
            .OwnerAddress.SameChecked = False
            .ThePropertyAddress.ThePropertyAddressID = System.Guid.NewGuid().ToString()
            .ThePropertyAddress.ThePropertyID = PropertyGuID
            .ThePropertyAddress.StateID = 60
            .ThePropertyAddress.StreetSuffixID = 203
            .ThePropertyAddress.CountyID = 3252 ' unassigned
        End With
        ' Writes the base record immediately, which is why FormClosing deletes it when a new
        ' property is abandoned.
        TheProperty.AddBasePropertyInfo(ThisProperty)
    End Sub
    ''' <summary>
    ''' Builds the two error providers with icons read from the Images folder under the application
    ''' base directory; a missing icon file makes the Icon constructor throw during load.
    ''' </summary>
    Private Sub loadErrorHandlerStuff()
        ErrorProvider1 = New MyErrorProvider
        Dim errorIcon As New System.Drawing.Icon(System.AppDomain.CurrentDomain.BaseDirectory & "Images\ErrorStop.ico")
        ErrorProvider1.Icon = errorIcon
        ErrorProvider1.BlinkStyle = ErrorBlinkStyle.NeverBlink

        ErrorProvider2 = New MyErrorProvider
        Dim SuggErrIcon As New System.Drawing.Icon(System.AppDomain.CurrentDomain.BaseDirectory & "Images\ErrorSuggestion.ico")
        ErrorProvider2.Icon = SuggErrIcon
        ErrorProvider2.BlinkStyle = ErrorBlinkStyle.NeverBlink
    End Sub
    ''' <summary>
    ''' Binds the four lookup drop-downs and resets structure type to index 0, which FormClosing
    ''' treats as no type chosen.
    ''' </summary>
    Private Sub loadDropDowns()
        LoadStreetSuffix()
        ' Binding cbState's data source can raise its SelectedIndexChanged handler, which fills
        ' cbCounty for the selected state.
        LoadState()
        LoadFloodWay()
        LoadFirmZone()
        cbStructureType.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Binds the street suffix list, showing StreetSuffix and returning StreetSuffixID as the
    ''' selected value.
    ''' </summary>
    Private Sub LoadStreetSuffix()
        Dim SSC As New StreetSuffixCollection
        SSC = StreetSuffix.getStreetSuffixes
        Dim NewSSC As New StreetSuffixCollection
        NewSSC = StreetSuffix.getStreetSuffixes
        With cbStreetSuffix
            .DataSource = SSC
            .DisplayMember = "StreetSuffix"
            .ValueMember = "StreetSuffixID"
        End With
    End Sub
    ''' <summary>
    ''' Binds the state list; its SelectedValue is the StateID that populateCounties,
    ''' checkLongForNegitive and the latitude/longitude checks compare against numeric ranges.
    ''' </summary>
    Private Sub LoadState()
        Dim sc As New StateCollection
        sc = State.getStates
        Dim sic As New StateCollection
        sic = State.getStates
        With cbState
            .DataSource = sc
            .DisplayMember = "State"
            .ValueMember = "StateID"
        End With
    End Sub
    ''' <summary>
    ''' Binds the regulatory floodway list, returning FloodWayID as the selected value.
    ''' </summary>
    Private Sub LoadFloodWay()
        Dim swt As New FloodWayTypeCollection
        swt = FloodWayType.getAllFloodWayTypes
        With cbRegFloodway
            .DataSource = swt
            .DisplayMember = "FloodWay"
            .ValueMember = "FloodWayID"
        End With
    End Sub
    ''' <summary>
    ''' Binds the FIRM zone list, returning FirmZoneID as the selected value.
    ''' </summary>
    Private Sub LoadFirmZone()
        Dim fz As New FirmZoneCollection
        fz = FirmZone.getAllFirmZones
        With cbFirmZone
            .DataSource = fz
            .DisplayMember = "FirmZone"
            .ValueMember = "FirmZoneID"
        End With
    End Sub
    ''' <summary>
    ''' Lays out the automatic custom fields for a new property using the same box rules as
    ''' LoadCustomFieldPanelWithData, and additionally turns the add controls off once three fields
    ''' are shown.
    ''' </summary>
    Private Sub LoadCustomFieldPanel(Optional ByVal workingCustomFields As CustomFieldCollection = Nothing)
        Dim theCustomFieldCollection As New CustomFieldCollection
        ' The automatic fields replace WorkCustomFields, so a new property starts with exactly the
        ' set returned here.
        theCustomFieldCollection = CustomField.getAutomaticCustomFields()
        WorkCustomFields = theCustomFieldCollection
        Select Case theCustomFieldCollection.Count
            Case 1
                gbCF1.Visible = False
                gbCF3.Visible = False
                gbCF2.Visible = True
                gbCF2.Text = theCustomFieldCollection.item(0).CustomField
                tbCustomField2.Text = theCustomFieldCollection.item(0).theValue
                If theCustomFieldCollection.item(0).IsUnique = True Then
                    lbCustomField2.Visible = True
                    lbCustomField2.Text = "Unique for each property"
                Else
                    lbCustomField2.Visible = False
                    lbCustomField2.Text = ""
                End If
                Dim i As Integer = 0
                For Each CF As CustomField In theCustomFieldCollection
                    If CF.CustomField = gbCF2.Text Then
                        Exit For
                    End If
                    i += 1
                Next
                If theCustomFieldCollection.item(i).IsDefault = True Or theCustomFieldCollection.item(i).IsUnique Then
                    btCF2Remove.Visible = False
                Else
                    btCF2Remove.Visible = True
                End If
            Case 2
                gbCF1.Visible = True
                gbCF3.Visible = True
                gbCF2.Visible = False
                gbCF1.Text = theCustomFieldCollection.item(0).CustomField
                tbCustomField1.Text = theCustomFieldCollection.item(0).theValue
                gbCF1.Visible = True
                If theCustomFieldCollection.item(0).IsUnique = True Then
                    lbCustomField1.Visible = True
                    lbCustomField1.Text = "Unique for each property"
                Else
                    lbCustomField1.Visible = False
                    lbCustomField1.Text = ""
                End If
                Dim i As Integer = 0
                For Each CF As CustomField In theCustomFieldCollection
                    If CF.CustomField = gbCF1.Text Then
                        Exit For
                    End If
                    i += 1
                Next
                If theCustomFieldCollection.item(i).IsDefault = True Or theCustomFieldCollection.item(i).IsUnique Then
                    btCF1Remove.Visible = False
                Else
                    btCF1Remove.Visible = True
                End If

                gbCF3.Text = theCustomFieldCollection.item(1).CustomField
                tbCustomField3.Text = theCustomFieldCollection.item(1).theValue
                gbCF3.Visible = True
                If theCustomFieldCollection.item(1).IsUnique = True Then
                    lbCustomField3.Visible = True
                    lbCustomField3.Text = "Unique for each property"
                Else
                    lbCustomField3.Visible = False
                    lbCustomField3.Text = ""
                End If
                Dim j As Integer = 0
                For Each CF As CustomField In theCustomFieldCollection
                    If CF.CustomField = gbCF3.Text Then
                        Exit For
                    End If
                    j += 1
                Next
                If theCustomFieldCollection.item(j).IsDefault = True Or theCustomFieldCollection.item(j).IsUnique Then
                    btCF3Remove.Visible = False
                Else
                    btCF3Remove.Visible = True
                End If
            Case 3
                gbCF1.Text = theCustomFieldCollection.item(0).CustomField
                tbCustomField1.Text = theCustomFieldCollection.item(0).theValue
                gbCF1.Visible = True
                If theCustomFieldCollection.item(0).IsUnique = True Then
                    lbCustomField1.Visible = True
                    lbCustomField1.Text = "Unique for each property"
                Else
                    lbCustomField1.Visible = False
                    lbCustomField1.Text = ""
                End If
                Dim i As Integer = 0
                For Each CF As CustomField In theCustomFieldCollection
                    If CF.CustomField = gbCF1.Text Then
                        Exit For
                    End If
                    i += 1
                Next
                If theCustomFieldCollection.item(i).IsDefault = True Or theCustomFieldCollection.item(i).IsUnique Then
                    btCF1Remove.Visible = False
                Else
                    btCF1Remove.Visible = True
                End If
                gbCF2.Text = theCustomFieldCollection.item(1).CustomField
                tbCustomField2.Text = theCustomFieldCollection.item(1).theValue
                gbCF2.Visible = True
                If theCustomFieldCollection.item(1).IsUnique = True Then
                    lbCustomField2.Visible = True
                    lbCustomField2.Text = "Unique for each property"
                Else
                    lbCustomField2.Visible = False
                    lbCustomField2.Text = ""
                End If
                Dim j As Integer = 0
                For Each CF As CustomField In theCustomFieldCollection
                    If CF.CustomField = gbCF2.Text Then
                        Exit For
                    End If
                    j += 1
                Next
                If theCustomFieldCollection.item(j).IsDefault = True Or theCustomFieldCollection.item(j).IsUnique Then
                    btCF2Remove.Visible = False
                Else
                    btCF2Remove.Visible = True
                End If
                gbCF3.Text = theCustomFieldCollection.item(2).CustomField
                tbCustomField3.Text = theCustomFieldCollection.item(2).theValue
                gbCF3.Visible = True
                If theCustomFieldCollection.item(2).IsUnique = True Then
                    lbCustomField3.Visible = True
                    lbCustomField3.Text = "Unique for each property"
                Else
                    lbCustomField3.Visible = False
                    lbCustomField3.Text = ""
                End If
                Dim k As Integer = 0
                For Each CF As CustomField In theCustomFieldCollection
                    If CF.CustomField = gbCF3.Text Then
                        Exit For
                    End If
                    k += 1
                Next
                If theCustomFieldCollection.item(k).IsDefault = True Or theCustomFieldCollection.item(k).IsUnique Then
                    btCF3Remove.Visible = False
                Else
                    btCF3Remove.Visible = True
                End If
        End Select
        ' Three shown fields fill every box, so adding is turned off. Any other count leaves
        ' adding on until loadCustomFields checks what remains.
        If theCustomFieldCollection.Count = 3 Then
            Me.btAddField.Enabled = False
            Me.cbCustomeFields.Enabled = False
        Else
            Me.btAddField.Enabled = True
            Me.cbCustomeFields.Enabled = True
        End If
        loadCustomFields()
    End Sub
    ''' <summary>
    ''' Rebuilds the add-field drop-down from all known custom fields minus those already in
    ''' WorkCustomFields, with a "Select a Field" entry of ID 0 at the top.
    ''' </summary>
    Private Sub loadCustomFields()
        Dim UsedCF As New ArrayList
        ' Collects the IDs of fields already on the property so they are not offered a second
        ' time.
        For Each CF As BELMETEC.CALMEVIO.BELMETEC.CustomField In WorkCustomFields
            UsedCF.Add(CF.CustomFieldID)
        Next
        Dim newCF As New CustomField
        Dim tcfc As New CustomFieldCollection
        ' The entry at index 0 is a prompt; btAddField_Click ignores it by requiring SelectedIndex
        ' above 0.
        newCF.CustomField = "Select a Field"
        newCF.CustomFieldID = 0
        tcfc.add(newCF)
        Dim cfc As New CustomFieldCollection
        cfc = CustomField.getAllCustomFields
        For Each cf As BELMETEC.CALMEVIO.BELMETEC.CustomField In cfc
            If Not UsedCF.Contains(cf.CustomFieldID) Then
                tcfc.add(cf)
            End If
        Next
        cbCustomeFields.DataSource = tcfc
        cbCustomeFields.DisplayMember = "CustomField"
        cbCustomeFields.ValueMember = "CustomFieldID"
        ' A list holding only the prompt means nothing is left to add, so the drop-down and the
        ' button are disabled. Example: with every field already in use, tcfc.Count is 1 and both
        ' controls are turned off.
        If tcfc.Count < 2 Or WorkCustomFields.Count > 3 Then
            Me.cbCustomeFields.Enabled = False
            Me.btAddField.Enabled = False
        End If
    End Sub
#End Region
#Region "First/Last Name"
    ''' <summary>
    ''' The Validating handlers share one pattern: run ValidationRules for the named control, copy
    ''' the trimmed or raw text into ThisProperty, and mark the form dirty unless it is still
    ''' loading.
    ''' </summary>
    Private Sub tbFirstName_Validated(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbFirstName.Validating
        ValidationRules.validationCheckNewProperty(Me, "tbFirstName")
        ThisProperty.ThePropertyAddress.FirstName = Me.tbFirstName.Text.Trim()
        If isloading = False Then
            doSave = True
        End If
    End Sub
    Private Sub tbLastName_Validated(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbLastName.Validating
        ValidationRules.validationCheckNewProperty(Me, "tbLastName")
        ThisProperty.ThePropertyAddress.LastName = tbLastName.Text.Trim()
        If isloading = False Then
            doSave = True
        End If
    End Sub
#End Region
#Region "Address Line One and Two"
    Private Sub tbAddressLine1_Validated(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbAddressLine1.Validating
        ValidationRules.validationCheckNewProperty(Me, "tbAddressLine1")
        ThisProperty.ThePropertyAddress.AddressLine1 = Me.tbAddressLine1.Text.Trim()
        If isloading = False Then
            doSave = True
        End If
    End Sub
    Private Sub tbAddressLine2_Validated(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbAddressLine2.Validating
        ValidationRules.validationCheckNewProperty(Me, "tbAddressLine2")
        ThisProperty.ThePropertyAddress.AddressLine2 = tbAddressLine2.Text.Trim()
        If isloading = False Then
            doSave = True
        End If
    End Sub
#End Region
#Region "Street Suffix"
    ''' <summary>
    ''' Handling the wheel event stops the combo box from changing its selection when scrolled over,
    ''' while passing the event to the form's own OnMouseWheel keeps scrolling working. The cast
    ''' holds because Windows Forms raises MouseWheel with HandledMouseEventArgs.
    ''' </summary>
    Public Sub cbStreetSuffix_MouseWheel(ByVal sender As Object, ByVal m As MouseEventArgs) Handles cbStreetSuffix.MouseWheel
        MyBase.OnMouseWheel(m)
        CType(m, HandledMouseEventArgs).Handled = True
    End Sub
    Private Sub cbStreetSuffix_Validated(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbStreetSuffix.Validating
        ValidationRules.validationCheckNewProperty(Me, "cbStreetSuffix")
        ' SelectedValue is the StreetSuffixID bound in LoadStreetSuffix.
        ThisProperty.ThePropertyAddress.StreetSuffixID = Me.cbStreetSuffix.SelectedValue
        If isloading = False Then
            doSave = True
        End If
    End Sub
    Private Sub cbStreetSuffix_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbStreetSuffix.SelectedIndexChanged
        ' A selection change re-runs the street suffix check at once, except at index 0 and index
        ' 202.
        If cbStreetSuffix.SelectedIndex <> 202 And cbStreetSuffix.SelectedIndex <> 0 Then
            ValidationRules.validationCheckNewProperty(Me, "cbStreetSuffix")
        End If
    End Sub
#End Region
#Region "City and State"
    Private Sub tbCity_Validated(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbCity.Validating
        ValidationRules.validationCheckNewProperty(Me, "tbCity")
        ' Unlike the name and address lines, city text is stored untrimmed.
        ThisProperty.ThePropertyAddress.City = tbCity.Text
        If isloading = False Then
            doSave = True
        End If
    End Sub
    ''' <summary>
    ''' Same wheel suppression as cbStreetSuffix_MouseWheel.
    ''' </summary>
    Public Sub cbState_MouseWheel(ByVal sender As Object, ByVal m As MouseEventArgs) Handles cbState.MouseWheel
        MyBase.OnMouseWheel(m)
        CType(m, HandledMouseEventArgs).Handled = True
    End Sub
    ''' <summary>
    ''' Any state change re-runs the state check (except at index 0 and 60) and rebuilds the county
    ''' list, so a county chosen for the old state is discarded.
    ''' </summary>
    Private Sub cbState_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbState.SelectedIndexChanged
        If cbState.SelectedIndex <> 60 And cbState.SelectedIndex <> 0 Then
            ValidationRules.validationCheckNewProperty(Me, "cbState")
        End If
        populateCounties(cbCounty)
        If isloading = False Then
            doSave = True
        End If
    End Sub
    ''' <summary>
    ''' Typing in the state box also rebuilds the county list on every text change.
    ''' </summary>
    Private Sub cbState_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbState.TextChanged
        populateCounties(cbCounty)
        If isloading = False Then
            doSave = True
        End If
    End Sub
    ''' <summary>
    ''' On leaving the state box, the text must match a state name exactly, or match an abbreviation
    ''' regardless of the typed case; an abbreviation is replaced by the full name. Anything else
    ''' shows a message and clears the box.
    ''' </summary>
    Private Sub cbState_Leave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cbState.Leave
        Dim sC As Integer = 0
        Dim stateOk As Boolean = False
        For Each state As BELMETEC.CALMEVIO.BELMETEC.State In cbState.Items
            ' The full-name test runs first for each item and is case-sensitive; a match ends the
            ' loop with stateOk False. Example: typing an item's abbreviation in lower case fails
            ' every name test, then matches that item's StateAbb after ToUpper, and the text
            ' becomes that item's State.
            If cbState.Text <> state.State.ToString Then
                stateOk = True
            Else
                stateOk = False
                Exit For
            End If
            If cbState.Text.ToUpper = state.StateAbb.ToString Then
                stateOk = False
                cbState.Text = state.State.ToString
                Exit For
            End If
            sC += 1
        Next

        ' stateOk stays True only when the last item checked matched neither way, which after a
        ' full pass means no item matched. With an empty list it stays False and no message
        ' appears.
        If stateOk = True Then
            Dim theMessage = New frmMessage
            theMessage.BannerText = "Property Information"
            theMessage.theMessage = "'" & cbState.Text & "' is not a correct state. Please select a correct state name from the list."
            theMessage.ShowDialog()
            cbState.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Accepts county text that matches any listed county regardless of case and rewrites it in the
    ''' list's spelling; unmatched text shows a message and is cleared.
    ''' </summary>
    Private Sub cbCounty_Leave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cbCounty.Leave
        Dim sC As Integer = 0
        Dim CountyOk As Boolean = False
        Dim counName As String = ""
        Try

            ' While cbCounty holds only the "Select a State First" ListItem, the cast to County
            ' fails and the Catch below tells the user to choose a state first.
            For Each County As BELMETEC.CALMEVIO.BELMETEC.County In cbCounty.Items
                counName = County.County.ToString
                If cbCounty.Text.ToUpper <> County.County.ToUpper Then
                    CountyOk = True
                Else
                    CountyOk = False
                    cbCounty.Text = counName
                    Exit For
                End If

                sC += 1
            Next

            If CountyOk = True Then
                Dim theMessage = New frmMessage
                theMessage.BannerText = "Property Information"
                theMessage.theMessage = "'" & cbCounty.Text & "' is not a correct county name. Please select a correct county name from the list."
                theMessage.ShowDialog()
                cbCounty.Text = ""
            End If
        Catch
            Dim theMessage = New frmMessage
            theMessage.BannerText = "Property Information"
            theMessage.theMessage = "Error: Unable to determine county. Please make sure you have a state selected before trying to edit a county name."
            theMessage.ShowDialog()
        End Try

    End Sub
    Public Sub cbCounty_MouseWheel(ByVal sender As Object, ByVal m As MouseEventArgs) Handles cbCounty.MouseWheel
        MyBase.OnMouseWheel(m)
        CType(m, HandledMouseEventArgs).Handled = True
    End Sub
    Private Sub cbCounty_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbCounty.SelectedIndexChanged
        ' The same immediate check as for state and street suffix, skipped at index 0 and index
        ' 3252.
        If cbCounty.SelectedIndex <> 3252 And cbCounty.SelectedIndex <> 0 Then
            ValidationRules.validationCheckNewProperty(Me, "cbCounty")
        End If
    End Sub
    ''' <summary>
    ''' Stores the StateID, then re-checks latitude and longitude against the new state when its
    ''' value lies from 1 to 59, CheckLatLong is on, and that coordinate has no suggestion posted
    ''' yet.
    ''' </summary>
    Private Sub cbState_Validated(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbState.Validating
        ValidationRules.validationCheckNewProperty(Me, "cbState")
        ThisProperty.ThePropertyAddress.StateID = Me.cbState.SelectedValue
        If cbState.SelectedValue > 0 And cbState.SelectedValue < 60 And Me.CheckLatLong = True And Me.ErrorProvider2.GetError(Me.tbLongitude) = "" Then
            ValidationRules.validationCheckNewProperty(Me, "tbLongitudeVState")
        End If
        If cbState.SelectedValue > 0 And cbState.SelectedValue < 60 And Me.CheckLatLong = True And Me.ErrorProvider2.GetError(Me.tbLatitude) = "" Then
            ValidationRules.validationCheckNewProperty(Me, "tbLatitudeVState")
        End If
        If isloading = False Then
            doSave = True
        End If
    End Sub
#End Region
#Region "County"
    ''' <summary>
    ''' Rebuilds cbCounty from scratch. A state at index 1 to 59 gets its counties bound by
    ''' CountyID; any other index, including 0, leaves a single "Select a State First" entry with ID
    ''' 0 selected.
    ''' </summary>
    Private Sub populateCounties(ByVal CountyDD As System.Windows.Forms.ComboBox)
        Dim counties As New CountyCollection
        cbCounty.DataBindings.Clear()
        ' The data source is set to Nothing before Items.Clear because Windows Forms does not
        ' allow changing Items while a data source is bound.
        cbCounty.DataSource = Nothing
        cbCounty.Items.Clear()
        ' Example: a state at index 5 binds that state's counties, while index 0 or 60 gives only
        ' the prompt entry.
        If cbState.SelectedIndex > 0 And cbState.SelectedIndex < 60 Then
            counties = County.getCountyByStateID(cbState.SelectedValue)
            With cbCounty
                .DataSource = counties
                .DisplayMember = "County"
                .ValueMember = "CountyID"
            End With
        Else
            Dim si As New BELMETEC.CALMEVIO.BELMETEC.ListItem
            si.ID = 0
            si.Name = "Select a State First"
            cbCounty.Items.Add(si)
            cbCounty.SelectedIndex = 0
        End If
        If isloading = False Then
            doSave = True
        End If

    End Sub
    Private Sub cbCounty_Validated(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbCounty.Validating
        ValidationRules.validationCheckNewProperty(Me, "cbCounty")
        ' Stores the bound CountyID of the selected county.
        ThisProperty.ThePropertyAddress.CountyID = Me.cbCounty.SelectedValue
        If isloading = False Then
            doSave = True
        End If
    End Sub
#End Region
#Region "ZipCode and ParcelNumber"
    Private Sub tbZip_Validated(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbZipCode.Validating
        ValidationRules.validationCheckNewProperty(Me, "tbZip")
        ThisProperty.ThePropertyAddress.Zip = Me.tbZipCode.Text
        If isloading = False Then
            doSave = True
        End If
    End Sub
    ''' <summary>
    ''' Parcel and lot numbers get no ValidationRules check; they are only trimmed and stored.
    ''' </summary>
    Private Sub tbParcelNumber_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbParcelNumber.Validating
        ThisProperty.ParcelNumber = tbParcelNumber.Text.Trim()
        If isloading = False Then
            doSave = True
        End If
    End Sub
    Private Sub tbLotNumber_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbLotNumber.Validating
        ThisProperty.LotNumber = tbLotNumber.Text.Trim()
        If isloading = False Then
            doSave = True
        End If
    End Sub
#End Region
#Region "Longitude and Latitude"
    ''' <summary>
    ''' The sign fix runs before validation so that both the rules and the stored Longitude see the
    ''' corrected value.
    ''' </summary>
    Private Sub tbLongitude_Validated(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbLongitude.Validating
        checkLongForNegitive()
        ValidationRules.validationCheckNewProperty(Me, "tbLongitude")
        ' The state-specific check follows only for a longitude that raised no suggestion in the
        ' general check.
        If cbState.SelectedValue > 0 And cbState.SelectedValue < 60 And Me.CheckLatLong = True And Me.ErrorProvider2.GetError(Me.tbLongitude) = "" Then
            ValidationRules.validationCheckNewProperty(Me, "tbLongitudeVState")
        End If
        ThisProperty.Longitude = tbLongitude.Text
        If isloading = False Then
            doSave = True
        End If
    End Sub
    ''' <summary>
    ''' Makes a positive longitude negative when the state value lies from 1 to 54 and is not 2.
    ''' Example: 77.25 becomes -77.25. Text that does not convert to Double throws, and the Catch
    ''' leaves the box unchanged.
    ''' </summary>
    Private Sub checkLongForNegitive()
        Try
            Dim l As Double = tbLongitude.Text
            If cbState.SelectedValue > 0 And cbState.SelectedValue < 55 Then
                If cbState.SelectedValue <> 2 And l > 0 Then
                    tbLongitude.Text = l * -1
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Latitude gets no sign fix; otherwise it follows the same general-then-state check as
    ''' longitude.
    ''' </summary>
    Private Sub tbLatitude_Validated(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbLatitude.Validating
        ValidationRules.validationCheckNewProperty(Me, "tbLatitude")
        If cbState.SelectedValue > 0 And cbState.SelectedValue < 60 And Me.CheckLatLong = True And Me.ErrorProvider2.GetError(Me.tbLatitude) = "" Then
            ValidationRules.validationCheckNewProperty(Me, "tbLatitudeVState")
        End If
        ThisProperty.Latitude = tbLatitude.Text
        If isloading = False Then
            doSave = True
        End If
    End Sub
#End Region
#Region "Year of Construction"
    ''' <summary>
    ''' Year of construction is copied into ThisProperty only when no suggestion is posted on it;
    ''' otherwise the previous value stays until getValues copies the box on save.
    ''' </summary>
    Private Sub cbDateOfConstruction_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbYearOfConstruction.Validating
        ValidationRules.validationCheckNewProperty(Me, "cbDateOfConstruction")
        If Me.ErrorProvider2.GetError(Me.tbYearOfConstruction).Length < 1 Then
            ThisProperty.YearOfConstruction = Me.tbYearOfConstruction.Text
        End If
        If isloading = False Then
            doSave = True
        End If
    End Sub
#End Region
#Region "Structure Type"
    Public Sub cbStructureType_MouseWheel(ByVal sender As Object, ByVal m As MouseEventArgs) Handles cbStructureType.MouseWheel
        MyBase.OnMouseWheel(m)
        CType(m, HandledMouseEventArgs).Handled = True
    End Sub
    ''' <summary>
    ''' Ignored during loading so that loadPropertyInfo and loadDropDowns do not overwrite the
    ''' stored type. Index 0 clears StructureType, the text "Residential" is stored as is, and any
    ''' other choice stores "NonResidential", the spelling loadPropertyInfo maps to index 2.
    ''' </summary>
    Private Sub cbStructureType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbStructureType.SelectedIndexChanged
        If isloading = False Then
            ValidationRules.validationCheckNewProperty(Me, "cbStructureType")
            If cbStructureType.SelectedIndex = 0 Then
                ThisProperty.StructureType = ""
            Else
                If cbStructureType.Text = "Residential" Then
                    ThisProperty.StructureType = "Residential"
                Else
                    ThisProperty.StructureType = "NonResidential"
                End If
            End If
            If isloading = False Then
                doSave = True
            End If
        End If
    End Sub

#End Region
#Region "NFIP Information"
    ''' <summary>
    ''' Community name is stored without validation or trimming.
    ''' </summary>
    Private Sub tbCommunityName_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbCommunityName.Validating
        ThisProperty.NFIPInfo.CommunityName = Me.tbCommunityName.Text
        If isloading = False Then
            doSave = True
        End If
    End Sub
    ''' <summary>
    ''' Unlike the other NFIP fields, the community ID is gated on the blocking provider: it is kept
    ''' only when ErrorProvider1 has no error for it.
    ''' </summary>
    Private Sub tbCommunityNameID_Validated(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbCommunityID.Validating
        ValidationRules.validationCheckNewProperty(Me, "tbCommunityID")
        If Me.ErrorProvider1.GetError(Me.tbCommunityID).Length = 0 Then
            ThisProperty.NFIPInfo.CommunityNameID = tbCommunityID.Text
        End If
        If isloading = False Then
            doSave = True
        End If
    End Sub
    ''' <summary>
    ''' The remaining NFIP handlers store their value only when ErrorProvider2 shows no suggestion
    ''' for that control.
    ''' </summary>
    Private Sub tbFirmPanelNumber_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbFirmPanelNumber.Validating
        ValidationRules.validationCheckNewProperty(Me, "tbFirmPanelNumber")
        If Me.ErrorProvider2.GetError(Me.tbFirmPanelNumber).Length < 1 Then
            ThisProperty.NFIPInfo.FirmPanelNumber = tbFirmPanelNumber.Text
        End If
        If isloading = False Then
            doSave = True
        End If
    End Sub
    Private Sub tbBFE_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbBFE.Validating
        ValidationRules.validationCheckNewProperty(Me, "tbBFE")
        If Me.ErrorProvider2.GetError(Me.tbBFE).Length < 1 Then
            ThisProperty.NFIPInfo.BaseFloodElevation = Me.tbBFE.Text
        End If
        If isloading = False Then
            doSave = True
        End If
    End Sub
    Private Sub cbSuffix_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbSuffix.Validating
        ValidationRules.validationCheckNewProperty(Me, "cbSuffix")
        If Me.ErrorProvider2.GetError(Me.cbSuffix).Length < 1 Then
            ThisProperty.NFIPInfo.Suffix = cbSuffix.Text
        End If
        If isloading = False Then
            doSave = True
        End If
    End Sub
    Private Sub cbFirmZone_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbFirmZone.Validating
        ValidationRules.validationCheckNewProperty(Me, "cbFirmZone")
        If Me.ErrorProvider2.GetError(Me.cbFirmZone).Length < 1 Then
            ' SelectedValue is the bound FirmZoneID.
            ThisProperty.NFIPInfo.FirmZoneID = cbFirmZone.SelectedValue
        End If
        If isloading = False Then
            doSave = True
        End If
    End Sub
    Private Sub cbDateOfFirmPanel_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbDateOfFirmPanelNon.Validating
        ValidationRules.validationCheckNewProperty(Me, "cbDateOfFirmPanel")
        If Me.ErrorProvider2.GetError(Me.cbDateOfFirmPanelNon).Length < 1 Then
            ' The FIRM panel date is stored as the picker's Text, not its Value.
            ThisProperty.NFIPInfo.FirmPanelDate = cbDateOfFirmPanelNon.Text
        End If
        If isloading = False Then
            doSave = True
        End If
    End Sub
    Private Sub cbFloodWay_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbRegFloodway.Validating
        ValidationRules.validationCheckNewProperty(Me, "cbFloodWay")
        If Me.ErrorProvider2.GetError(Me.cbRegFloodway).Length < 1 Then
            ThisProperty.NFIPInfo.FloodWayID = cbRegFloodway.SelectedValue
        End If
        If isloading = False Then
            doSave = True
        End If
    End Sub
#End Region
#Region "General Tests"
    ''' <summary>
    ''' Returns "True" when theDate is today or earlier and "False" when it is later, as text
    ''' because the Boolean is assigned to a String result. Only theDate affects the result.
    ''' Example: tomorrow gives a dayDiff of 1 and "False".
    ''' </summary>
    Public Function DateChecker(ByVal DateType As String, ByVal theDate As Date, ByVal theYear As Integer) As String
        Try
            DateChecker = ""
            Dim DateOK As Boolean = True
            Dim dayDiff As Integer
            ' DateDiff by day counts from Today to theDate, so a future date gives a positive
            ' difference.
            dayDiff = DateDiff(DateInterval.Day, Today, theDate)
            If dayDiff > 0 Then
                DateOK = False
            End If
            DateChecker = DateOK
        Catch ex As Exception
            DateChecker = False
        End Try
    End Function
#End Region
#Region "Save Button"
    ''' <summary>
    ''' Clears both providers and runs ValidationRules with an empty control name. It then blocks on
    ''' red errors and asks about green suggestions; once approved, it copies all controls into
    ''' ThisProperty and writes the property and its custom fields.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim doev As Boolean = True
            Me.ErrorProvider1.ClearAll()
            Me.ErrorProvider2.ClearAll()
            ' The providers are cleared first so that only messages from this pass decide whether
            ' saving may go on.
            ValidationRules.validationCheckNewProperty(Me, "")
            If Me.ErrorProvider1.HasErrors = True Then
                theMessage = New frmMessage
                theMessage.BannerText = "New Property"
                theMessage.theMessage = "This property can't be saved until the errors marked with a red pushpin are addressed."
                theMessage.ShowDialog()
                doev = False
            ElseIf ErrorProvider2.HasErrors = True Then
                theConfirm = New frmConfirmString
                theConfirm.BannerText = "New Property"
                theConfirm.theMessage = "It is suggested that you complete all information that is marked with green pushpins. "
                theConfirm.theQuestion = "Click the 'Close without Save' to exit this form without saving this information."
                theConfirm.bt1Text = "Save as is"
                theConfirm.bt2Text = "Address Suggestions"
                theConfirm.btNullText = "Close without Save"
                theConfirm.ShowDialog()
                Dim a As String


                ' The confirm dialog returns text: "False" closes without saving, the marker
                ' string or Nothing keeps the form open, and any other text is converted to
                ' Boolean for doev.
                a = theConfirm.theResult
                If a = "Throw Error on purpose!" Or a Is Nothing Then
                    doev = False
                Else
                    ' doSave is cleared before Close so FormClosing does not ask again. For a new
                    ' property alreadySaved is still False, so FormClosing deletes the base
                    ' record.
                    If a = "False" Then
                        doSave = False
                        Me.Close()
                        Exit Sub
                    Else
                        doev = a
                    End If
                End If
            End If

            If doev = True Then
                ' getValues copies every control again, so values in boxes whose Validating
                ' handler never fired, or held a value back, are still saved.
                getValues()
                BELMETEC.CALMEVIO.BELMETEC.TheProperty.UpdateFullProperty(ThisProperty, Nothing)
                UpdateCustomFields()
                theMessage = New frmMessage
                theMessage.BannerText = "New Property"
                theMessage.theMessage = "The property was saved."
                theMessage.ShowDialog()
                doSave = False
                ' alreadySaved protects the record from the delete at the end of FormClosing.
                alreadySaved = True
                ' Mono validates every child on Close; isloading keeps those handlers from setting doSave again.
                isloading = True
                Me.Close()
            End If
        Catch ex As Exception
            'Exception Management
            Dim data1 As New NameValueCollection
            ' Context sent with the exception to ErrorWriter: form name, current time, stack trace
            ' and source.
            data1.Add("Form Name", Me.Name)
            data1.Add("Date / Time", Now)
            data1.Add("Stack Trace", ex.StackTrace)
            data1.Add("The Source", ex.Source)
            ErrorWriter.Publish(ex, data1)
            ' Let the user know what went wrong.
            theMessage = New frmMessage
            theMessage.BannerText = "New Property"
            theMessage.theMessage = "There was an error, please try again."
            theMessage.ShowDialog()
            ' doSave stays set so that a later close still offers to save.
            doSave = True
        End Try
    End Sub
    ''' <summary>
    ''' Copies every control into ThisProperty just before saving, substituting fallback values
    ''' where a drop-down is at value 0.
    ''' </summary>
    Private Sub getValues()
        ThisProperty.ThePropertyAddress.FirstName = Me.tbFirstName.Text
        ThisProperty.ThePropertyAddress.LastName = Me.tbLastName.Text
        ThisProperty.ThePropertyAddress.AddressLine1 = Me.tbAddressLine1.Text
        ThisProperty.ThePropertyAddress.AddressLine2 = Me.tbAddressLine2.Text
        ' Value 0 falls back to street suffix 203, as seeded by setBasicPropertyInfo.
        If Me.cbStreetSuffix.SelectedValue = 0 Then
            ThisProperty.ThePropertyAddress.StreetSuffixID = 203
        Else
            ThisProperty.ThePropertyAddress.StreetSuffixID = Me.cbStreetSuffix.SelectedValue
        End If
        ThisProperty.ThePropertyAddress.City = Me.tbCity.Text
        ' No chosen state stores 60, the value setBasicPropertyInfo seeded.
        If cbState.SelectedValue = 0 Then
            ThisProperty.ThePropertyAddress.StateID = 60
        Else

            ThisProperty.ThePropertyAddress.StateID = Me.cbState.SelectedValue
        End If
        ' With no state, the county is forced to 3252 whatever cbCounty shows, since
        ' populateCounties binds real counties only once a state is chosen. An unchosen county
        ' also gets 3252.
        If cbState.SelectedValue = 0 Then
            ThisProperty.ThePropertyAddress.CountyID = 3252
        ElseIf cbCounty.SelectedValue = 0 Then
            ThisProperty.ThePropertyAddress.CountyID = 3252
        Else
            ThisProperty.ThePropertyAddress.CountyID = Me.cbCounty.SelectedValue
        End If

        ThisProperty.ThePropertyAddress.Zip = Me.tbZipCode.Text
        ThisProperty.ParcelNumber = Me.tbParcelNumber.Text
        ThisProperty.LotNumber = Me.tbLotNumber.Text
        ThisProperty.YearOfConstruction = Me.tbYearOfConstruction.Text
        ThisProperty.Longitude = Me.tbLongitude.Text
        ThisProperty.Latitude = Me.tbLatitude.Text
        ThisProperty.NFIPInfo.CommunityName = Me.tbCommunityName.Text
        ThisProperty.NFIPInfo.CommunityNameID = Me.tbCommunityID.Text
        ThisProperty.NFIPInfo.FirmPanelNumber = Me.tbFirmPanelNumber.Text
        ThisProperty.NFIPInfo.FirmZoneID = Me.cbFirmZone.SelectedValue
        ThisProperty.NFIPInfo.FirmPanelDate = Me.cbDateOfFirmPanelNon.Text
        ' With no suffix chosen the text "Select One" is stored; otherwise the selected item
        ' itself is stored.
        If Me.cbSuffix.SelectedIndex < 0 Then
            ThisProperty.NFIPInfo.Suffix = "Select One"
        Else
            ThisProperty.NFIPInfo.Suffix = Me.cbSuffix.SelectedItem
        End If
        ' An empty BFE box is stored as 0.
        If Me.tbBFE.Text = "" Then
            ThisProperty.NFIPInfo.BaseFloodElevation = 0
        Else
            ThisProperty.NFIPInfo.BaseFloodElevation = Me.tbBFE.Text
        End If
        ' The floodway is stored as its list position unless the box reads "Select One", which
        ' stores 0.
        If Me.cbRegFloodway.Text = "Select One" Then
            ThisProperty.NFIPInfo.FloodWayID = 0
        Else
            ThisProperty.NFIPInfo.FloodWayID = Me.cbRegFloodway.SelectedIndex
        End If
    End Sub
    ''' <summary>
    ''' Replaces the property's custom fields wholesale: it deletes all stored ones, then adds each
    ''' entry of WorkCustomFields with its current value. The delete must come first, or removed
    ''' fields would remain.
    ''' </summary>
    Private Sub UpdateCustomFields()
        ' the new way is simply to delete all the data in the customFieldOnPoperty table
        ' set the property equal to what is in workCustomFields
        BELMETEC.CALMEVIO.BELMETEC.CustomField.DeleteCustomFieldForProperty(ThisProperty.ThePropertyID)
        For Each CF As CustomField In WorkCustomFields
            BELMETEC.CALMEVIO.BELMETEC.CustomField.AddCustomFieldForProperty(CF, ThisProperty.ThePropertyID)
        Next
    End Sub
#End Region
#Region "Close Form"
    ''' <summary>
    ''' Refreshes the MDI parent's status bar once the form is gone.
    ''' </summary>
    Private Sub frmNewProperty_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        frmMDIParent.loadStatusBar()
    End Sub
    ''' <summary>
    ''' Decides what happens to the stored record on close. Unsaved edits with a structure type
    ''' chosen prompt the user to save. A new property left at structure type index 0 is deleted. A
    ''' new property never saved and with no pending edits is deleted by the last check.
    ''' </summary>
    Private Sub frmNewProperty_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If doSave = True And cbStructureType.SelectedIndex > 0 Then
            theConfirm1 = New frmConfirm
            theConfirm1.BannerText = "New Property"
            theConfirm1.theMessage = "You have entered in information. "
            theConfirm1.theQuestion = "Do you wish to save your changes?"
            theConfirm1.bt1Text = "Save"
            theConfirm1.bt2Text = "Close without Save"
            theConfirm1.ShowDialog()
            Dim doev As String = theConfirm1.theResult
            ' The confirm result text is converted with CBool, so "True" saves.
            If CBool(doev) = True Then
                Try
                    ' This path writes ThisProperty as the Validating handlers left it; unlike the
                    ' Save button, it does not call getValues.
                    BELMETEC.CALMEVIO.BELMETEC.TheProperty.UpdateFullProperty(ThisProperty, Nothing)
                    UpdateCustomFields()
                    theMessage = New frmMessage
                    theMessage.BannerText = "New Property"
                    theMessage.theMessage = "The property was saved."
                    theMessage.ShowDialog()
                    doSave = False
                Catch ex As Exception
                    Dim data1 As New NameValueCollection
                    data1.Add("Form Name", Me.Name)
                    data1.Add("Date / Time", Now)
                    data1.Add("Stack Trace", ex.StackTrace)
                    data1.Add("The Source", ex.Source)
                    ErrorWriter.Publish(ex, data1)

                    theMessage = New frmMessage
                    theMessage.BannerText = "New Property"
                    theMessage.theMessage = "There was an error, please try again."
                    theMessage.ShowDialog()
                    ' A failed save cancels the close so the user keeps both the form and the
                    ' entered data.
                    e.Cancel = True
                End Try
                ' Returns here so the delete checks below cannot remove the record just saved.
                Exit Sub
            Else
                ' the new way to handle stuff
                If isEdit = False Then
                    ' Declining to save deletes a new property's base record; an edited property
                    ' keeps its stored state.
                    BELMETEC.CALMEVIO.BELMETEC.ThePropertyDB.deleteProperty(Me.ThisProperty.ThePropertyID)
                End If
            End If
        ElseIf cbStructureType.SelectedIndex = 0 AndAlso isEdit = False Then
            ' A new property left with no structure type is removed even when nothing else was
            ' entered.
            BELMETEC.CALMEVIO.BELMETEC.ThePropertyDB.deleteProperty(Me.ThisProperty.ThePropertyID)
        End If
        ' Catches a new property closed with no pending edits and never saved; edit mode and a
        ' completed save both set alreadySaved.
        If doSave = False And alreadySaved = False Then
            BELMETEC.CALMEVIO.BELMETEC.ThePropertyDB.deleteProperty(Me.ThisProperty.ThePropertyID)
        End If
    End Sub
#End Region
#End Region
#Region "Custom Field Buttons"
    ''' <summary>
    ''' Adds the chosen field only when a real entry (not the index 0 prompt) is selected and fewer
    ''' than three fields are shown, then redraws the boxes and the add list.
    ''' </summary>
    Private Sub btAddField_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAddField.Click
        If cbCustomeFields.SelectedIndex > 0 And WorkCustomFields.Count < 3 Then
            ' add to WorkCustomFieldCollection
            WorkCustomFields.add(cbCustomeFields.SelectedItem)
            ' reload the panel
            ReLoadCustomFieldPanel()
        End If
    End Sub
    ''' <summary>
    ''' Takes the field named by the Remove button's group box out of WorkCustomFields; the box is
    ''' hidden first because the redraw leaves the boxes alone when no field is left.
    ''' </summary>
    Private Sub btCFRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCF1Remove.Click, btCF2Remove.Click, btCF3Remove.Click
        Dim iRemover As Integer = 0
        For Each aCustomPair As CustomField In WorkCustomFields
            ' The sender's parent is the group box whose caption was set to the field's name, so
            ' the first field with that name is the one removed.
            If aCustomPair.CustomField = CType(sender, Control).Parent.Text Then Exit For
            iRemover += 1
        Next
        WorkCustomFields.RemoveAt(iRemover)
        CType(sender, Control).Parent.Visible = False
        ReLoadCustomFieldPanel()
        ' Removing a field counts as an edit, so closing offers to save.
        doSave = True
    End Sub
    ''' <summary>
    ''' Redraws the group boxes from WorkCustomFields itself, so values typed earlier and stored by
    ''' the Validating handlers reappear after adds and removes. Layout and Remove-button rules
    ''' match LoadCustomFieldPanelWithData.
    ''' </summary>
    Private Sub ReLoadCustomFieldPanel()
        Select Case WorkCustomFields.Count
            Case 1
                gbCF1.Visible = False
                gbCF3.Visible = False
                gbCF2.Visible = True
                gbCF2.Text = WorkCustomFields.item(0).CustomField
                tbCustomField2.Text = WorkCustomFields.item(0).theValue
                If WorkCustomFields.item(0).IsUnique = True Then
                    lbCustomField2.Visible = True
                    lbCustomField2.Text = "Unique for each property"
                Else
                    lbCustomField2.Visible = False
                    lbCustomField2.Text = ""
                End If
                Dim i As Integer = 0
                For Each CF As CustomField In Me.WorkCustomFields
                    If CF.CustomField = gbCF2.Text Then
                        Exit For
                    End If
                    i += 1
                Next
                If WorkCustomFields.item(i).IsDefault = True Or WorkCustomFields.item(i).IsUnique Then
                    btCF2Remove.Visible = False
                Else
                    btCF2Remove.Visible = True
                End If
            Case 2
                gbCF1.Visible = True
                gbCF3.Visible = True
                gbCF2.Visible = False
                gbCF1.Text = WorkCustomFields.item(0).CustomField
                tbCustomField1.Text = WorkCustomFields.item(0).theValue
                ' Check if the field is unique or not
                gbCF1.Visible = True
                If WorkCustomFields.item(0).IsUnique = True Then
                    lbCustomField1.Visible = True
                    lbCustomField1.Text = "Unique for each property"
                Else
                    lbCustomField1.Visible = False
                    lbCustomField1.Text = ""
                End If
                Dim i As Integer = 0
                For Each CF As CustomField In Me.WorkCustomFields
                    If CF.CustomField = gbCF1.Text Then
                        Exit For
                    End If
                    i += 1
                Next
                If WorkCustomFields.item(i).IsDefault = True Or WorkCustomFields.item(i).IsUnique Then
                    btCF1Remove.Visible = False
                Else
                    btCF1Remove.Visible = True
                End If

                gbCF3.Text = WorkCustomFields.item(1).CustomField
                tbCustomField3.Text = WorkCustomFields.item(1).theValue
                gbCF3.Visible = True
                If WorkCustomFields.item(1).IsUnique = True Then
                    lbCustomField3.Visible = True
                    lbCustomField3.Text = "Unique for each property"
                Else
                    lbCustomField3.Visible = False
                    lbCustomField3.Text = ""
                End If
                Dim j As Integer = 0
                For Each CF As CustomField In Me.WorkCustomFields
                    If CF.CustomField = gbCF3.Text Then
                        Exit For
                    End If
                    j += 1
                Next
                If WorkCustomFields.item(j).IsDefault = True Or WorkCustomFields.item(j).IsUnique Then
                    btCF3Remove.Visible = False
                Else
                    btCF3Remove.Visible = True
                End If
            Case 3
                gbCF1.Text = WorkCustomFields.item(0).CustomField
                tbCustomField1.Text = WorkCustomFields.item(0).theValue
                gbCF1.Visible = True
                If WorkCustomFields.item(0).IsUnique = True Then
                    lbCustomField1.Visible = True
                    lbCustomField1.Text = "Unique for each property"
                Else
                    lbCustomField1.Visible = False
                    lbCustomField1.Text = ""
                End If
                Dim i As Integer = 0
                For Each CF As CustomField In Me.WorkCustomFields
                    If CF.CustomField = gbCF1.Text Then
                        Exit For
                    End If
                    i += 1
                Next
                If WorkCustomFields.item(i).IsDefault = True Or WorkCustomFields.item(i).IsUnique Then
                    btCF1Remove.Visible = False
                Else
                    btCF1Remove.Visible = True
                End If
                gbCF2.Text = WorkCustomFields.item(1).CustomField
                tbCustomField2.Text = WorkCustomFields.item(1).theValue
                gbCF2.Visible = True
                If WorkCustomFields.item(1).IsUnique = True Then
                    lbCustomField2.Visible = True
                    lbCustomField2.Text = "Unique for each property"
                Else
                    lbCustomField2.Visible = False
                    lbCustomField2.Text = ""
                End If
                Dim j As Integer = 0
                For Each CF As CustomField In Me.WorkCustomFields
                    If CF.CustomField = gbCF2.Text Then
                        Exit For
                    End If
                    j += 1
                Next
                If WorkCustomFields.item(j).IsDefault = True Or WorkCustomFields.item(j).IsUnique Then
                    btCF2Remove.Visible = False
                Else
                    btCF2Remove.Visible = True
                End If
                gbCF3.Text = WorkCustomFields.item(2).CustomField
                tbCustomField3.Text = WorkCustomFields.item(2).theValue
                gbCF3.Visible = True
                If WorkCustomFields.item(2).IsUnique = True Then
                    lbCustomField3.Visible = True
                    lbCustomField3.Text = "Unique for each property"
                Else
                    lbCustomField3.Visible = False
                    lbCustomField3.Text = ""
                End If
                Dim k As Integer = 0
                For Each CF As CustomField In Me.WorkCustomFields
                    If CF.CustomField = gbCF3.Text Then
                        Exit For
                    End If
                    k += 1
                Next
                If WorkCustomFields.item(k).IsDefault = True Or WorkCustomFields.item(k).IsUnique Then
                    btCF3Remove.Visible = False
                Else
                    btCF3Remove.Visible = True
                End If
        End Select
        ' Toggles the add controls as LoadCustomFieldPanel does; loadCustomFields may then disable
        ' them again when no unused field remains.
        If WorkCustomFields.Count = 3 Then
            Me.btAddField.Enabled = False
            Me.cbCustomeFields.Enabled = False
        Else
            Me.btAddField.Enabled = True
            Me.cbCustomeFields.Enabled = True
        End If
        loadCustomFields()
    End Sub

    ''' <summary>
    ''' Writes the text into every working field whose name matches this box's caption. The value
    ''' reaches the database only when UpdateCustomFields runs on save, and this handler does not
    ''' set doSave.
    ''' </summary>
    Private Sub tbCustomField1_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbCustomField1.Validating
        ' the code that would set the data
        For Each CF As CustomField In WorkCustomFields
            If Me.gbCF1.Text = CF.CustomField Then
                CF.theValue = tbCustomField1.Text
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same as tbCustomField1_Validating, for the middle box.
    ''' </summary>
    Private Sub tbCustomField2_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbCustomField2.Validating
        ' the code that would set the data
        For Each CF As CustomField In WorkCustomFields
            If Me.gbCF2.Text = CF.CustomField Then
                CF.theValue = tbCustomField2.Text
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same as tbCustomField1_Validating, for the third box.
    ''' </summary>
    Private Sub tbCustomField3_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbCustomField3.Validating
        ' the code that would set the data
        For Each CF As CustomField In WorkCustomFields
            If Me.gbCF3.Text = CF.CustomField Then
                CF.theValue = Me.tbCustomField3.Text
            End If
        Next
    End Sub
#End Region

    ''' <summary>
    ''' Fills or clears the common location and NFIP controls from the first default-values record.
    ''' Each fill has its own Try, so an empty defaults list or a bad value skips only that control.
    ''' </summary>
    Private Sub cbdvLoadDefaultValues_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbdvLoadDefaultValues.CheckedChanged
        Dim Defaults As DefaultValuesCollection = DefaultValuesDB.getAllDefaultValues()

        If cbdvLoadDefaultValues.Checked = True Then
            Try
                tbCity.Text = Defaults.item(0).City
            Catch ex As Exception
                ' do nothing
            End Try
            Try
                ' StateID is applied as a list position. The county is set after it because the
                ' state change rebinds cbCounty.
                cbState.SelectedIndex = Defaults.item(0).StateID
            Catch ex As Exception
                ' do nothing
            End Try
            Try
                cbCounty.SelectedValue = Defaults.item(0).CountyID
            Catch ex As Exception
                ' do nothing
            End Try
            Try
                ' A stored "0" for zip, community ID or BFE is shown as an empty box.
                If Defaults.item(0).Zip <> "0" Then
                    tbZipCode.Text = Defaults.item(0).Zip
                Else
                    tbZipCode.Text = ""
                End If
            Catch ex As Exception
                ' do nothing
            End Try
            Try
                tbYearOfConstruction.Text = Defaults.item(0).YearOfConstruction
            Catch ex As Exception
                ' do nothing
            End Try
            Try
                tbCommunityName.Text = Defaults.item(0).NFIPCommunityName
            Catch ex As Exception
                ' do nothing
            End Try
            Try
                If Defaults.item(0).NFIPCommunityID <> "0" Then
                    tbCommunityID.Text = Defaults.item(0).NFIPCommunityID
                Else
                    tbCommunityID.Text = ""
                End If
            Catch ex As Exception
                ' do nothing
            End Try
            Try
                tbFirmPanelNumber.Text = Defaults.item(0).FirmPanelNumber
            Catch ex As Exception
                ' do nothing
            End Try
            Try
                ' FIRM zone, suffix and floodway defaults are applied as list positions, not as
                ' IDs.
                cbFirmZone.SelectedIndex = Defaults.item(0).FirmZone
            Catch ex As Exception
                ' do nothing
            End Try
            Try
                cbDateOfFirmPanelNon.Value = Defaults.item(0).DateOfFirmPanel
            Catch ex As Exception
                ' do nothing
            End Try
            Try
                cbSuffix.SelectedIndex = Defaults.item(0).Suffix
            Catch ex As Exception
                ' do nothing
            End Try
            Try
                If Defaults.item(0).BFE <> "0" Then
                    tbBFE.Text = Defaults.item(0).BFE
                Else
                    tbBFE.Text = ""
                End If
            Catch ex As Exception
                ' do nothing
            End Try
            Try
                cbRegFloodway.SelectedIndex = Defaults.item(0).RegulatoryFloodway
            Catch ex As Exception
                ' do nothing
            End Try

        Else
            ' Unchecking resets the same controls to empty text or index 0. Setting text in code
            ' does not raise Validating, so ThisProperty picks up these values only when the boxes
            ' are validated or getValues runs on save.
            tbCity.Text = String.Empty
            cbState.SelectedIndex = 0
            cbCounty.SelectedIndex = 0
            tbZipCode.Text = String.Empty
            tbYearOfConstruction.Text = String.Empty
            tbCommunityName.Text = String.Empty
            tbCommunityID.Text = String.Empty
            cbDateOfFirmPanelNon.Value = String.Empty
            cbFirmZone.SelectedIndex = 0
            tbFirmPanelNumber.Text = String.Empty
            cbSuffix.SelectedIndex = 0
            tbBFE.Text = String.Empty
            cbRegFloodway.SelectedIndex = 0
            ' reset everything
        End If

    End Sub

    ''' <summary>
    ''' Accepts suffix text that matches any listed suffix regardless of case and rewrites it in the
    ''' list's spelling. Unmatched text is reported and cleared, and items that cannot be cast to
    ''' StreetSuffix send control to the Catch.
    ''' </summary>
    Private Sub cbStreetSuffix_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbStreetSuffix.Leave
        Dim sC As Integer = 0
        Dim TypeOk As Boolean = False
        Dim TypeName As String = ""
        Try

            For Each Type As BELMETEC.CALMEVIO.BELMETEC.StreetSuffix In cbStreetSuffix.Items
                TypeName = Type.StreetSuffix.ToString
                If cbStreetSuffix.Text.ToUpper <> Type.StreetSuffix.ToUpper Then
                    TypeOk = True
                Else
                    TypeOk = False
                    cbStreetSuffix.Text = TypeName
                    Exit For
                End If

                sC += 1
            Next
            If TypeOk = True Then
                Dim theMessage = New frmMessage
                theMessage.BannerText = "Property Information"
                theMessage.theMessage = "'" & cbStreetSuffix.Text & "' is not a correct street suffix. Please select a correct street suffix name from the list."
                theMessage.ShowDialog()
                cbStreetSuffix.Text = ""
            End If
        Catch
            Dim theMessage = New frmMessage
            theMessage.BannerText = "Property Information"
            theMessage.theMessage = "Error: Unable to determine value for street suffix. Please select a correct street suffix name from the list."
            theMessage.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Same wheel suppression as the other combo boxes, here for the FIRM zone, NFIP suffix,
    ''' floodway and add-field lists.
    ''' </summary>
    Public Sub cbFirmZone_MouseWheel(ByVal sender As Object, ByVal m As MouseEventArgs) Handles cbFirmZone.MouseWheel
        MyBase.OnMouseWheel(m)
        CType(m, HandledMouseEventArgs).Handled = True
    End Sub
    Public Sub cbSuffix_MouseWheel(ByVal sender As Object, ByVal m As MouseEventArgs) Handles cbSuffix.MouseWheel
        MyBase.OnMouseWheel(m)
        CType(m, HandledMouseEventArgs).Handled = True
    End Sub
    Public Sub cbRegFloodway_MouseWheel(ByVal sender As Object, ByVal m As MouseEventArgs) Handles cbRegFloodway.MouseWheel
        MyBase.OnMouseWheel(m)
        CType(m, HandledMouseEventArgs).Handled = True
    End Sub
    Public Sub cbCustomeFields_MouseWheel(ByVal sender As Object, ByVal m As MouseEventArgs) Handles cbCustomeFields.MouseWheel
        MyBase.OnMouseWheel(m)
        CType(m, HandledMouseEventArgs).Handled = True
    End Sub
End Class
