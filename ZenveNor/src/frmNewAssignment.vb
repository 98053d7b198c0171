' Windows form that creates an assignment on a property, either one the user picks in a selection
' dialog or a new property record created under a fresh GUID as soon as the form loads. Load binds
' the look-up combo boxes, copies wProperty into the controls, lays out the custom-field panel and
' locks inputs when the property may not be overwritten. btAssign_Click and btSave_Click copy the
' controls back into wProperty, write it locally and on the server, and add the assignment. For an
' existing property they also copy to the server any assessments it lacks, then call
' SaveCustomFields to store the custom-field values. HistoricProperty being Nothing selects the
' new-property path in the custom-field panel and in both save handlers, and skipCompleted
' suppresses the custom-field save and the success message after a cancel or error. The form also
' renames itself from the address controls whenever they change, then asks the MDI parent to
' reload its status bar.
Imports Microsoft.ApplicationBlocks.ExceptionManagement

Public Class frmNewAssignment
    ''' <summary>
    ''' Untyped, so it holds whatever frmSelectPropertyForAssignment hands back: the chosen
    ''' property's ID, or the text "Canc" when the user backs out. LoadCustomFieldPanel passes it on
    ''' to fetch the property's own custom fields.
    ''' </summary>
    Public PropertyID
    Public NewProperty As Boolean
    ''' <summary>
    ''' The one property object that the controls are filled from and written back into. For a new
    ''' property Load fills in its IDs and stores it before any combo box is bound.
    ''' </summary>
    Private wProperty As New BELMETEC.CALMEVIO.BELMETEC.TheProperty 'property for form
    ''' <summary>
    ''' Set to Nothing in Load for a new property and fetched otherwise. LoadCustomFieldPanel,
    ''' btAssign_Click and btSave_Click only test whether it is Nothing to choose their path, and no
    ''' member of it is ever read.
    ''' </summary>
    Private HistoricProperty As New BELMETEC.CALMEVIO.BELMETEC.TheProperty 'This is a placeholder for the originally selected Property so that it knows if the property already exists on the server.
    ''' <summary>
    ''' Holds the collection LoadCustomFieldPanel built the panel from. SaveCustomFields walks it so
    ''' each listed field gets the text of the box whose caption matches its name.
    ''' </summary>
    Private WorkCustomFields As BELMETEC.CALMEVIO.BELMETEC.CustomFieldCollection 'copy of the custom fields for the selected property.
    Private theMessage As frmMessage
    Private theConfirm As frmConfirmString
    ''' <summary>
    ''' Set to True when the server-overwrite prompt is not accepted, or when a save step or
    ''' SaveCustomFields throws. While True, the save handlers skip SaveCustomFields and the
    ''' "Assignment Added." message, though they still close the form.
    ''' </summary>
    Dim skipCompleted As Boolean = False
    Dim guidForToolStrip As String 'This will ensure that the form name is truely unique so that the StatusBar updates correctly when we close this form
    Dim confirmForm As frmConfirm
    ''' <summary>
    ''' Set in Load when the selection dialog returns "Canc". frmNewAssignment_VisibleChanged reads
    ''' it and closes the form once it is shown.
    ''' </summary>
    Dim doCanc As Boolean = False




    ''' <summary>
    ''' Prepares the form in a fixed order: resolve or create the property, bind the look-up lists,
    ''' copy the property into the controls, bind inspectors and custom fields, lock inputs if
    ''' needed, then name the form. The lists must be bound before loadPropertyInfo runs, because it
    ''' selects entries by SelectedValue, which only matches items already in a bound DataSource.
    ''' </summary>
    Private Sub frmNewAssignment_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Get the property selected by user and place on form.
        'First Check if this will be a New Property within the Assignment or an assignment on an Existing Property.
        'Name the form according to the Properties address:
        Dim theName As String
        ' NewProperty is set by whoever opens the form. False means the user first picks an
        ' existing property in a modal dialog.
        If NewProperty = False Then
            Dim frmSelect As New frmSelectPropertyForAssignment
            frmSelect.ShowDialog()
            ' ShowDialog is modal, so the ID is read only after the selection dialog has closed.
            PropertyID = frmSelect.PropertyID

            'Make sure that if the user cancels out that they get back to the Treeview
            If PropertyID = "Canc" Then
                ' The form is not closed inside Load. The flag makes
                ' frmNewAssignment_VisibleChanged close it as soon as it becomes visible.
                doCanc = True
            End If
            'load the selected property for review on the form and for the Assignment:
            wProperty = BELMETEC.CALMEVIO.BELMETEC.TheProperty.getTheProperty(PropertyID)
            ' A second fetch of the same ID. The form never edits this object, and later steps
            ' only check that it is set.
            HistoricProperty = BELMETEC.CALMEVIO.BELMETEC.TheProperty.getTheProperty(PropertyID)
        Else
            ' Nothing here is what later marks this as a new property, both in the custom-field
            ' panel and in the two save handlers.
            HistoricProperty = Nothing
            ' This GUID becomes the key that the save handlers copy into every sub-record they
            ' link: NFIP info, property address, square footage, owner address and adjustments.
            wProperty.ThePropertyID = Guid.NewGuid.ToString
            ' Records the MDI parent's currently open database as the property's origin.
            wProperty.OriginalDataBaseID = frmMDIParent.theDataBase.DataBaseID
            wProperty.StructureType = ""
            ' Because a new property is overwritable, checkForEdit leaves every input editable.
            wProperty.IsOverwritable = True
            ' The base property is stored locally and on the server as soon as the form opens. It
            ' therefore already exists under this ID when a save handler later writes the
            ' filled-in object.
            BELMETEC.CALMEVIO.BELMETEC.ThePropertyDB.AddProperty(wProperty)
            BELMETEC.CALMEVIO.BELMETEC.ThePropertyDB.AddPropertyServer(wProperty)
        End If

        'Load the state, the county, the streetsuffix, the floodway types, the FirmZones, the Firmpanels:
        LoadStreetSuffix()
        ' Together with LoadStreetSuffix just above, these calls bind each combo box before
        ' loadPropertyInfo sets its SelectedValue. Binding cbState can also raise
        ' cbState_SelectedIndexChanged at this point.
        LoadState()
        ' LoadCounty only disables cbCounty. Its list is bound later by
        ' cbState_SelectedIndexChanged, once a state past the first entry is selected.
        LoadCounty()
        LoadFloodWay()
        LoadFirmZone()
        'now load the property info:
        loadPropertyInfo()
        'Now load the inspectors so that the user can select which inspector to assign
        loadInspectors()
        'Load custom fields default:
        LoadCustomFieldPanel()

        'Checjk to see if this can be edited:
        checkForEdit()

        'There should be "Select One" if these are new properties
        If NewProperty Then
            ' For a new property, the fallback selections loadPropertyInfo just made are replaced
            ' by each list's first entry. The save handlers then store fixed fallback IDs when the
            ' street suffix, county or state text contains "Select".
            cbRegFloodway.SelectedIndex = 0
            cbState.SelectedIndex = 0
            cbStreetSuffix.SelectedIndex = 0
            cbStructureType.SelectedIndex = 0
            cbCounty.SelectedIndex = 0
            cbFirmZone.SelectedIndex = 0
        End If

        ' Example: address lines "12 Oak" and "" with suffix "St" give "12 Oak  St", with two
        ' spaces for the empty middle part. When every part is blank only spaces remain, and the
        ' Trim test below replaces them with "No Address Provided".
        theName = tbAddressLine1.Text & " " & tbAddressLine2.Text & " " & BELMETEC.CALMEVIO.BELMETEC.StreetSuffix.getStreetSuffix(cbStreetSuffix.SelectedValue).StreetSuffix
        If theName.Trim.Length < 1 Then
            theName = "No Address Provided"
        End If
        guidForToolStrip = Guid.NewGuid.ToString
        ' Produces a name such as "frmNewAssignment:<guid>:12 Oak  St"; updateStatusBar rebuilds
        ' it the same way after each address edit.
        Me.Name = "frmNewAssignment" & ":" & guidForToolStrip & ":" & theName

    End Sub

    ''' <summary>
    ''' This updates the name of the form for correct reflection on the StatusBar
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub updateStatusBar()

        Dim theName As String
        ' Any exception while building the address text, including one from the street-suffix
        ' look-up, falls back to "No Address Provided", so the rename below still happens.
        Try
            theName = tbAddressLine1.Text & " " & tbAddressLine2.Text & " " & BELMETEC.CALMEVIO.BELMETEC.StreetSuffix.getStreetSuffix(cbStreetSuffix.SelectedValue).StreetSuffix
            If theName.Trim.Length < 1 Then
                theName = "No Address Provided"
            End If
        Catch ex As Exception
            theName = "No Address Provided"
        End Try
        ' A new GUID is drawn on every call, so each keystroke in either address box gives the
        ' form a different name before the status bar is reloaded.
        guidForToolStrip = Guid.NewGuid.ToString
        Me.Name = "frmNewAssignment" & ":" & guidForToolStrip & ":" & theName

        ' Called after the rename so the reload sees the new name. Setting the address boxes' Text
        ' in loadPropertyInfo raises TextChanged, so this already runs during Load, before Load
        ' assigns its own name.
        frmMDIParent.loadStatusBar()

    End Sub

    ''' <summary>
    ''' Disables the property and NFIP inputs when wProperty.IsOverwritable is False; nothing is
    ''' re-enabled when it is True. Load calls it after loadPropertyInfo, because selecting a state
    ''' there makes cbState_SelectedIndexChanged enable cbCounty again, and only a later call keeps
    ''' the county locked.
    ''' </summary>
    Private Sub checkForEdit()


        If wProperty.IsOverwritable = False Then
            tbAddressLine1.Enabled = False
            tbAddressLine2.Enabled = False
            tbBFE.Enabled = False
            tbCity.Enabled = False
            tbCommunityID.Enabled = False
            tbCommunityName.Enabled = False
            tbFirmPanelNumber.Enabled = False
            tbFirstName.Enabled = False
            tbLastName.Enabled = False
            tbLatitude.Enabled = False
            tbLongitude.Enabled = False
            tbLotNumber.Enabled = False
            tbParcelNumber.Enabled = False
            tbYearOfConstruction.Enabled = False
            tbZipCode.Enabled = False
            cbCounty.Enabled = False
            cbDateOfFirmPanelNon.Enabled = False
            cbFirmZone.Enabled = False
            cbRegFloodway.Enabled = False
            cbState.Enabled = False
            cbStreetSuffix.Enabled = False
            cbSuffix.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Copies wProperty's owner name, address, parcel, coordinates and NFIP values into the
    ''' controls. Stored IDs of zero or below are replaced by fixed fallback selections so each
    ''' address combo box still shows an entry; for example, a StreetSuffixID of 0 selects value
    ''' 203.
    ''' </summary>
    Private Sub loadPropertyInfo()

        tbFirstName.Text = wProperty.ThePropertyAddress.FirstName
        tbLastName.Text = wProperty.ThePropertyAddress.LastName
        tbAddressLine1.Text = wProperty.ThePropertyAddress.AddressLine1
        tbAddressLine2.Text = wProperty.ThePropertyAddress.AddressLine2
        If wProperty.ThePropertyAddress.StreetSuffixID > 0 Then
            cbStreetSuffix.SelectedValue = wProperty.ThePropertyAddress.StreetSuffixID
        Else
            cbStreetSuffix.SelectedValue = 203
        End If
        tbCity.Text = wProperty.ThePropertyAddress.City
        ' State must be set before county. Selecting a state runs cbState_SelectedIndexChanged,
        ' which binds that state's counties, and only afterwards can cbCounty.SelectedValue find
        ' the stored CountyID.
        If wProperty.ThePropertyAddress.StateID > 0 Then
            cbState.SelectedValue = wProperty.ThePropertyAddress.StateID
        Else
            cbState.SelectedValue = 60
        End If
        If wProperty.ThePropertyAddress.CountyID > 0 Then
            cbCounty.SelectedValue = wProperty.ThePropertyAddress.CountyID
        Else
            cbCounty.SelectedValue = 3252 'Make it Other
        End If
        tbZipCode.Text = wProperty.ThePropertyAddress.Zip
        tbParcelNumber.Text = wProperty.ParcelNumber
        tbLotNumber.Text = wProperty.LotNumber
        tbYearOfConstruction.Text = wProperty.YearOfConstruction
        tbLongitude.Text = wProperty.Longitude
        tbLatitude.Text = wProperty.Latitude

        'Now the NFIP Info:
        tbCommunityID.Text = wProperty.NFIPInfo.CommunityNameID
        tbCommunityName.Text = wProperty.NFIPInfo.CommunityName
        tbFirmPanelNumber.Text = wProperty.NFIPInfo.FirmPanelNumber
        tbBFE.Text = wProperty.NFIPInfo.BaseFloodElevation
        cbSuffix.Text = wProperty.NFIPInfo.Suffix
        cbFirmZone.SelectedValue = wProperty.NFIPInfo.FirmZoneID
        ' A FirmPanelDate equal to 1/1/1753 is not copied, so the date picker keeps the value it
        ' already had.
        If wProperty.NFIPInfo.FirmPanelDate <> "1/1/1753" Then cbDateOfFirmPanelNon.Value = wProperty.NFIPInfo.FirmPanelDate
        'Check to see if the Property is a Residential or NonResidential, then set the combobox value accordingly.
        If wProperty.StructureType = "Residential" Then
            ' Any StructureType other than exactly "Residential" selects index 2. That includes
            ' the "NonResidential" text the save handlers store and the empty text Load gives a
            ' brand-new property.
            cbStructureType.SelectedIndex = 1
        Else
            cbStructureType.SelectedIndex = 2
        End If
        If NewProperty = False Then
            ' An existing property's structure type cannot be changed here. For a new property the
            ' box stays editable, and its text is read back in the save handlers.
            cbStructureType.Enabled = False
        End If
        cbRegFloodway.SelectedValue = wProperty.NFIPInfo.FloodWayID
    End Sub
    ''' <summary>
    ''' Binds the street suffixes with StreetSuffixID as ValueMember, so SelectedValue carries the
    ''' ID that loadPropertyInfo selects and the save handlers store.
    ''' </summary>
    Private Sub LoadStreetSuffix()
        Dim theStreetSuffixCollection As New BELMETEC.CALMEVIO.BELMETEC.StreetSuffixCollection
        theStreetSuffixCollection = BELMETEC.CALMEVIO.BELMETEC.StreetSuffix.getStreetSuffixes
        Dim theStreetSuffixCollection2 As New BELMETEC.CALMEVIO.BELMETEC.StreetSuffixCollection
        theStreetSuffixCollection2 = BELMETEC.CALMEVIO.BELMETEC.StreetSuffix.getStreetSuffixes
        With cbStreetSuffix
            .DataSource = theStreetSuffixCollection
            .DisplayMember = "StreetSuffix"
            .ValueMember = "StreetSuffixID"
        End With
    End Sub
    ''' <summary>
    ''' Binds the states with StateID as the value. Each change of selection then drives
    ''' cbState_SelectedIndexChanged, which reloads the counties for that state.
    ''' </summary>
    Private Sub LoadState()
        Dim theStateCollection As New BELMETEC.CALMEVIO.BELMETEC.StateCollection
        theStateCollection = BELMETEC.CALMEVIO.BELMETEC.State.getStates
        Dim theStateCollection2 As New BELMETEC.CALMEVIO.BELMETEC.StateCollection
        theStateCollection2 = BELMETEC.CALMEVIO.BELMETEC.State.getStates
        With cbState
            .DataSource = theStateCollection
            .DisplayMember = "State"
            .ValueMember = "StateID"
        End With

    End Sub
    ''' <summary>
    ''' Leaves cbCounty disabled and unbound until a state is chosen. The new-property save path
    ''' stores 3255 whenever cbCounty is disabled, and the existing-property path then keeps the
    ''' stored county instead.
    ''' </summary>
    Private Sub LoadCounty()
        cbCounty.Enabled = False
    End Sub

    ''' <summary>
    ''' Builds a filtered copy of the flood-way types, so the combo box lists every type except the
    ''' one whose FloodWayID is 5.
    ''' </summary>
    Private Sub LoadFloodWay()
        Dim theFloodWayCollection As New BELMETEC.CALMEVIO.BELMETEC.FloodWayTypeCollection
        Dim workCollection As New BELMETEC.CALMEVIO.BELMETEC.FloodWayTypeCollection
        theFloodWayCollection = BELMETEC.CALMEVIO.BELMETEC.FloodWayType.getAllFloodWayTypes
        Dim theFloodWayType As BELMETEC.CALMEVIO.BELMETEC.FloodWayType
        For Each theFloodWayType In theFloodWayCollection
            ' The empty Then branch skips ID 5. All other entries are added in the order
            ' getAllFloodWayTypes returned them.
            If theFloodWayType.FloodWayID = 5 Then
            Else
                workCollection.add(theFloodWayType)
            End If

        Next
        With cbRegFloodway
            .DataSource = workCollection
            .DisplayMember = "FloodWay"
            .ValueMember = "FloodWayID"
        End With

    End Sub
    ''' <summary>
    ''' Binds every FIRM zone unfiltered, with FirmZoneID as the value that loadPropertyInfo selects
    ''' and the save handlers read back as text.
    ''' </summary>
    Private Sub LoadFirmZone()
        Dim theFirmZoneCollection As New BELMETEC.CALMEVIO.BELMETEC.FirmZoneCollection
        theFirmZoneCollection = BELMETEC.CALMEVIO.BELMETEC.FirmZone.getAllFirmZones
        With cbFirmZone
            .DataSource = theFirmZoneCollection
            .DisplayMember = "FirmZone"
            .ValueMember = "FirmZoneID"
        End With

    End Sub
    ''' <summary>
    ''' Binds cbInspectors to a list with a "Select One" placeholder first, followed by every
    ''' inspector from getAllInspectors. The save handlers rely on this layout: SelectedIndex 0
    ''' means no inspector, and anything above 0 is a real one. If loading throws, the error is
    ''' published with the form name, time, stack trace and source, and Load carries on.
    ''' </summary>
    Private Sub loadInspectors()


        Try
            Dim inspector As New BELMETEC.CALMEVIO.BELMETEC.FieldInspector
            Dim theInspectors As New BELMETEC.CALMEVIO.BELMETEC.FieldInspectorCollection
            inspector.FieldInspectorID = 0
            inspector.FieldInspectorName = "Select One"
            theInspectors = BELMETEC.CALMEVIO.BELMETEC.FieldInspector.getAllInspectors
            Dim theCollection As New BELMETEC.CALMEVIO.BELMETEC.FieldInspectorCollection
            ' Added before the fetched inspectors, so the placeholder with ID 0 lands at index 0.
            theCollection.add(inspector)

            Dim theFieldInspector As BELMETEC.CALMEVIO.BELMETEC.FieldInspector
            For Each theFieldInspector In theInspectors
                theCollection.add(theFieldInspector)
            Next
            With cbInspectors
                .DataSource = theCollection
                .DisplayMember = "FieldInspectorName"
                .ValueMember = "FieldInspectorID"
            End With
        Catch ex As Exception
            Dim theInfo As New System.Collections.Specialized.NameValueCollection
            theInfo.Add("Form Name", Me.Name)
            theInfo.Add("Date / Time", Now)
            theInfo.Add("Stack Trace", ex.StackTrace)
            theInfo.Add("The Source", ex.Source)
            ErrorWriter.Publish(ex, theInfo)
        End Try

    End Sub

    ''' <summary>
    ''' Passes the wheel to the form's own OnMouseWheel and marks the event handled, so the combo
    ''' box does not change its selection when the wheel turns over it. The cast works because a
    ''' control's MouseWheel event supplies HandledMouseEventArgs. The same handler is repeated
    ''' below for the other combo boxes.
    ''' </summary>
    Public Overloads Sub cbState_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbState.MouseWheel
        MyBase.OnMouseWheel(m)
        CType(m, HandledMouseEventArgs).Handled = True
    End Sub

    ''' <summary>
    ''' Reloads the county list for the selected state. Index 0 is skipped, so choosing the first
    ''' entry leaves cbCounty with whatever list and enabled state it already had.
    ''' </summary>
    Private Sub cbState_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbState.SelectedIndexChanged
        'Make sure to load the correct county based on the selected state:
        If cbState.SelectedIndex > 0 Then
            cbCounty.Enabled = True
            Dim theCountyCollection As New BELMETEC.CALMEVIO.BELMETEC.CountyCollection
            ' The county list is replaced as a whole, so an earlier county selection must be set
            ' again afterwards, as loadPropertyInfo does right after choosing the state.
            theCountyCollection = BELMETEC.CALMEVIO.BELMETEC.County.getCountyByStateID(cbState.SelectedValue)
            With cbCounty
                .DataSource = theCountyCollection
                .DisplayMember = "County"
                .ValueMember = "CountyID"
            End With
        End If
    End Sub
    ''' <summary>
    ''' Chooses the custom fields for this assignment and lays out three group boxes for them. A new
    ''' property gets the automatic fields. An existing property gets its own fields, or the
    ''' automatic ones when it has none. The collection is kept in WorkCustomFields for
    ''' SaveCustomFields, and only counts of 1, 2 or 3 change the panel; any other count leaves the
    ''' boxes as designed.
    ''' </summary>
    Private Sub LoadCustomFieldPanel(Optional ByVal workingCustomFields As BELMETEC.CALMEVIO.BELMETEC.CustomFieldCollection = Nothing)

        Dim theCustomFields As New BELMETEC.CALMEVIO.BELMETEC.CustomFieldCollection

        ' First refresh the custom field data from the database, and check to see if this is a new Assignment.
        'If it is a new Assignment it will have no Historic Property, just load the Default custom Fields.
        If HistoricProperty Is Nothing Then
            theCustomFields = BELMETEC.CALMEVIO.BELMETEC.CustomField.getAutomaticCustomFields
        Else
            theCustomFields = BELMETEC.CALMEVIO.BELMETEC.CustomField.GetCustomFieldsForProperty(PropertyID)
        End If

        'If theCustomFields.Count < 1 then there were no Default fields selected, so load up the default fields.
        If theCustomFields.Count < 1 Then
            ' Example: an existing property with no stored fields ends up with the same automatic
            ' fields as a new property.
            theCustomFields = BELMETEC.CALMEVIO.BELMETEC.CustomField.getAutomaticCustomFields
        End If

        WorkCustomFields = theCustomFields

        'Lets make sure that the default custom fields for the property as well as any custom fields added are loaded since these are unique to the cf group.

        Dim tempCustomField As BELMETEC.CALMEVIO.BELMETEC.CustomField
        ' Layout by count: one field uses box 2 alone, two fields use boxes 1 and 3, and three
        ' fields fill boxes 1, 2 and 3 in collection order.
        Select Case theCustomFields.Count

            Case 1
                gbCF1.Visible = False
                gbCF3.Visible = False
                gbCF2.Visible = True

                gbCF2.Text = theCustomFields.item(0).CustomField
                tbCustomField2.Text = theCustomFields.item(0).theValue
                If theCustomFields.item(0).IsUnique Then
                    lbCustomField2.Visible = True
                    lbCustomField2.Text = "Unique for each property"
                Else
                    lbCustomField2.Visible = False
                    lbCustomField2.Text = ""
                End If
                ' Finds the position of the first field whose name equals the caption just set.
                ' With a single field this is index 0.
                Dim counter As Integer = 0
                For Each tempCustomField In theCustomFields
                    If tempCustomField.CustomField = gbCF2.Text Then Exit For
                    counter = counter + 1
                Next
                ' Default and unique fields cannot be removed, so their remove button is hidden;
                ' all other fields show it.
                If theCustomFields.item(counter).IsDefault Or theCustomFields.item(counter).IsUnique Then
                    btCF2Remove.Visible = False
                Else
                    btCF2Remove.Visible = True
                End If
            ' Two fields go to the outer boxes 1 and 3, and box 2 is hidden.
            Case 2

                gbCF1.Visible = True
                gbCF3.Visible = True
                gbCF2.Visible = False

                gbCF1.Text = theCustomFields.item(0).CustomField
                tbCustomField1.Text = theCustomFields.item(0).theValue
                gbCF1.Visible = True
                If theCustomFields.item(0).IsUnique Then
                    lbCustomField1.Visible = True
                    lbCustomField1.Text = "Unique for each property"
                Else
                    lbCustomField1.Visible = False
                    lbCustomField1.Text = ""
                End If
                Dim counter As Integer = 0

                For Each tempCustomField In theCustomFields
                    If tempCustomField.CustomField = gbCF1.Text Then Exit For
                    counter = counter + 1
                Next

                If theCustomFields.item(counter).IsDefault Or theCustomFields.item(counter).IsUnique Then
                    btCF1Remove.Visible = False
                Else
                    btCF1Remove.Visible = True
                End If

                gbCF3.Text = theCustomFields.item(1).CustomField
                tbCustomField3.Text = theCustomFields.item(1).theValue
                gbCF3.Visible = True
                If theCustomFields.item(1).IsUnique Then
                    lbCustomField3.Visible = True
                    lbCustomField3.Text = "Unique for each property"
                Else
                    lbCustomField3.Visible = False
                    lbCustomField3.Text = ""
                End If
                counter = 0
                For Each tempCustomField In theCustomFields
                    If tempCustomField.CustomField = gbCF3.Text Then Exit For
                    counter = counter + 1
                Next
                If theCustomFields.item(counter).IsDefault Or theCustomFields.item(counter).IsUnique Then
                    btCF3Remove.Visible = False
                Else
                    btCF3Remove.Visible = True
                End If


            ' This case makes each of the three boxes visible itself and hides none.
            Case 3

                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

                gbCF1.Text = theCustomFields.item(0).CustomField
                tbCustomField1.Text = theCustomFields.item(0).theValue
                gbCF1.Visible = True
                If theCustomFields.item(0).IsUnique Then
                    lbCustomField1.Visible = True
                    lbCustomField1.Text = "Unique for each property"
                Else
                    lbCustomField1.Visible = False
                    lbCustomField1.Text = ""
                End If
                Dim counter As Integer = 0
                For Each tempCustomField In theCustomFields
                    If tempCustomField.CustomField = gbCF1.Text Then Exit For
                    counter = counter + 1
                Next
                If theCustomFields.item(counter).IsDefault Or theCustomFields.item(counter).IsUnique Then
                    btCF1Remove.Visible = False
                Else
                    btCF1Remove.Visible = True
                End If


                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

                gbCF2.Text = theCustomFields.item(1).CustomField
                tbCustomField2.Text = theCustomFields.item(1).theValue
                gbCF2.Visible = True
                If theCustomFields.item(1).IsUnique Then
                    lbCustomField2.Visible = True
                    lbCustomField2.Text = "Unique for each property"
                Else
                    lbCustomField2.Visible = False
                    lbCustomField2.Text = ""
                End If
                counter = 0
                For Each tempCustomField In theCustomFields
                    If tempCustomField.CustomField = gbCF2.Text Then Exit For
                    counter = counter + 1
                Next
                If theCustomFields.item(counter).IsDefault Or theCustomFields.item(counter).IsUnique Then
                    btCF2Remove.Visible = False
                Else
                    btCF2Remove.Visible = True
                End If


                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''


                gbCF3.Text = theCustomFields.item(2).CustomField
                tbCustomField3.Text = theCustomFields.item(2).theValue
                gbCF3.Visible = True
                If theCustomFields.item(2).IsUnique Then
                    lbCustomField3.Visible = True
                    lbCustomField3.Text = "Unique for each property"
                Else
                    lbCustomField3.Visible = False
                    lbCustomField3.Text = ""
                End If
                ' The search stops at the first name match. Example: with fields named A, B, A,
                ' box 3 takes its caption from item 2, but item 0's IsDefault and IsUnique decide
                ' whether box 3's remove button shows.
                counter = 0
                For Each tempCustomField In theCustomFields
                    If tempCustomField.CustomField = gbCF3.Text Then Exit For
                    counter = counter + 1
                Next
                If theCustomFields.item(counter).IsDefault Or theCustomFields.item(counter).IsUnique Then
                    btCF3Remove.Visible = False
                Else
                    btCF3Remove.Visible = True
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Saves the form and creates an assignment for the chosen inspector. It refuses to start
    ''' without an inspector and, for a new property, without a structure type. A new property is
    ''' completed and written locally and on the server. An existing one is checked against the
    ''' server copy, replaced there, and its missing assessments are copied up. The form closes
    ''' afterwards in every case except the two refusals.
    ''' </summary>
    Private Sub btAssign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAssign.Click
        If cbInspectors.SelectedIndex > 0 Then

            ' A structure type is demanded only for a new property. For an existing one
            ' cbStructureType is disabled, and the stored StructureType is left as loaded.
            If HistoricProperty Is Nothing And cbStructureType.Text = "Must Select One..." Then
                theMessage = New frmMessage
                theMessage.BannerText = "Assignments"
                theMessage.theMessage = "Please select a Structure Type."
                theMessage.ShowDialog()
                theMessage.Close()
                Exit Sub
            End If

            ' LocalAssignmentID is the user's own text and is passed through unchanged;
            ' AssignmentID is the generated key.
            Dim LocalAssignmentID As String = tbLocalAssignmentID.Text
            Dim AssignmentID As String = Guid.NewGuid.ToString

            Dim tempPropAddress1 As String
            Dim tempPropAddress2 As String
            Dim tempStreetSuffix As String
            Dim tempCity As String
            Dim tempCounty As String 'this will be a countyID
            Dim tempState As String 'this will be a stateID
            Dim tempZip As String
            Dim tempFirstName As String
            Dim tempLastName As String
            Dim tempFloodWay As String  'this will be a FloodwayID
            Dim tempFirmZone As String  'this will be a FirmZoneID
            Dim tempFirmPanelNum As String
            Dim tempFIRMPanelDate As String
            Dim tempBFE As String
            Dim tempSuffix As String
            Dim tempComName As String
            Dim tempComID As String
            Dim tempLat As String
            Dim tempLong As String
            Dim tempLotNumber As String
            Dim tempParcelNumber As String
            Try

                If HistoricProperty Is Nothing Then
                    ' addPropertyDefaults must come first. It creates the NFIP ID, adjustments,
                    ' owner address and square-foot objects that the lines below fill in or link
                    ' to ThePropertyID.
                    addPropertyDefaults()
                    ' Replaces the StructureType set by addPropertyDefaults. "Residential" is kept
                    ' and also sets ResidenceTypeID to 1, while "Non Residential" is stored
                    ' without the space as "NonResidential". Any other text keeps the combo box
                    ' text.
                    If cbStructureType.Text = "Residential" Then
                        wProperty.ResidenceTypeID = 1
                        wProperty.StructureType = "Residential"
                    ElseIf cbStructureType.Text = "Non Residential" Then
                        wProperty.StructureType = "NonResidential"
                    End If
                    'do not need code for the custom fields because this is a new Property

                    tempParcelNumber = tbParcelNumber.Text
                    tempLotNumber = tbLotNumber.Text
                    tempLong = tbLongitude.Text
                    tempLat = tbLatitude.Text

                    tempFirstName = tbFirstName.Text
                    tempLastName = tbLastName.Text
                    tempPropAddress1 = tbAddressLine1.Text
                    tempPropAddress2 = tbAddressLine2.Text
                    'Since this was a MultiColumn ComboBox all values selected must be managed if the user did not actually change the combo box selection.

                    If cbStreetSuffix.Text.Contains("Select") Then
                        ' A suffix whose text contains "Select" is stored as 203. This is the same
                        ' ID loadPropertyInfo selects when none is stored and addPropertyDefaults
                        ' gives the owner address.
                        tempStreetSuffix = 203
                    Else
                        tempStreetSuffix = cbStreetSuffix.SelectedValue.ToString
                    End If
                    ' A disabled county box, or county text containing "Select", both store 3255.
                    If cbCounty.Enabled = True Then
                        If cbCounty.Text.Contains("Select") Then
                            tempCounty = 3255 'Then they selected Other or didnt select a county this is for addresses that are not in the system.
                        Else
                            tempCounty = cbCounty.SelectedValue.ToString
                        End If
                    Else
                        tempCounty = 3255
                    End If

                    ' The state falls back to 60 the same way, which is also the owner-address
                    ' state in addPropertyDefaults.
                    If cbState.Text.Contains("Select") Then
                        tempState = 60 'Then the user didnt select a state, but you should not be able to save without selecting a state.
                    Else
                        tempState = cbState.SelectedValue.ToString
                    End If

                    ' Whitespace-only zip text is stored as empty; any other text is stored
                    ' untrimmed, so " 12345 " keeps its spaces.
                    If tbZipCode.Text.Trim.Length < 1 Then
                        tempZip = ""
                    Else
                        tempZip = tbZipCode.Text
                    End If
                    tempCity = tbCity.Text
                    'This is the NFIP Section:

                    tempFloodWay = cbRegFloodway.SelectedValue.ToString
                    tempFirmZone = cbFirmZone.SelectedValue.ToString
                    tempFirmPanelNum = tbFirmPanelNumber.Text
                    ' The picker's Date is implicitly converted to a String here, so the text form
                    ' of the FIRM panel date depends on that conversion.
                    tempFIRMPanelDate = cbDateOfFirmPanelNon.Value
                    tempBFE = tbBFE.Text

                    tempSuffix = cbSuffix.Text
                    tempComName = tbCommunityName.Text
                    tempComID = tbCommunityID.Text


                    'Now set the property elements
                    wProperty.Latitude = tempLat
                    wProperty.Longitude = tempLong
                    wProperty.LotNumber = tempLotNumber
                    wProperty.ParcelNumber = tempParcelNumber
                    wProperty.YearOfConstruction = tbYearOfConstruction.Text

                    'This is making sure all the NFIP Info is filled in for wProperty
                    wProperty.NFIPInfo.BaseFloodElevation = tempBFE
                    wProperty.NFIPInfo.CommunityName = tempComName
                    wProperty.NFIPInfo.CommunityNameID = tempComID
                    wProperty.NFIPInfo.FirmPanelDate = tempFIRMPanelDate
                    wProperty.NFIPInfo.FirmPanelNumber = tempFirmPanelNum
                    wProperty.NFIPInfo.FirmZoneID = tempFirmZone
                    wProperty.NFIPInfo.FloodWayID = tempFloodWay
                    wProperty.NFIPInfo.Suffix = tempSuffix
                    ' Each sub-record is tied to wProperty.ThePropertyID, the GUID created in
                    ' Load.
                    wProperty.NFIPInfo.PropertyID = wProperty.ThePropertyID


                    'Now add the Property Address:
                    wProperty.ThePropertyAddress.AddressLine1 = tempPropAddress1
                    wProperty.ThePropertyAddress.AddressLine2 = tempPropAddress2
                    wProperty.ThePropertyAddress.City = tempCity
                    wProperty.ThePropertyAddress.CountyID = tempCounty
                    wProperty.ThePropertyAddress.FirstName = tempFirstName
                    wProperty.ThePropertyAddress.LastName = tempLastName
                    wProperty.ThePropertyAddress.StateID = tempState
                    wProperty.ThePropertyAddress.StreetSuffixID = tempStreetSuffix
                    wProperty.ThePropertyAddress.Zip = tempZip
                    wProperty.ThePropertyAddress.AddressPhone = ""
                    wProperty.ThePropertyAddress.CellPhone = ""
                    ' The address and square-foot records get fresh GUIDs here, just before they
                    ' are written.
                    wProperty.ThePropertyAddress.ThePropertyAddressID = Guid.NewGuid.ToString
                    wProperty.TheSquareFoot.SquareFootID = Guid.NewGuid.ToString
                    wProperty.TheSquareFoot.TotalSquareFoot = 0
                    wProperty.TheSquareFoot.PropertyID = wProperty.ThePropertyID

                    ' The persistence calls that follow write the property locally, then its
                    ' square footage, then the same two on the server.
                    wProperty.ThePropertyAddress.ThePropertyID = wProperty.ThePropertyID

                    '
                    'Call the Property Function wich will call the insert for the subtables:
                    BELMETEC.CALMEVIO.BELMETEC.TheProperty.UpdateProperty(wProperty, Nothing)
                    'Update the squarefootage: 
                    BELMETEC.CALMEVIO.BELMETEC.SquareFoot.AddSquareFootForProperty(wProperty.TheSquareFoot, wProperty.ThePropertyID, "Property")
                    'Now Add the property to the server:
                    BELMETEC.CALMEVIO.BELMETEC.TheProperty.UpdatePropertyServer(wProperty, Nothing)
                    'Update the squarefootage on the server: 
                    BELMETEC.CALMEVIO.BELMETEC.SquareFootDB.AddSquareFootToServer(wProperty.TheSquareFoot)


                    'Now create the Assignment:
                    AssignmentID = Guid.NewGuid.ToString

                    ' With a real inspector the assignment is added under a new ID and a status
                    ' update for it is sent to the server with the current time.
                    If cbInspectors.SelectedIndex > 0 Then
                        BELMETEC.CALMEVIO.BELMETEC.Assignment.AddNewAssignment(AssignmentID, cbInspectors.SelectedValue, wProperty.ThePropertyID, frmMDIParent.theDataBase.DataBaseID, LocalAssignmentID)
                        BELMETEC.CALMEVIO.BELMETEC.AssignmentStatusDB.updateStatusToMyServer(AssignmentID, 2, 1, Now, True)
                    Else
                        BELMETEC.CALMEVIO.BELMETEC.Assignment.AddNewAssignment(AssignmentID, "Unassigned", wProperty.ThePropertyID, frmMDIParent.theDataBase.DataBaseID, LocalAssignmentID)
                    End If


                Else
                    'This happens when the for is NOT a new Property being added to the DataBase, but an existing Property that is Overwriteable getting the 
                    'New assignment as an Estimate and Backlog Entry.

                    Dim cont As String = "True"
                    'Only do this the first time though:
                    cont = CheckForPropertyOnServer(wProperty)

                    ' The save continues only when CheckForPropertyOnServer returns "True",
                    ' meaning either the server has no copy or the confirm dialog's result text
                    ' reads "True".
                    If cont = "True" Then


                        tempParcelNumber = tbParcelNumber.Text
                        tempLotNumber = tbLotNumber.Text
                        tempLong = tbLongitude.Text
                        tempLat = tbLatitude.Text

                        tempFirstName = tbFirstName.Text
                        tempLastName = tbLastName.Text
                        tempPropAddress1 = tbAddressLine1.Text
                        tempPropAddress2 = tbAddressLine2.Text
                        'Since this was a MultiColumn ComboBox all values selected must be managed if the user did not actually change the combo box selection.

                        If cbStreetSuffix.Text.Contains("Select") Then
                            tempStreetSuffix = 203
                        Else
                            tempStreetSuffix = cbStreetSuffix.SelectedValue.ToString
                        End If
                        ' Unlike the new-property path, a disabled county box here keeps the
                        ' property's stored CountyID when it is above 0. That covers a locked
                        ' property whose cbCounty checkForEdit disabled; 3255 is used only when no
                        ' county is stored.
                        If cbCounty.Enabled = True Then
                            If cbCounty.Text.Contains("Select") Then
                                tempCounty = 3255 'Then they selected Other or didnt select a county this is for addresses that are not in the system.
                            Else
                                tempCounty = cbCounty.SelectedValue.ToString
                            End If
                        ElseIf wProperty.ThePropertyAddress.CountyID > 0 Then
                            tempCounty = wProperty.ThePropertyAddress.CountyID
                        Else
                            tempCounty = 3255
                        End If

                        If cbState.Text.Contains("Select") Then
                            tempState = 60 'Then the user didnt select a state, but you should not be able to save without selecting a state.
                        Else
                            tempState = cbState.SelectedValue.ToString
                        End If

                        If tbZipCode.Text.Trim.Length < 1 Then
                            tempZip = ""
                        Else
                            tempZip = tbZipCode.Text
                        End If
                        tempCity = tbCity.Text
                        'This is the NFIP Section:

                        tempFloodWay = cbRegFloodway.SelectedValue.ToString
                        tempFirmZone = cbFirmZone.SelectedValue.ToString
                        tempFirmPanelNum = tbFirmPanelNumber.Text
                        tempFIRMPanelDate = cbDateOfFirmPanelNon.Value
                        tempBFE = tbBFE.Text

                        tempSuffix = cbSuffix.Text
                        tempComName = tbCommunityName.Text
                        tempComID = tbCommunityID.Text


                        'Now set the property elements
                        wProperty.Latitude = tempLat
                        wProperty.Longitude = tempLong
                        wProperty.LotNumber = tempLotNumber
                        wProperty.ParcelNumber = tempParcelNumber

                        'This is making sure all the NFIP Info is filled in for wProperty
                        wProperty.NFIPInfo.BaseFloodElevation = tempBFE
                        wProperty.NFIPInfo.CommunityName = tempComName
                        wProperty.NFIPInfo.CommunityNameID = tempComID
                        wProperty.NFIPInfo.FirmPanelDate = tempFIRMPanelDate
                        wProperty.NFIPInfo.FirmPanelNumber = tempFirmPanelNum
                        wProperty.NFIPInfo.FirmZoneID = tempFirmZone
                        wProperty.NFIPInfo.FloodWayID = tempFloodWay
                        wProperty.NFIPInfo.Suffix = tempSuffix
                        wProperty.NFIPInfo.PropertyID = wProperty.ThePropertyID

                        'Now add the Property Address:
                        wProperty.ThePropertyAddress.AddressLine1 = tempPropAddress1
                        wProperty.ThePropertyAddress.AddressLine2 = tempPropAddress2
                        wProperty.ThePropertyAddress.City = tempCity
                        wProperty.ThePropertyAddress.CountyID = tempCounty
                        wProperty.ThePropertyAddress.FirstName = tempFirstName
                        wProperty.ThePropertyAddress.LastName = tempLastName
                        wProperty.ThePropertyAddress.StateID = tempState
                        wProperty.ThePropertyAddress.StreetSuffixID = tempStreetSuffix
                        wProperty.ThePropertyAddress.Zip = tempZip
                        wProperty.ThePropertyAddress.AddressPhone = ""
                        wProperty.ThePropertyAddress.CellPhone = ""

                        '--------------------------------------------------------------------
                        wProperty.ThePropertyAddress.ThePropertyID = wProperty.ThePropertyID
                        ' Owner address and square footage are only re-linked to the property ID
                        ' here, because addPropertyDefaults is not called on this path.
                        wProperty.OwnerAddress.ThePropertyID = wProperty.ThePropertyID
                        wProperty.TheSquareFoot.PropertyID = wProperty.ThePropertyID
                        '-----------------------------------------------------------------
                        'Update the property:
                        BELMETEC.CALMEVIO.BELMETEC.ThePropertyDB.deletePropertyFromServer(wProperty.ThePropertyID)
                        ' With the server copy deleted on the line above, the base property is
                        ' re-added from this object. The next calls then write it to the server
                        ' and in full.
                        BELMETEC.CALMEVIO.BELMETEC.TheProperty.AddBasePropertyInfoFromAssignment(wProperty)


                        'update the property only and the property full on the Server:
                        BELMETEC.CALMEVIO.BELMETEC.TheProperty.UpdateOnlyPropertyServer(wProperty, Nothing)
                        BELMETEC.CALMEVIO.BELMETEC.TheProperty.UpdateFullProperty(wProperty, Nothing)


                        'Now create the Assignment:
                        BELMETEC.CALMEVIO.BELMETEC.Assignment.AddNewAssignment(AssignmentID, cbInspectors.SelectedValue, wProperty.ThePropertyID, frmMDIParent.theDataBase.DataBaseID, LocalAssignmentID)
                        ' This path passes the selected inspector directly, since the click
                        ' handler already required SelectedIndex above 0.
                        BELMETEC.CALMEVIO.BELMETEC.AssignmentStatusDB.updateStatusToMyServer(AssignmentID, 2, 1, Now, True)

                        '----------------------------------------------------------------------------------------------
                        'Now Send the assessments on the property to the server.  
                        Dim theAssessments As New BELMETEC.CALMEVIO.BELMETEC.AssessmentCollection
                        ' Each local assessment is fetched in full and copied to the server only
                        ' when CheckForAssessmentOnServer reports it missing. Assessments already
                        ' on the server are left as they are, so repeating the step adds none
                        ' twice.
                        theAssessments = BELMETEC.CALMEVIO.BELMETEC.AssessmentDB.getAllAssessmentsForProperty(wProperty.ThePropertyID)
                        For Each theAssessment As BELMETEC.CALMEVIO.BELMETEC.Assessment In theAssessments
                            Dim workAssessment As New BELMETEC.CALMEVIO.BELMETEC.Assessment
                            workAssessment = BELMETEC.CALMEVIO.BELMETEC.Assessment.GetAssessment(theAssessment.AssessmentID)

                            If BELMETEC.CALMEVIO.BELMETEC.AssessmentDB.CheckForAssessmentOnServer(workAssessment.AssessmentID) = False Then
                                BELMETEC.CALMEVIO.BELMETEC.AssessmentDB.insertAssessmentServer(workAssessment)
                                BELMETEC.CALMEVIO.BELMETEC.Assessment.UpdateFullAssessmentServer(workAssessment)

                                'Now add the refinements and damage items to the assessment:
                                Dim theRefinementCollection As New ArrayList
                                ' Refinements and damage items are copied only together with a
                                ' newly inserted assessment, each keyed to that assessment's ID.
                                theRefinementCollection = BELMETEC.CALMEVIO.BELMETEC.RefinementDB.getRefinements_AssessmentID(workAssessment.AssessmentID)
                                Dim theDamageItemCollection As New ArrayList
                                theDamageItemCollection = BELMETEC.CALMEVIO.BELMETEC.DamageItem.getDamageItems_AssessmentID(workAssessment.AssessmentID)
                                For Each theRefinement As BELMETEC.CALMEVIO.BELMETEC.Refinement In theRefinementCollection
                                    BELMETEC.CALMEVIO.BELMETEC.RefinementDB.insertRefinementOnServer(theRefinement, workAssessment.AssessmentID)
                                Next
                                For Each theDamageItem As BELMETEC.CALMEVIO.BELMETEC.DamageItem In theDamageItemCollection
                                    BELMETEC.CALMEVIO.BELMETEC.DamageItemDB.insertDamageItemOnServer(theDamageItem, workAssessment.AssessmentID)
                                Next
                            End If
                        Next
                        '-------------------------------------------------------------------------------------------------------------------

                    Else
                        'CancThis or anything not True does not allow this loop to Execute
                        skipCompleted = True
                    End If

                End If
            Catch ex As Exception
                ' Any exception from the save sequence is published with the form name, time,
                ' stack trace and source, then reported with this fixed message. The skipCompleted
                ' flag then blocks the custom-field save and the success message.
                Dim theInfo As New System.Collections.Specialized.NameValueCollection
                theInfo.Add("Form Name", Me.Name)
                theInfo.Add("Date / Time", Now)
                theInfo.Add("Stack Trace", ex.StackTrace)
                theInfo.Add("The Source", ex.Source)
                ErrorWriter.Publish(ex, theInfo)
                skipCompleted = True
                theMessage = New frmMessage
                theMessage.BannerText = "Assignments"
                theMessage.theMessage = "This Property is associated with an assignment already."
                theMessage.ShowDialog()
                theMessage.Close()
            End Try

            'This preassigns all the fields for the Property so that the Assignment Form only contains the Assessment information.
            If skipCompleted = False Then
                ' Custom fields are saved only after the property and assignment exist.
                ' SaveCustomFields can set skipCompleted itself, which then suppresses the success
                ' message below.
                SaveCustomFields()
            End If
            If skipCompleted = False Then
                theMessage = New frmMessage
                theMessage.BannerText = "Assignments"
                theMessage.theMessage = "Assignment Added."
                theMessage.ShowDialog()
                theMessage.Close()
            End If

            ' The form closes whether the save succeeded, was cancelled at the server prompt, or
            ' failed.
            Me.Close()

        Else
            ' Without an inspector nothing is saved and the form stays open.
            theMessage = New frmMessage
            theMessage.BannerText = "Assignments"
            theMessage.theMessage = "Please select an Inspector for this Assignment."
            theMessage.ShowDialog()
            theMessage.Close()
            Exit Sub

        End If
    End Sub

    ''' <summary>
    ''' Gives a new property starter values so its related records exist: blank text fields, an NFIP
    ''' ID, an adjustments record, a blank owner address and a zero square-foot record, all keyed to
    ''' ThePropertyID. Both save handlers call it on their new-property path, before the control
    ''' values are copied in.
    ''' </summary>
    Private Sub addPropertyDefaults()


        'Set any property information that is nessecary to load the property info and then update the property so that each table has at least one value:
        wProperty.Subdivision = ""
        wProperty.YearOfConstruction = ""
        wProperty.Datum = ""
        wProperty.FloorElevation = ""
        wProperty.ResidenceInformation = ""
        ' This StructureType is provisional; the caller replaces it right after for "Residential"
        ' and "Non Residential".
        wProperty.StructureType = cbStructureType.Text

        'Now lets add the NFIP defaults:
        wProperty.NFIPInfo.NFIPInfoID = Guid.NewGuid.ToString
        wProperty.NFIPInfo.PropertyID = wProperty.ThePropertyID

        'Now add the Property_Adjustments:
        Dim workAdjust As New BELMETEC.CALMEVIO.BELMETEC.Adjustments
        workAdjust.AdjustmentsID = Guid.NewGuid.ToString
        workAdjust.PropertyID = wProperty.ThePropertyID
        ' Every adjustment category starts at ID 1.
        workAdjust.ConveyanceID = 1
        workAdjust.FoundationID = 1
        workAdjust.HVACID = 1
        workAdjust.RoofingID = 1
        workAdjust.StoryID = 1
        workAdjust.SuperstructureID = 1
        workAdjust.SprinklerID = 1
        workAdjust.ExteriorFinishID = 1

        wProperty.TheAdjustments = workAdjust

        'Add the OwnerAddress:
        Dim workAddress As New BELMETEC.CALMEVIO.BELMETEC.OwnerAddress
        workAddress.OwnerAddressID = Guid.NewGuid.ToString
        workAddress.ThePropertyID = wProperty.ThePropertyID
        workAddress.AddressLine1 = ""
        workAddress.AddressLine2 = ""
        workAddress.AddressPhone = ""
        workAddress.CareOf = ""
        workAddress.City = ""
        ' The owner-address IDs 3255, 60 and 203 match the fallbacks the save handlers use when
        ' county, state or street suffix is not chosen.
        workAddress.CountyID = 3255
        workAddress.FirstName = ""
        workAddress.LastName = ""
        workAddress.SameChecked = 0
        workAddress.StateID = 60
        workAddress.StreetSuffixID = 203
        workAddress.Zip = ""

        wProperty.OwnerAddress = workAddress

        'Add Square Footage:
        Dim workFoot As New BELMETEC.CALMEVIO.BELMETEC.SquareFoot
        workFoot.SquareFootID = Guid.NewGuid.ToString
        workFoot.TotalSquareFoot = 0
        workFoot.PropertyID = wProperty.ThePropertyID

        wProperty.TheSquareFoot = workFoot

    End Sub

    ''' <summary>
    ''' Writes the values typed into the custom-field boxes for wProperty. Each WorkCustomFields
    ''' entry is matched to a box by comparing its name with the box caption, re-read by name and
    ''' given that box's text. A new property links every field to the property and its assignment.
    ''' An existing overwritable property links only fields it lacks, updates each value and adds
    ''' the assignment copy. Failures are published, show a message and set skipCompleted.
    ''' </summary>
    Private Sub SaveCustomFields()
        Try
            'The NewProperty should be set to True or False Depending on if this is an assignment on a new property or conductED ON ANT EXiSTING PROPERTY. 

            If NewProperty = "True" Then
                'Ensure ALL CustomFields are Added to the Property in Properties_CustomFields Table for each property
                For Each theCustomField As BELMETEC.CALMEVIO.BELMETEC.CustomField In WorkCustomFields
                    ' Starts as a blank CustomField and stays blank when the entry's name matches
                    ' none of the three captions.
                    Dim workCustomField As New BELMETEC.CALMEVIO.BELMETEC.CustomField
                    ' If two captions share a name, the later box's text wins, because each match
                    ' replaces workCustomField.
                    If gbCF1.Text = theCustomField.CustomField Then
                        workCustomField = BELMETEC.CALMEVIO.BELMETEC.CustomField.GetCustomFieldByName(gbCF1.Text)
                        workCustomField.theValue = tbCustomField1.Text
                    End If
                    If gbCF2.Text = theCustomField.CustomField Then
                        workCustomField = BELMETEC.CALMEVIO.BELMETEC.CustomField.GetCustomFieldByName(gbCF2.Text)
                        workCustomField.theValue = tbCustomField2.Text
                    End If
                    If gbCF3.Text = theCustomField.CustomField Then
                        workCustomField = BELMETEC.CALMEVIO.BELMETEC.CustomField.GetCustomFieldByName(gbCF3.Text)
                        workCustomField.theValue = tbCustomField3.Text
                    End If

                    ' The same field object is stored for the property and for its assignment, so
                    ' both start with the same value.
                    BELMETEC.CALMEVIO.BELMETEC.CustomField.AddCustomFieldForProperty(workCustomField, wProperty.ThePropertyID)
                    BELMETEC.CALMEVIO.BELMETEC.CustomField.AddCustomFieldForPropertyForAssignment(workCustomField, wProperty.ThePropertyID)
                Next
            Else
                'This is adding the CustomField that is unique to the CustomFieldGroup of Default Customfields that was SelectedIndex
                'in the ComboBox needs to be added to Properties_CustomFields and to Assignment_Properties_CustomFields.

                'Add the custom fields made unique by custom group to the SERVER tables.
                ' First check if we can even overwrite this property:
                If wProperty.IsOverwritable = True Then

                    'Round One, Take care of that custom Field if applicable
                    Dim tempCustomFieldCollection As New BELMETEC.CALMEVIO.BELMETEC.CustomFieldCollection
                    ' These are the fields already linked to this property, used below so a field
                    ' is not linked a second time.
                    tempCustomFieldCollection = BELMETEC.CALMEVIO.BELMETEC.CustomField.GetCustomFieldsForProperty(wProperty.ThePropertyID)

                    For Each theCustomField As BELMETEC.CALMEVIO.BELMETEC.CustomField In WorkCustomFields
                        ' IncCF stays True unless the field's CustomFieldID is already among the
                        ' property's linked fields.
                        Dim IncCF As Boolean = True
                        Dim workCustomField As New BELMETEC.CALMEVIO.BELMETEC.CustomField
                        If gbCF1.Text = theCustomField.CustomField Then
                            workCustomField = BELMETEC.CALMEVIO.BELMETEC.CustomField.GetCustomFieldByName(gbCF1.Text)
                            workCustomField.theValue = tbCustomField1.Text
                        End If
                        If gbCF2.Text = theCustomField.CustomField Then
                            workCustomField = BELMETEC.CALMEVIO.BELMETEC.CustomField.GetCustomFieldByName(gbCF2.Text)
                            workCustomField.theValue = tbCustomField2.Text
                        End If
                        If gbCF3.Text = theCustomField.CustomField Then
                            workCustomField = BELMETEC.CALMEVIO.BELMETEC.CustomField.GetCustomFieldByName(gbCF3.Text)
                            workCustomField.theValue = tbCustomField3.Text
                        End If

                        For Each tempCustomField As BELMETEC.CALMEVIO.BELMETEC.CustomField In tempCustomFieldCollection
                            If theCustomField.CustomFieldID = tempCustomField.CustomFieldID Then
                                IncCF = False
                                Exit For
                            End If
                        Next
                        ' A missing field is first linked using the WorkCustomFields entry and
                        ' then gets its value from the box. An already linked field only has its
                        ' value updated.
                        If IncCF Then
                            BELMETEC.CALMEVIO.BELMETEC.CustomField.AddCustomFieldForProperty(theCustomField, wProperty.ThePropertyID)
                            BELMETEC.CALMEVIO.BELMETEC.CustomField.updCustomFieldValue(workCustomField, wProperty.ThePropertyID)
                        Else
                            BELMETEC.CALMEVIO.BELMETEC.CustomField.updCustomFieldValue(workCustomField, wProperty.ThePropertyID)
                        End If

                        ' The assignment copy is added for every field in both cases.
                        BELMETEC.CALMEVIO.BELMETEC.CustomField.AddCustomFieldForPropertyForAssignment(workCustomField, wProperty.ThePropertyID)
                    Next
                End If
            End If


        Catch ex As Exception
            Dim theInfo As New System.Collections.Specialized.NameValueCollection
            theInfo.Add("Form Name", Me.Name)
            theInfo.Add("Date / Time", Now)
            theInfo.Add("Stack Trace", ex.StackTrace)
            theInfo.Add("The Source", ex.Source)
            ErrorWriter.Publish(ex, theInfo)
            ' By this point the caller has already saved the property and assignment; the flag
            ' only suppresses the success message.
            skipCompleted = True
            theMessage = New frmMessage
            theMessage.BannerText = "Assignments"
            theMessage.theMessage = "The custom field values could not be saved."
            theMessage.ShowDialog()
            theMessage.Close()

        End Try


    End Sub

    ''' <summary>
    ''' Returns "True" when the server has no property with this ID, so the caller may write it.
    ''' When one exists, the user is asked whether to overwrite, and the dialog's theResult text is
    ''' returned as it is; the caller continues only on "True". If the dialog throws, the exception
    ''' is published, the user is told the assignment was cancelled, skipCompleted is set and
    ''' "CancThis" is returned.
    ''' </summary>
    Private Function CheckForPropertyOnServer(ByVal sProperty As BELMETEC.CALMEVIO.BELMETEC.TheProperty) As String
        Dim contInsNewProperty As String = "True"
        Dim theProperty_Server As New BELMETEC.CALMEVIO.BELMETEC.TheProperty
        ' Whether the property is on the server is judged solely by the fetched object's
        ' ThePropertyID being Nothing or not.
        theProperty_Server = BELMETEC.CALMEVIO.BELMETEC.TheProperty.getThePropertyFromServer(sProperty.ThePropertyID)
        'Check to see if the property is on the server
        ' First check and see if this from the selected assignemt in their database is unique anddoes not exist on the server..
        '-select * from all Properties where ID = workingproperty.id on the Server.
        '-if null then ok to add property to server.
        '-if not null then there is a problem so exit wo doing anything.

        If Not theProperty_Server.ThePropertyID Is Nothing Then
            'Ask the user if they want to overlay the existing server assignment with the new assignment and property:
            theConfirm = New frmConfirmString()
            theConfirm.BannerText = "Property Conflict"
            theConfirm.theMessage = "This property exists on the server; this will overwrite the existing property information on the Server and may lead to conflicting property data. Do you wish to overwrite the property data?"
            theConfirm.bt1Text = "Overwrite Property Data"
            theConfirm.bt2Text = "Cancel Assignment"
            theConfirm.btNullText = "Cancel"

            Try

                theConfirm.ShowDialog()
                ' theResult is turned into text and returned. Any value other than "True" makes
                ' the caller skip the save and set skipCompleted.
                contInsNewProperty = theConfirm.theResult.ToString

                If contInsNewProperty = "Throw Error on purpose!" Then
                    theConfirm.Close()
                    theMessage = New frmMessage
                    theMessage.BannerText = "Assignments"
                    theMessage.theMessage = "Assignment Cancelled."
                    theMessage.ShowDialog()
                    skipCompleted = True
                    contInsNewProperty = "CancThis"
                End If

            Catch ex As Exception

                ' This catch publishes through ExceptionManager from the imported
                ' exception-management block, not through ErrorWriter.
                ExceptionManager.Publish(ex)
                theConfirm.Close()
                theMessage = New frmMessage
                theMessage.BannerText = "Assignments"
                theMessage.theMessage = "Assignment Cancelled."
                theMessage.ShowDialog()
                skipCompleted = True
                contInsNewProperty = "CancThis"
            End Try

            theConfirm.Close()

        End If
        Return contInsNewProperty

    End Function

    ''' <summary>
    ''' Reloads the MDI parent's status bar once the form is disposed, the same refresh
    ''' updateStatusBar triggers after each rename.
    ''' </summary>
    Private Sub frmNewAssignment_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        frmMDIParent.loadStatusBar()
    End Sub

    ''' <summary>
    ''' Each edit to the first address line renames the form and reloads the status bar through
    ''' updateStatusBar. The second address line and the street suffix do the same.
    ''' </summary>
    Private Sub tbAddressLine1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbAddressLine1.TextChanged
        updateStatusBar()
    End Sub

    Private Sub tbAddressLine2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbAddressLine2.TextChanged
        updateStatusBar()
    End Sub

    ''' <summary>
    ''' Can also be raised while Load binds the suffix list or selects a suffix, so updateStatusBar
    ''' may run before Load sets the form's name.
    ''' </summary>
    Private Sub cbStreetSuffix_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbStreetSuffix.SelectedIndexChanged
        updateStatusBar()
    End Sub

    Public Overloads Sub cbStreetSuffix_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbStreetSuffix.MouseWheel
        MyBase.OnMouseWheel(m)
        CType(m, HandledMouseEventArgs).Handled = True
    End Sub


    ''' <summary>
    ''' Visibility first changes after Load, when the form is shown. If the property selection was
    ''' cancelled, the form closes at that point.
    ''' </summary>
    Private Sub frmNewAssignment_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If doCanc Then
            Me.Close()
        End If
    End Sub

    Public Overloads Sub cbCounty_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbCounty.MouseWheel
        MyBase.OnMouseWheel(m)
        CType(m, HandledMouseEventArgs).Handled = True
    End Sub

    Public Overloads Sub cbStructureType_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbStructureType.MouseWheel
        MyBase.OnMouseWheel(m)
        CType(m, HandledMouseEventArgs).Handled = True
    End Sub

    Public Overloads Sub cbSuffix_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbSuffix.MouseWheel
        MyBase.OnMouseWheel(m)
        CType(m, HandledMouseEventArgs).Handled = True
    End Sub

    Public Overloads Sub cbFirmZone_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbFirmZone.MouseWheel
        MyBase.OnMouseWheel(m)
        CType(m, HandledMouseEventArgs).Handled = True
    End Sub

    Public Overloads Sub cbRegFloodway_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbRegFloodway.MouseWheel
        MyBase.OnMouseWheel(m)
        CType(m, HandledMouseEventArgs).Handled = True
    End Sub

    Public Overloads Sub cbInspectors_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbInspectors.MouseWheel
        MyBase.OnMouseWheel(m)
        CType(m, HandledMouseEventArgs).Handled = True
    End Sub

    ''' <summary>
    ''' Runs the same save sequence as btAssign_Click, but an inspector is optional. With the
    ''' placeholder selected, the assignment is stored with "Unassigned" as its inspector and no
    ''' server status update, for both new and existing properties. A structure type is still
    ''' required for a new property, and the form closes afterwards unless that check fails.
    ''' </summary>
    Private Sub btSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSave.Click
        If HistoricProperty Is Nothing And cbStructureType.Text = "Must Select One..." Then
            theMessage = New frmMessage
            theMessage.BannerText = "Assignments"
            theMessage.theMessage = "Please select a Structure Type."
            theMessage.ShowDialog()
            theMessage.Close()
            Exit Sub
        End If

        Dim LocalAssignmentID As String = tbLocalAssignmentID.Text
        Dim AssignmentID As String = Guid.NewGuid.ToString

        Dim tempPropAddress1 As String
        Dim tempPropAddress2 As String
        Dim tempStreetSuffix As String
        Dim tempCity As String
        Dim tempCounty As String 'this will be a countyID
        Dim tempState As String 'this will be a stateID
        Dim tempZip As String
        Dim tempFirstName As String
        Dim tempLastName As String
        Dim tempFloodWay As String  'this will be a FloodwayID
        Dim tempFirmZone As String  'this will be a FirmZoneID
        Dim tempFirmPanelNum As String
        Dim tempFIRMPanelDate As String
        Dim tempBFE As String
        Dim tempSuffix As String
        Dim tempComName As String
        Dim tempComID As String
        Dim tempLat As String
        Dim tempLong As String
        Dim tempLotNumber As String
        Dim tempParcelNumber As String
        Try

            ' Same new-property steps as btAssign_Click: defaults first, then control values, then
            ' local and server writes.
            If HistoricProperty Is Nothing Then
                addPropertyDefaults()
                If cbStructureType.Text = "Residential" Then
                    wProperty.ResidenceTypeID = 1
                    wProperty.StructureType = "Residential"
                ElseIf cbStructureType.Text = "Non Residential" Then
                    wProperty.StructureType = "NonResidential"
                End If
                'do not need code for the custom fields because this is a new Property

                tempParcelNumber = tbParcelNumber.Text
                tempLotNumber = tbLotNumber.Text
                tempLong = tbLongitude.Text
                tempLat = tbLatitude.Text

                tempFirstName = tbFirstName.Text
                tempLastName = tbLastName.Text
                tempPropAddress1 = tbAddressLine1.Text
                tempPropAddress2 = tbAddressLine2.Text
                'Since this was a MultiColumn ComboBox all values selected must be managed if the user did not actually change the combo box selection.

                If cbStreetSuffix.Text.Contains("Select") Then
                    tempStreetSuffix = 203
                Else
                    tempStreetSuffix = cbStreetSuffix.SelectedValue.ToString
                End If
                If cbCounty.Enabled = True Then
                    If cbCounty.Text.Contains("Select") Then
                        tempCounty = 3255 'Then they selected Other or didnt select a county this is for addresses that are not in the system.
                    Else
                        tempCounty = cbCounty.SelectedValue.ToString
                    End If
                Else
                    tempCounty = 3255
                End If

                If cbState.Text.Contains("Select") Then
                    tempState = 60 'Then the user didnt select a state, but you should not be able to save without selecting a state.
                Else
                    tempState = cbState.SelectedValue.ToString
                End If

                If tbZipCode.Text.Trim.Length < 1 Then
                    tempZip = ""
                Else
                    tempZip = tbZipCode.Text
                End If
                tempCity = tbCity.Text
                'This is the NFIP Section:

                tempFloodWay = cbRegFloodway.SelectedValue.ToString
                tempFirmZone = cbFirmZone.SelectedValue.ToString
                tempFirmPanelNum = tbFirmPanelNumber.Text
                tempFIRMPanelDate = cbDateOfFirmPanelNon.Value
                tempBFE = tbBFE.Text

                tempSuffix = cbSuffix.Text
                tempComName = tbCommunityName.Text
                tempComID = tbCommunityID.Text


                'Now set the property elements
                wProperty.Latitude = tempLat
                wProperty.Longitude = tempLong
                wProperty.LotNumber = tempLotNumber
                wProperty.ParcelNumber = tempParcelNumber
                wProperty.YearOfConstruction = tbYearOfConstruction.Text

                'This is making sure all the NFIP Info is filled in for wProperty
                wProperty.NFIPInfo.BaseFloodElevation = tempBFE
                wProperty.NFIPInfo.CommunityName = tempComName
                wProperty.NFIPInfo.CommunityNameID = tempComID
                wProperty.NFIPInfo.FirmPanelDate = tempFIRMPanelDate
                wProperty.NFIPInfo.FirmPanelNumber = tempFirmPanelNum
                wProperty.NFIPInfo.FirmZoneID = tempFirmZone
                wProperty.NFIPInfo.FloodWayID = tempFloodWay
                wProperty.NFIPInfo.Suffix = tempSuffix
                wProperty.NFIPInfo.PropertyID = wProperty.ThePropertyID


                'Now add the Property Address:
                wProperty.ThePropertyAddress.AddressLine1 = tempPropAddress1
                wProperty.ThePropertyAddress.AddressLine2 = tempPropAddress2
                wProperty.ThePropertyAddress.City = tempCity
                wProperty.ThePropertyAddress.CountyID = tempCounty
                wProperty.ThePropertyAddress.FirstName = tempFirstName
                wProperty.ThePropertyAddress.LastName = tempLastName
                wProperty.ThePropertyAddress.StateID = tempState
                wProperty.ThePropertyAddress.StreetSuffixID = tempStreetSuffix
                wProperty.ThePropertyAddress.Zip = tempZip
                wProperty.ThePropertyAddress.AddressPhone = ""
                wProperty.ThePropertyAddress.CellPhone = ""
                wProperty.ThePropertyAddress.ThePropertyAddressID = Guid.NewGuid.ToString
                wProperty.TheSquareFoot.SquareFootID = Guid.NewGuid.ToString
                wProperty.TheSquareFoot.TotalSquareFoot = 0
                wProperty.TheSquareFoot.PropertyID = wProperty.ThePropertyID

                wProperty.ThePropertyAddress.ThePropertyID = wProperty.ThePropertyID

                '
                'Call the Property Function wich will call the insert for the subtables:
                BELMETEC.CALMEVIO.BELMETEC.TheProperty.UpdateProperty(wProperty, Nothing)
                'Update the squarefootage: 
                BELMETEC.CALMEVIO.BELMETEC.SquareFoot.AddSquareFootForProperty(wProperty.TheSquareFoot, wProperty.ThePropertyID, "Property")
                'Now Add the property to the server:
                BELMETEC.CALMEVIO.BELMETEC.TheProperty.UpdatePropertyServer(wProperty, Nothing)
                'Update the squarefootage on the server: 
                BELMETEC.CALMEVIO.BELMETEC.SquareFootDB.AddSquareFootToServer(wProperty.TheSquareFoot)


                'Now create the Assignment:
                AssignmentID = Guid.NewGuid.ToString

                If cbInspectors.SelectedIndex > 0 Then
                    BELMETEC.CALMEVIO.BELMETEC.Assignment.AddNewAssignment(AssignmentID, cbInspectors.SelectedValue, wProperty.ThePropertyID, frmMDIParent.theDataBase.DataBaseID, LocalAssignmentID)
                    BELMETEC.CALMEVIO.BELMETEC.AssignmentStatusDB.updateStatusToMyServer(AssignmentID, 2, 1, Now, True)
                Else
                    ' With SelectedIndex 0, the "Select One" placeholder, the assignment is added
                    ' with "Unassigned" in place of an inspector ID.
                    BELMETEC.CALMEVIO.BELMETEC.Assignment.AddNewAssignment(AssignmentID, "Unassigned", wProperty.ThePropertyID, frmMDIParent.theDataBase.DataBaseID, LocalAssignmentID)
                End If


            Else
                'This happens when the for is NOT a new Property being added to the DataBase, but an existing Property that is Overwriteable getting the 
                'New assignment as an Estimate and Backlog Entry.

                Dim cont As String = "True"
                'Only do this the first time though:
                cont = CheckForPropertyOnServer(wProperty)

                ' As in btAssign_Click, any result other than "True" from CheckForPropertyOnServer
                ' skips the save and sets skipCompleted.
                If cont = "True" Then


                    tempParcelNumber = tbParcelNumber.Text
                    tempLotNumber = tbLotNumber.Text
                    tempLong = tbLongitude.Text
                    tempLat = tbLatitude.Text

                    tempFirstName = tbFirstName.Text
                    tempLastName = tbLastName.Text
                    tempPropAddress1 = tbAddressLine1.Text
                    tempPropAddress2 = tbAddressLine2.Text
                    'Since this was a MultiColumn ComboBox all values selected must be managed if the user did not actually change the combo box selection.

                    If cbStreetSuffix.Text.Contains("Select") Then
                        tempStreetSuffix = 203
                    Else
                        tempStreetSuffix = cbStreetSuffix.SelectedValue.ToString
                    End If
                    If cbCounty.Enabled = True Then
                        If cbCounty.Text.Contains("Select") Then
                            tempCounty = 3255 'Then they selected Other or didnt select a county this is for addresses that are not in the system.
                        Else
                            tempCounty = cbCounty.SelectedValue.ToString
                        End If
                    ElseIf wProperty.ThePropertyAddress.CountyID > 0 Then
                        tempCounty = wProperty.ThePropertyAddress.CountyID
                    Else
                        tempCounty = 3255
                    End If

                    If cbState.Text.Contains("Select") Then
                        tempState = 60 'Then the user didnt select a state, but you should not be able to save without selecting a state.
                    Else
                        tempState = cbState.SelectedValue.ToString
                    End If

                    If tbZipCode.Text.Trim.Length < 1 Then
                        tempZip = ""
                    Else
                        tempZip = tbZipCode.Text
                    End If
                    tempCity = tbCity.Text
                    'This is the NFIP Section:

                    tempFloodWay = cbRegFloodway.SelectedValue.ToString
                    tempFirmZone = cbFirmZone.SelectedValue.ToString
                    tempFirmPanelNum = tbFirmPanelNumber.Text
                    tempFIRMPanelDate = cbDateOfFirmPanelNon.Value
                    tempBFE = tbBFE.Text

                    tempSuffix = cbSuffix.Text
                    tempComName = tbCommunityName.Text
                    tempComID = tbCommunityID.Text


                    'Now set the property elements
                    wProperty.Latitude = tempLat
                    wProperty.Longitude = tempLong
                    wProperty.LotNumber = tempLotNumber
                    wProperty.ParcelNumber = tempParcelNumber

                    'This is making sure all the NFIP Info is filled in for wProperty
                    wProperty.NFIPInfo.BaseFloodElevation = tempBFE
                    wProperty.NFIPInfo.CommunityName = tempComName
                    wProperty.NFIPInfo.CommunityNameID = tempComID
                    wProperty.NFIPInfo.FirmPanelDate = tempFIRMPanelDate
                    wProperty.NFIPInfo.FirmPanelNumber = tempFirmPanelNum
                    wProperty.NFIPInfo.FirmZoneID = tempFirmZone
                    wProperty.NFIPInfo.FloodWayID = tempFloodWay
                    wProperty.NFIPInfo.Suffix = tempSuffix
                    wProperty.NFIPInfo.PropertyID = wProperty.ThePropertyID

                    'Now add the Property Address:
                    wProperty.ThePropertyAddress.AddressLine1 = tempPropAddress1
                    wProperty.ThePropertyAddress.AddressLine2 = tempPropAddress2
                    wProperty.ThePropertyAddress.City = tempCity
                    wProperty.ThePropertyAddress.CountyID = tempCounty
                    wProperty.ThePropertyAddress.FirstName = tempFirstName
                    wProperty.ThePropertyAddress.LastName = tempLastName
                    wProperty.ThePropertyAddress.StateID = tempState
                    wProperty.ThePropertyAddress.StreetSuffixID = tempStreetSuffix
                    wProperty.ThePropertyAddress.Zip = tempZip
                    wProperty.ThePropertyAddress.AddressPhone = ""
                    wProperty.ThePropertyAddress.CellPhone = ""

                    '--------------------------------------------------------------------
                    wProperty.ThePropertyAddress.ThePropertyID = wProperty.ThePropertyID
                    wProperty.OwnerAddress.ThePropertyID = wProperty.ThePropertyID
                    wProperty.TheSquareFoot.PropertyID = wProperty.ThePropertyID
                    '-----------------------------------------------------------------
                    'Update the property:
                    BELMETEC.CALMEVIO.BELMETEC.ThePropertyDB.deletePropertyFromServer(wProperty.ThePropertyID)
                    ' The server copy was removed on the line above; it is then re-added and
                    ' written from wProperty, in the same order as btAssign_Click.
                    BELMETEC.CALMEVIO.BELMETEC.TheProperty.AddBasePropertyInfoFromAssignment(wProperty)


                    'update the property only and the property full on the Server:
                    BELMETEC.CALMEVIO.BELMETEC.TheProperty.UpdateOnlyPropertyServer(wProperty, Nothing)
                    BELMETEC.CALMEVIO.BELMETEC.TheProperty.UpdateFullProperty(wProperty, Nothing)


                    'Now create the Assignment:
                    If cbInspectors.SelectedIndex > 0 Then
                        ' Unlike the matching path in btAssign_Click, this one checks the
                        ' inspector again and falls back to "Unassigned".
                        BELMETEC.CALMEVIO.BELMETEC.Assignment.AddNewAssignment(AssignmentID, cbInspectors.SelectedValue, wProperty.ThePropertyID, frmMDIParent.theDataBase.DataBaseID, LocalAssignmentID)
                        BELMETEC.CALMEVIO.BELMETEC.AssignmentStatusDB.updateStatusToMyServer(AssignmentID, 2, 1, Now, True)
                    Else
                        BELMETEC.CALMEVIO.BELMETEC.Assignment.AddNewAssignment(AssignmentID, "Unassigned", wProperty.ThePropertyID, frmMDIParent.theDataBase.DataBaseID, LocalAssignmentID)
                    End If


                    '----------------------------------------------------------------------------------------------
                    'Now Send the assessments on the property to the server.  
                    Dim theAssessments As New BELMETEC.CALMEVIO.BELMETEC.AssessmentCollection
                    theAssessments = BELMETEC.CALMEVIO.BELMETEC.AssessmentDB.getAllAssessmentsForProperty(wProperty.ThePropertyID)
                    For Each theAssessment As BELMETEC.CALMEVIO.BELMETEC.Assessment In theAssessments
                        Dim workAssessment As New BELMETEC.CALMEVIO.BELMETEC.Assessment
                        workAssessment = BELMETEC.CALMEVIO.BELMETEC.Assessment.GetAssessment(theAssessment.AssessmentID)

                        ' Assessments already on the server are skipped, so only missing ones and
                        ' their refinements and damage items are copied.
                        If BELMETEC.CALMEVIO.BELMETEC.AssessmentDB.CheckForAssessmentOnServer(workAssessment.AssessmentID) = False Then
                            BELMETEC.CALMEVIO.BELMETEC.AssessmentDB.insertAssessmentServer(workAssessment)
                            BELMETEC.CALMEVIO.BELMETEC.Assessment.UpdateFullAssessmentServer(workAssessment)

                            'Now add the refinements and damage items to the assessment:
                            Dim theRefinementCollection As New ArrayList
                            theRefinementCollection = BELMETEC.CALMEVIO.BELMETEC.RefinementDB.getRefinements_AssessmentID(workAssessment.AssessmentID)
                            Dim theDamageItemCollection As New ArrayList
                            theDamageItemCollection = BELMETEC.CALMEVIO.BELMETEC.DamageItem.getDamageItems_AssessmentID(workAssessment.AssessmentID)
                            For Each theRefinement As BELMETEC.CALMEVIO.BELMETEC.Refinement In theRefinementCollection
                                BELMETEC.CALMEVIO.BELMETEC.RefinementDB.insertRefinementOnServer(theRefinement, workAssessment.AssessmentID)
                            Next
                            For Each theDamageItem As BELMETEC.CALMEVIO.BELMETEC.DamageItem In theDamageItemCollection
                                BELMETEC.CALMEVIO.BELMETEC.DamageItemDB.insertDamageItemOnServer(theDamageItem, workAssessment.AssessmentID)
                            Next
                        End If
                    Next
                    '-------------------------------------------------------------------------------------------------------------------

                Else
                    'CancThis or anything not True does not allow this loop to Execute
                    skipCompleted = True
                End If

            End If
        Catch ex As Exception
            Dim theInfo As New System.Collections.Specialized.NameValueCollection
            theInfo.Add("Form Name", Me.Name)
            theInfo.Add("Date / Time", Now)
            theInfo.Add("Stack Trace", ex.StackTrace)
            theInfo.Add("The Source", ex.Source)
            ErrorWriter.Publish(ex, theInfo)
            skipCompleted = True
            theMessage = New frmMessage
            theMessage.BannerText = "Assignments"
            theMessage.theMessage = "This Property is associated with an assignment already."
            theMessage.ShowDialog()
            theMessage.Close()
        End Try

        'This preassigns all the fields for the Property so that the Assignment Form only contains the Assessment information.
        If skipCompleted = False Then
            SaveCustomFields()
        End If
        If skipCompleted = False Then
            theMessage = New frmMessage
            theMessage.BannerText = "Assignments"
            theMessage.theMessage = "Assignment Added."
            theMessage.ShowDialog()
            theMessage.Close()
        End If

        ' Closes even after a cancel or failure; only the structure-type check returns earlier
        ' with the form left open.
        Me.Close()
    End Sub

End Class
