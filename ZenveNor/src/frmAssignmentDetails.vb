' Shows and edits one assignment's property: owner name, address, parcel, year built, coordinates
' and flood details (community, FIRM panel, base flood elevation, zone, floodway), plus the date
' of each status the assignment has reached. On Load the lookup combos are bound first, so that
' loadAssignmentData can select stored IDs in them. The assignment is then read from the server or
' the local store, depending on the database type, and custom fields, status dates and the active
' status are loaded. setEdit uses ActiveStatus and IsOverwritable to lock the group boxes. Saving
' copies control values back into theAssignment and calls updateAssignment, while the assessment
' buttons open a residential or commercial assessment form and close this one.
Imports BELMETEC
Imports BELMETEC.CALMEVIO.BELMETEC
Imports Microsoft.ApplicationBlocks.ExceptionManagement
Imports System.Collections.Specialized

Public Class frmAssignmentDetails
    ''' <summary>
    ''' Must be set by the caller before the form is shown, because loadAssignmentData, loadStatus
    ''' and getActiveStatus all look the assignment up by this ID during Load.
    ''' </summary>
    Public AssignmentID As String
    Public InspectorID As String
    ''' <summary>
    ''' Replaced by the object that loadAssignmentData reads. If it is Nothing after that, the
    ''' assignment was not found and Load closes the form before anything reads wProperty.
    ''' </summary>
    Private theAssignment As New Assignment
    ''' <summary>
    ''' Read once at the start of Load. Only the exact text "Server" selects the server lookups in
    ''' loadAssignmentData and getActiveStatus; any other value uses the local ones.
    ''' </summary>
    Private theDataBaseType As String
    ''' <summary>
    ''' ID of the assignment's current status, filled by getActiveStatus. It stays 0 until then, so
    ''' anything that compares it must run after that call in Load. It drives setEdit, the
    ''' residential button caption and which assessment the residential button opens.
    ''' </summary>
    Private ActiveStatus As Integer
    ''' <summary>
    ''' Declared without a type, so it holds an Object reference; each custom field loader replaces
    ''' it with the collection it just displayed.
    ''' </summary>
    Private WorkCustomFields = New BELMETEC.CALMEVIO.BELMETEC.CustomFieldCollection
    ''' <summary>
    ''' A new GUID per window, put into the form's Name so that two detail windows for the same
    ''' address still get different names in the MDI status bar.
    ''' </summary>
    Private guidForToolStrip As String
    Private theMessage As frmMessage
    ''' <summary>
    ''' Set only by setEdit; the save handlers copy and store nothing unless it is True.
    ''' </summary>
    Private isEditable As Boolean
    ''' <summary>
    ''' The order is required: combos are bound before loadAssignmentData selects values in them,
    ''' status loads need theAssignment, doShowButtons needs ActiveStatus, and setEdit runs last so
    ''' it locks controls that are already filled.
    ''' </summary>
    Private Sub frmAssignmentDetails_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        theDataBaseType = DataBaseInfo.getDataBaseType.DataBaseType
        LoadStreetSuffix()
        LoadState()
        LoadCounty()
        LoadFloodWay()
        LoadFirmZone()
        loadAssignmentData()
        ' A missing assignment closes the form right away; the Return stops the rest of Load from
        ' dereferencing Nothing.
        If theAssignment Is Nothing Then
            Me.Close()
            Return
        End If
        LoadCustomFieldPanel()
        loadStatus()
        getActiveStatus()

        ' Only the exact text "Residential" counts as residential; every other structure type,
        ' including an empty one, keeps the non-residential button.
        If theAssignment.wProperty.StructureType = "Residential" Then
            btAssessmentToSDENon.Visible = False

        Else
            btAssessmentToSDERes.Visible = False
        End If
        If theAssignment.wProperty.IsOverwritable = False Then
            btSaveClose.Visible = False
        End If
        ' doShowButtons can make the matching button visible again on a Client database, so the
        ' inspector check below must come after it to have the final say.
        doShowButtons()
        'make sure user is assigned to the assignment otherwise can not open up assessments.
        Dim theInspector As New FieldInspector
        ' With no inspector signed in on the parent form, or an inspector other than the one
        ' assigned, both assessment buttons are hidden, whatever doShowButtons decided.
        theInspector = frmMDIParent.theFieldInspector
        If theInspector Is Nothing Then
            Me.btAssessmentToSDERes.Visible = False
            Me.btAssessmentToSDENon.Visible = False
        Else
            If theAssignment.FieldInspectorID <> theInspector.FieldInspectorID Then
                btAssessmentToSDENon.Visible = False
                btAssessmentToSDERes.Visible = False
            End If
        End If

        ' Runs after LoadCustomFieldPanel and overwrites its boxes with the property's own fields.
        ' If the property has 0 or more than 3 fields, no Case matches, and the automatic fields
        ' from the earlier call stay on screen.
        LoadCustomFieldPanelWithData()
        setEdit()
        ' Builds the window title from the two address lines and the selected suffix's text. For
        ' example, "12", "Main" and "St" give "12 Main St".
        Dim theName As String = tbAddressLine1.Text + " " + tbAddressLine2.Text + " " + StreetSuffix.getStreetSuffix(cbStreetSuffix.SelectedValue).StreetSuffix
        ' With all three parts empty the name is only spaces; Trim reduces that to length 0, so
        ' the fallback text is used.
        If theName.Trim.Length < 1 Then
            theName = "No Address Provided"
        End If

        guidForToolStrip = System.Guid.NewGuid.ToString()

        ' Gives a name such as "frmAssignmentDetails:<guid>:12 Main St". It is set before
        ' loadStatusBar is called, so the refresh sees the final name.
        Me.Name = ("frmAssignmentDetails:" + (guidForToolStrip + (":" + theName)))
        'add this form to the status bar.
        frmMDIParent.loadStatusBar()


    End Sub

    ''' <summary>
    ''' Lays out the property's custom fields in three fixed group boxes. One field goes in the
    ''' middle box alone. Two fields use the outer boxes and hide the middle one. Three fields fill
    ''' all boxes in collection order. Each box shows the field name as its caption and the value in
    ''' its text box, and its label reads "Unique for each property" only when IsUnique is True.
    ''' </summary>
    Private Sub LoadCustomFieldPanelWithData()
        Dim theCustomFields As BELMETEC.CALMEVIO.BELMETEC.CustomFieldCollection
        theCustomFields = New BELMETEC.CALMEVIO.BELMETEC.CustomFieldCollection
        theCustomFields = CustomField.GetCustomFieldsForProperty(Me.theAssignment.wProperty.ThePropertyID)
        Me.WorkCustomFields = theCustomFields

        Select Case theCustomFields.Count
            Case 1

                Me.gbCF1.Visible = False
                Me.gbCF3.Visible = False
                Me.gbCF2.Visible = True

                '1st
                Me.gbCF2.Text = theCustomFields.item(0).CustomField
                Me.tbCustomField2.Text = theCustomFields.item(0).theValue
                If theCustomFields.item(0).IsUnique = True Then
                    Me.lbCustomField2.Visible = True
                    Me.lbCustomField2.Text = "Unique for each property"
                Else
                    Me.lbCustomField2.Visible = False
                    Me.lbCustomField2.Text = ""
                End If
                Dim idx As Integer = 0
                For Each item As BELMETEC.CALMEVIO.BELMETEC.CustomField In theCustomFields
                    If item.CustomField = Me.gbCF2.Text Then
                        Exit For
                    End If
                    idx = idx + 1
                Next

            Case 2
                Me.gbCF1.Visible = True
                Me.gbCF3.Visible = True
                Me.gbCF2.Visible = False
                '1st
                Me.gbCF1.Text = theCustomFields.item(0).CustomField
                Me.tbCustomField1.Text = theCustomFields.item(0).theValue
                Me.gbCF1.Visible = True
                If theCustomFields.item(0).IsUnique = True Then
                    Me.lbCustomField1.Visible = True
                    Me.lbCustomField1.Text = "Unique for each property"
                Else
                    Me.lbCustomField1.Visible = False
                    Me.lbCustomField1.Text = ""
                End If
                Dim idx As Integer = 0
                For Each item As BELMETEC.CALMEVIO.BELMETEC.CustomField In theCustomFields
                    If item.CustomField = Me.gbCF1.Text Then
                        Exit For
                    End If
                    idx = idx + 1
                Next

                '2nd
                Me.gbCF3.Text = theCustomFields.item(1).CustomField
                Me.tbCustomField3.Text = theCustomFields.item(1).theValue
                Me.gbCF3.Visible = True
                If theCustomFields.item(1).IsUnique = True Then
                    Me.lbCustomField3.Visible = True
                    Me.lbCustomField3.Text = "Unique for each property"
                Else
                    Me.lbCustomField3.Visible = False
                    Me.lbCustomField3.Text = ""
                End If
                Dim idx3 As Integer = 0
                For Each item As BELMETEC.CALMEVIO.BELMETEC.CustomField In theCustomFields
                    If item.CustomField = Me.gbCF3.Text Then
                        Exit For
                    End If
                    idx3 = idx3 + 1
                Next


            ' Unlike Cases 1 and 2, this case hides nothing first; each of the three blocks makes
            ' its own box visible.
            Case 3
                '1st
                Me.gbCF1.Text = theCustomFields.item(0).CustomField
                Me.tbCustomField1.Text = theCustomFields.item(0).theValue
                Me.gbCF1.Visible = True
                If theCustomFields.item(0).IsUnique = True Then
                    Me.lbCustomField1.Visible = True
                    Me.lbCustomField1.Text = "Unique for each property"
                Else
                    Me.lbCustomField1.Visible = False
                    Me.lbCustomField1.Text = ""
                End If
                Dim idx As Integer = 0
                For Each item As BELMETEC.CALMEVIO.BELMETEC.CustomField In theCustomFields
                    If item.CustomField = Me.gbCF1.Text Then
                        Exit For
                    End If
                    idx = idx + 1
                Next

                '2nd
                Me.gbCF2.Text = theCustomFields.item(1).CustomField
                Me.tbCustomField2.Text = theCustomFields.item(1).theValue
                Me.gbCF2.Visible = True
                If theCustomFields.item(1).IsUnique = True Then
                    Me.lbCustomField2.Visible = True
                    Me.lbCustomField2.Text = "Unique for each property"
                Else
                    Me.lbCustomField2.Visible = False
                    Me.lbCustomField2.Text = ""
                End If
                Dim idx2 As Integer = 0
                For Each item As BELMETEC.CALMEVIO.BELMETEC.CustomField In theCustomFields
                    If item.CustomField = Me.gbCF2.Text Then
                        Exit For
                    End If
                    idx2 = idx2 + 1
                Next

                '3rd
                Me.gbCF3.Text = theCustomFields.item(2).CustomField
                Me.tbCustomField3.Text = theCustomFields.item(2).theValue
                Me.gbCF3.Visible = True
                If theCustomFields.item(2).IsUnique = True Then
                    Me.lbCustomField3.Visible = True
                    Me.lbCustomField3.Text = "Unique for each property"
                Else
                    Me.lbCustomField3.Visible = False
                    Me.lbCustomField3.Text = ""
                End If
                Dim idx3 As Integer = 0
                For Each item As BELMETEC.CALMEVIO.BELMETEC.CustomField In theCustomFields
                    If item.CustomField = Me.gbCF3.Text Then
                        Exit For
                    End If
                    idx3 = idx3 + 1
                Next
        End Select
    End Sub
    Private Sub setEdit()
        'this will enable or disable control based on the status of the Assignment
        isEditable = True
        ' On a Client database, statuses 1 to 3 stay editable and 4 and above are locked; on any
        ' other type, the limit is 2. For example, ActiveStatus 3 is editable on Client but locked
        ' on Server.
        If frmMDIParent.theDataBase.DataBaseType = "Client" Then
            'have to be greater than acknowledged in status' 
            If ActiveStatus > 3 Then
                isEditable = False
            End If
        Else
            If ActiveStatus > 2 Then
                isEditable = False
            End If
        End If
        ' A property that may not be overwritten is locked whatever its status; Load has already
        ' hidden the save button for it.
        If theAssignment.wProperty.IsOverwritable = False Then
            isEditable = False
        End If

        ' Only group boxes placed directly on the form are disabled, which also disables every
        ' control inside them. Controls sitting directly on the form stay enabled.
        If Not isEditable Then
            For Each c As Control In Me.Controls
                If Not TypeOf c Is Button Then
                    If TypeOf c Is GroupBox Then
                        ' The group box is matched by its caption text, so renaming the "Actions"
                        ' box in the designer would lock it as well.
                        If c.Text <> "Actions" Then
                            c.Enabled = False
                        End If
                    End If
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Has an effect only on a Client database, where it shows the assessment button that matches
    ''' the structure type. On other types, the buttons keep the visibility Load gave them.
    ''' </summary>
    Private Sub doShowButtons()
        If frmMDIParent.theDataBase.DataBaseType = "Client" Then
            If (theAssignment.wProperty.StructureType = "Residential") Then
                btAssessmentToSDERes.Visible = True
                ' Above status 3 the residential click handler opens the existing assessment, so
                ' the caption is changed to match.
                If ActiveStatus > 3 Then
                    btAssessmentToSDERes.Text = "Open Current Assessment"
                End If
            Else
                btAssessmentToSDENon.Visible = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' StreetSuffixID is the ValueMember, so SelectedValue reads and writes suffix IDs, which is
    ''' what loadAssignmentData and the save handler use.
    ''' </summary>
    Private Sub LoadStreetSuffix()
        Dim StreetSuffixes As New StreetSuffixCollection
        StreetSuffixes = BELMETEC.CALMEVIO.BELMETEC.StreetSuffix.getStreetSuffixes
        Dim ssCollection As New StreetSuffixCollection
        ssCollection = StreetSuffix.getStreetSuffixes
        With cbStreetSuffix
            .DataSource = StreetSuffixes
            .DisplayMember = "StreetSuffix"
            .ValueMember = "StreetSuffixID"
        End With
    End Sub
    ''' <summary>
    ''' Binding a data source selects the first state, which raises SelectedIndexChanged; at index 0
    ''' the handler leaves the county list empty and disabled.
    ''' </summary>
    Private Sub LoadState()
        Dim StateCollection As New StateCollection
        StateCollection = BELMETEC.CALMEVIO.BELMETEC.State.getStates
        Dim States As New StateCollection

        States = State.getStates
        With cbState
            .DataSource = StateCollection
            .DisplayMember = "State"
            .ValueMember = "StateID"
        End With
    End Sub
    ''' <summary>
    ''' The county list starts disabled and is filled only through reloadCounties, after a state
    ''' past the first entry is selected.
    ''' </summary>
    Private Sub LoadCounty()
        cbCounty.Enabled = False
    End Sub
    ''' <summary>
    ''' Builds a new list without the entries whose FloodWayID is 5. A stored ID of 5 therefore
    ''' cannot be selected, and loadAssignmentData then clears the selection.
    ''' </summary>
    Private Sub LoadFloodWay()
        Dim FloodWayCollection As New FloodWayTypeCollection
        Dim FloodWays As New FloodWayTypeCollection
        FloodWays = FloodWayType.getAllFloodWayTypes
        For Each fw As FloodWayType In FloodWays

            If fw.FloodWayID <> 5 Then
                FloodWayCollection.add(fw)
            End If

        Next
        With cbRegFloodway
            .DataSource = FloodWayCollection
            .DisplayMember = "FloodWay"
            .ValueMember = "FloodWayID"
        End With
    End Sub

    Private Sub LoadFirmZone()
        Dim FirmZoneCollection As New FirmZoneCollection
        FirmZoneCollection = FirmZone.getAllFirmZones
        With Me.cbFirmZone
            .DataSource = FirmZoneCollection
            .DisplayMember = "FirmZone"
            .ValueMember = "FirmZoneID"
        End With
    End Sub

    ''' <summary>
    ''' Same layout rules as LoadCustomFieldPanelWithData, fed by getAutomaticCustomFields. It runs
    ''' first, so its boxes remain only when the property-specific list has no matching count.
    ''' </summary>
    Private Sub LoadCustomFieldPanel()

        Dim theCustomFields As BELMETEC.CALMEVIO.BELMETEC.CustomFieldCollection
        theCustomFields = New BELMETEC.CALMEVIO.BELMETEC.CustomFieldCollection
        theCustomFields = CustomField.getAutomaticCustomFields()
        Me.WorkCustomFields = theCustomFields

        Select Case theCustomFields.Count
            Case 1

                Me.gbCF1.Visible = False
                Me.gbCF3.Visible = False
                Me.gbCF2.Visible = True

                '1st
                Me.gbCF2.Text = theCustomFields.item(0).CustomField
                Me.tbCustomField2.Text = theCustomFields.item(0).theValue
                If theCustomFields.item(0).IsUnique = True Then
                    Me.lbCustomField2.Visible = True
                    Me.lbCustomField2.Text = "Unique for each property"
                Else
                    Me.lbCustomField2.Visible = False
                    Me.lbCustomField2.Text = ""
                End If
                Dim idx As Integer = 0
                For Each item As BELMETEC.CALMEVIO.BELMETEC.CustomField In theCustomFields
                    If item.CustomField = Me.gbCF2.Text Then
                        Exit For
                    End If
                    idx = idx + 1
                Next

            Case 2
                Me.gbCF1.Visible = True
                Me.gbCF3.Visible = True
                Me.gbCF2.Visible = False
                '1st
                Me.gbCF1.Text = theCustomFields.item(0).CustomField
                Me.tbCustomField1.Text = theCustomFields.item(0).theValue
                Me.gbCF1.Visible = True
                If theCustomFields.item(0).IsUnique = True Then
                    Me.lbCustomField1.Visible = True
                    Me.lbCustomField1.Text = "Unique for each property"
                Else
                    Me.lbCustomField1.Visible = False
                    Me.lbCustomField1.Text = ""
                End If
                Dim idx As Integer = 0
                For Each item As BELMETEC.CALMEVIO.BELMETEC.CustomField In theCustomFields
                    If item.CustomField = Me.gbCF1.Text Then
                        Exit For
                    End If
                    idx = idx + 1
                Next

                '2nd
                Me.gbCF3.Text = theCustomFields.item(1).CustomField
                Me.tbCustomField3.Text = theCustomFields.item(1).theValue
                Me.gbCF3.Visible = True
                If theCustomFields.item(1).IsUnique = True Then
                    Me.lbCustomField3.Visible = True
                    Me.lbCustomField3.Text = "Unique for each property"
                Else
                    Me.lbCustomField3.Visible = False
                    Me.lbCustomField3.Text = ""
                End If
                Dim idx3 As Integer = 0
                For Each item As BELMETEC.CALMEVIO.BELMETEC.CustomField In theCustomFields
                    If item.CustomField = Me.gbCF3.Text Then
                        Exit For
                    End If
                    idx3 = idx3 + 1
                Next


            Case 3
                '1st
                Me.gbCF1.Text = theCustomFields.item(0).CustomField
                Me.tbCustomField1.Text = theCustomFields.item(0).theValue
                Me.gbCF1.Visible = True
                If theCustomFields.item(0).IsUnique = True Then
                    Me.lbCustomField1.Visible = True
                    Me.lbCustomField1.Text = "Unique for each property"
                Else
                    Me.lbCustomField1.Visible = False
                    Me.lbCustomField1.Text = ""
                End If
                Dim idx As Integer = 0
                For Each item As BELMETEC.CALMEVIO.BELMETEC.CustomField In theCustomFields
                    If item.CustomField = Me.gbCF1.Text Then
                        Exit For
                    End If
                    idx = idx + 1
                Next

                '2nd
                Me.gbCF2.Text = theCustomFields.item(1).CustomField
                Me.tbCustomField2.Text = theCustomFields.item(1).theValue
                Me.gbCF2.Visible = True
                If theCustomFields.item(1).IsUnique = True Then
                    Me.lbCustomField2.Visible = True
                    Me.lbCustomField2.Text = "Unique for each property"
                Else
                    Me.lbCustomField2.Visible = False
                    Me.lbCustomField2.Text = ""
                End If
                Dim idx2 As Integer = 0
                For Each item As BELMETEC.CALMEVIO.BELMETEC.CustomField In theCustomFields
                    If item.CustomField = Me.gbCF2.Text Then
                        Exit For
                    End If
                    idx2 = idx2 + 1
                Next

                '3rd
                Me.gbCF3.Text = theCustomFields.item(2).CustomField
                Me.tbCustomField3.Text = theCustomFields.item(2).theValue
                Me.gbCF3.Visible = True
                If theCustomFields.item(2).IsUnique = True Then
                    Me.lbCustomField3.Visible = True
                    Me.lbCustomField3.Text = "Unique for each property"
                Else
                    Me.lbCustomField3.Visible = False
                    Me.lbCustomField3.Text = ""
                End If
                Dim idx3 As Integer = 0
                For Each item As BELMETEC.CALMEVIO.BELMETEC.CustomField In theCustomFields
                    If item.CustomField = Me.gbCF3.Text Then
                        Exit For
                    End If
                    idx3 = idx3 + 1
                Next

        End Select
    End Sub
    Private Sub loadStatus()
        'this procedure will load the existing status on the legal side of of the assignment
        Dim theAssignmentStatuses As New AssignmentStatusCollection
        ' Each status record fills the date box for its ID; IDs outside 1 to 6 are ignored. If an
        ' ID appears more than once, the last record in the collection sets the box. Dates use the
        ' current culture's short date format.
        theAssignmentStatuses = AssignmentStatus.getAllStatuses_Assignment(AssignmentID, frmMDIParent.theDataBase.DataBaseType)
        For Each status As AssignmentStatus In theAssignmentStatuses
            Select Case status.AssignmentStatusID
                Case 1 'Pending
                    tbDateCreated.Text = status.StatusDate.ToShortDateString
                Case 2 ' assigned Date needs to check Status History
                    tbAssignedDate.Text = status.StatusDate.ToShortDateString

                    Dim theIns As New FieldInspector
                    ' The local inspector record is tried first. When its ID comes back Nothing,
                    ' the server is asked instead, and any exception from that call is swallowed,
                    ' so the box shows whatever name the local lookup returned.
                    theIns = FieldInspector.getFieldInspector(theAssignment.FieldInspectorID)
                    If theIns.FieldInspectorID Is Nothing Then
                        Try
                            theIns = FieldInspector.getFieldInspectorFromServer(theAssignment.FieldInspectorID)
                        Catch ex As Exception

                        End Try

                    End If
                    tbAssignedInspector.Text = theIns.FieldInspectorName

                Case 3 ' Acknowledged 
                    tbAcknowledgedDate.Text = status.StatusDate.ToShortDateString
                Case 4 'Assessment Start  Date
                    tbAssessmentStartDate.Text = status.StatusDate.ToShortDateString
                Case 5 ' Assessment Complete
                    tbAssessmentCompleteDate.Text = status.StatusDate.ToShortDateString
                Case 6 'Received  Received Notice of Completion
                    tbReceivedDate.Text = status.StatusDate.ToShortDateString
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Picks the lookup by theDataBaseType, while setEdit and doShowButtons test
    ''' frmMDIParent.theDataBase.DataBaseType; both read the same DataBaseType setting through
    ''' different objects.
    ''' </summary>
    Private Sub getActiveStatus()
        Dim theActiveStatus As New AssignmentStatus
        If theDataBaseType = "Server" Then
            theActiveStatus = AssignmentStatus.getActiveStatusServer(AssignmentID)
            Me.ActiveStatus = theActiveStatus.AssignmentStatusID
        Else
            theActiveStatus = AssignmentStatus.getActiveStatus(AssignmentID)
            Me.ActiveStatus = theActiveStatus.AssignmentStatusID
        End If
    End Sub

    Private Sub cbState_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Index 0, the first state in the list, loads no counties here, just as in
        ' cbState_SelectedIndexChanged1.
        If cbState.SelectedIndex > 0 Then
            cbCounty.Enabled = True
            Dim CountyCollection As New CountyCollection
            CountyCollection = County.getCountyByStateID(cbState.SelectedValue)
            With cbCounty
                .DataSource = CountyCollection
                .DisplayMember = "County"
                .ValueMember = "CountyID"
            End With
        End If
    End Sub

    ''' <summary>
    ''' Fills every property control from the assignment read from the server or the local store.
    ''' Missing street suffix, state and county IDs (0 or less) fall back to the fixed IDs 203, 60
    ''' and 3252. Nothing is filled when the lookup returns Nothing, and Load then closes the form.
    ''' </summary>
    Private Sub loadAssignmentData()
        If theDataBaseType = "Server" Then
            Me.theAssignment = BELMETEC.CALMEVIO.BELMETEC.Assignment.getAssignmentFromServer(Me.AssignmentID)
            If theAssignment IsNot Nothing Then
                tbFirstName.Text = theAssignment.wProperty.ThePropertyAddress.FirstName
                tbLastName.Text = theAssignment.wProperty.ThePropertyAddress.LastName
                tbAddressLine1.Text = theAssignment.wProperty.ThePropertyAddress.AddressLine1
                tbAddressLine2.Text = theAssignment.wProperty.ThePropertyAddress.AddressLine2

                If theAssignment.wProperty.ThePropertyAddress.StreetSuffixID > 0 Then
                    cbStreetSuffix.SelectedValue = theAssignment.wProperty.ThePropertyAddress.StreetSuffixID
                Else
                    cbStreetSuffix.SelectedValue = 203
                End If

                tbCity.Text = theAssignment.wProperty.ThePropertyAddress.City
                If theAssignment.wProperty.ThePropertyAddress.StateID > 0 Then
                    ' Setting the state raises cbState.SelectedIndexChanged, whose handler reloads
                    ' counties for any index above 0, so the county list is filled before the
                    ' county ID is selected.
                    cbState.SelectedValue = theAssignment.wProperty.ThePropertyAddress.StateID
                Else
                    cbState.SelectedValue = 60
                End If
                If theAssignment.wProperty.ThePropertyAddress.CountyID > 0 Then
                    cbCounty.SelectedValue = theAssignment.wProperty.ThePropertyAddress.CountyID
                Else
                    cbCounty.SelectedValue = 3252
                End If
                tbZipCode.Text = theAssignment.wProperty.ThePropertyAddress.Zip
                tbParcelNumber.Text = theAssignment.wProperty.ParcelNumber
                tbLotNumber.Text = theAssignment.wProperty.LotNumber
                tbYearOfConstruction.Text = theAssignment.wProperty.YearOfConstruction
                tbLongitude.Text = theAssignment.wProperty.Longitude
                tbLatitude.Text = theAssignment.wProperty.Latitude
                tbCommunityID.Text = theAssignment.wProperty.NFIPInfo.CommunityNameID
                tbCommunityName.Text = theAssignment.wProperty.NFIPInfo.CommunityName
                tbFirmPanelNumber.Text = theAssignment.wProperty.NFIPInfo.FirmPanelNumber
                tbBFE.Text = theAssignment.wProperty.NFIPInfo.BaseFloodElevation
                cbSuffix.Text = theAssignment.wProperty.NFIPInfo.Suffix
                cbFirmZone.SelectedValue = theAssignment.wProperty.NFIPInfo.FirmZoneID
                ' When the stored panel date equals the literal 1/1/1753, the picker keeps its
                ' current value. Saving still writes the picker's value back.
                If theAssignment.wProperty.NFIPInfo.FirmPanelDate <> "1/1/1753" Then
                    cbDateOfFirmPanelNon.Value = theAssignment.wProperty.NFIPInfo.FirmPanelDate
                End If
                cbRegFloodway.SelectedValue = theAssignment.wProperty.NFIPInfo.FloodWayID

                'step 2 
                Dim customFields = New BELMETEC.CALMEVIO.BELMETEC.CustomFieldCollection

            End If
        Else
            Me.theAssignment = BELMETEC.CALMEVIO.BELMETEC.Assignment.getAssignment(Me.AssignmentID)

            If theAssignment IsNot Nothing Then

                tbFirstName.Text = theAssignment.wProperty.ThePropertyAddress.FirstName
                tbLastName.Text = theAssignment.wProperty.ThePropertyAddress.LastName
                tbAddressLine1.Text = theAssignment.wProperty.ThePropertyAddress.AddressLine1
                tbAddressLine2.Text = theAssignment.wProperty.ThePropertyAddress.AddressLine2

                If theAssignment.wProperty.ThePropertyAddress.StreetSuffixID > 0 Then
                    cbStreetSuffix.SelectedValue = theAssignment.wProperty.ThePropertyAddress.StreetSuffixID
                Else
                    cbStreetSuffix.SelectedValue = 203
                End If

                tbCity.Text = theAssignment.wProperty.ThePropertyAddress.City
                If theAssignment.wProperty.ThePropertyAddress.StateID > 0 Then
                    cbState.SelectedValue = theAssignment.wProperty.ThePropertyAddress.StateID
                    ' Reloads the county list for the state that was just selected, so the county
                    ' ID set below can be found in it.
                    reloadCounties()
                Else
                    cbState.SelectedValue = 60
                End If
                If theAssignment.wProperty.ThePropertyAddress.CountyID > 0 Then
                    cbCounty.SelectedValue = theAssignment.wProperty.ThePropertyAddress.CountyID
                Else
                    cbCounty.SelectedValue = 3252
                End If
                tbZipCode.Text = theAssignment.wProperty.ThePropertyAddress.Zip
                tbParcelNumber.Text = theAssignment.wProperty.ParcelNumber
                tbLotNumber.Text = theAssignment.wProperty.LotNumber
                tbYearOfConstruction.Text = theAssignment.wProperty.YearOfConstruction
                tbLongitude.Text = theAssignment.wProperty.Longitude
                tbLatitude.Text = theAssignment.wProperty.Latitude
                tbCommunityID.Text = theAssignment.wProperty.NFIPInfo.CommunityNameID
                tbCommunityName.Text = theAssignment.wProperty.NFIPInfo.CommunityName
                tbFirmPanelNumber.Text = theAssignment.wProperty.NFIPInfo.FirmPanelNumber
                tbBFE.Text = theAssignment.wProperty.NFIPInfo.BaseFloodElevation
                cbSuffix.Text = theAssignment.wProperty.NFIPInfo.Suffix
                cbFirmZone.SelectedValue = theAssignment.wProperty.NFIPInfo.FirmZoneID
                If theAssignment.wProperty.NFIPInfo.FirmPanelDate <> "1/1/1753" Then
                    cbDateOfFirmPanelNon.Value = theAssignment.wProperty.NFIPInfo.FirmPanelDate
                End If

                cbRegFloodway.SelectedValue = theAssignment.wProperty.NFIPInfo.FloodWayID

                'step 2 
                Dim customFields = New BELMETEC.CALMEVIO.BELMETEC.CustomFieldCollection

            End If

        End If
        ' Binding fills the floodway combo and selects its first entry. If the stored ID is not in
        ' the list, the first entry would still be shown, so the selection is cleared instead. For
        ' example, stored ID 5 is left out by LoadFloodWay, so SelectedValue stays at the first
        ' entry's ID, the test fails, and the index becomes -1. btSaveClose_Click then keeps the
        ' stored FloodWayID.
        If theAssignment IsNot Nothing AndAlso CType(cbRegFloodway.SelectedValue, Integer) <> theAssignment.wProperty.NFIPInfo.FloodWayID Then
            cbRegFloodway.SelectedIndex = -1
        End If
    End Sub
    ''' <summary>
    ''' DataSource is cleared before Items.Clear, because WinForms refuses to change the Items of a
    ''' data-bound ComboBox. The list is rebuilt from the currently selected state, so a state must
    ''' already be selected.
    ''' </summary>
    Private Sub reloadCounties()
        cbCounty.DataSource = Nothing
        cbCounty.Items.Clear()

        cbCounty.Enabled = True
        Dim CountyCollection As New CountyCollection
        CountyCollection = County.getCountyByStateID(Me.cbState.SelectedValue)
        With cbCounty

            .DataSource = CountyCollection
            .DisplayMember = "County"
            .ValueMember = "CountyID"
        End With
    End Sub

    Private Sub frmAssignmentDetails_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        'this will remove this form from the status bar

        frmMDIParent.loadStatusBar()
    End Sub
    ''' <summary>
    ''' Copies the same fields and saves the same way as btSaveClose_Click, except that FloodWayID
    ''' is always taken from the combo. An empty floodway selection therefore converts Nothing to 0.
    ''' </summary>
    Private Sub btSaveClose_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If isEditable Then
            theAssignment.wProperty.ThePropertyAddress.FirstName = tbFirstName.Text.Trim
            theAssignment.wProperty.ThePropertyAddress.LastName = tbLastName.Text.Trim
            theAssignment.wProperty.ThePropertyAddress.AddressLine1 = tbAddressLine1.Text.Trim
            theAssignment.wProperty.ThePropertyAddress.AddressLine2 = tbAddressLine2.Text.Trim
            theAssignment.wProperty.ThePropertyAddress.StreetSuffixID = CType(cbStreetSuffix.SelectedValue, Integer)
            theAssignment.wProperty.ThePropertyAddress.City = tbCity.Text.Trim
            theAssignment.wProperty.ThePropertyAddress.CountyID = CType(cbCounty.SelectedValue, Integer)
            theAssignment.wProperty.ThePropertyAddress.StateID = CType(cbState.SelectedValue, Integer)
            theAssignment.wProperty.ThePropertyAddress.Zip = tbZipCode.Text.Trim

            theAssignment.wProperty.ParcelNumber = tbParcelNumber.Text.Trim
            theAssignment.wProperty.LotNumber = tbLotNumber.Text.Trim
            theAssignment.wProperty.YearOfConstruction = tbYearOfConstruction.Text.Trim
            theAssignment.wProperty.Longitude = tbLongitude.Text.Trim
            theAssignment.wProperty.Latitude = tbLatitude.Text.Trim

            theAssignment.wProperty.NFIPInfo.CommunityName = tbCommunityName.Text.Trim
            theAssignment.wProperty.NFIPInfo.CommunityNameID = tbCommunityID.Text.Trim
            theAssignment.wProperty.NFIPInfo.FirmPanelNumber = tbFirmPanelNumber.Text.Trim
            theAssignment.wProperty.NFIPInfo.BaseFloodElevation = tbBFE.Text.Trim
            theAssignment.wProperty.NFIPInfo.Suffix = cbSuffix.Text

            theAssignment.wProperty.NFIPInfo.FirmZoneID = CType(cbFirmZone.SelectedValue, Integer)
            theAssignment.wProperty.NFIPInfo.FirmPanelDate = cbDateOfFirmPanelNon.Value
            theAssignment.wProperty.NFIPInfo.FloodWayID = CType(cbRegFloodway.SelectedValue, Integer)
            Dim resultMessage As String = "Your changes have been saved."
            Try
                BELMETEC.CALMEVIO.BELMETEC.Assignment.updateAssignment(theAssignment, frmMDIParent.theDataBase.DataBaseType)
            Catch ex As Exception
                ' Any exception from updateAssignment, whatever its cause, swaps in this message
                ' and publishes the exception with the form name, time, stack trace and source.
                resultMessage = "There was a connectectivity with the 'Server' database, please verifiy your changes."

                Dim theError As New NameValueCollection()
                theError.Add("Form Name", Me.Name)
                theError.Add("Date / Time", Now)
                theError.Add("Stack Trace", ex.StackTrace)
                theError.Add("The Source", ex.Source)
                ErrorWriter.Publish(ex, theError)

            End Try
            Dim formOrigin As New Point(0, 0)
            Dim screenLocation As Point = Me.PointToScreen(formOrigin)


            Dim xloc As Integer = ((screenLocation.X + ((Me.Width / 2) - 150)))
            Dim yloc As Integer = ((screenLocation.Y + ((Me.Height / 2) - 150)))
            Dim loc As New Point(xloc, yloc)

            theMessage = New frmMessage

            theMessage.BannerText = "Assignment Details"
            theMessage.theMessage = resultMessage
            theMessage.ShowDialog()
            theMessage.Location = loc
        End If

        MyClass.Close()
    End Sub

    ''' <summary>
    ''' Same steps as btAssessmentToSDERes_Click: passes the property and assignment, then opens the
    ''' existing assessment when ActiveStatus is above 3.
    ''' </summary>
    Private Sub btAssessmentToSDERes_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim assessmentForm As New frmNewResidential
        assessmentForm.PropertyID = theAssignment.wProperty.ThePropertyID
        assessmentForm.MdiParent = frmMDIParent
        assessmentForm.TheAssignment = theAssignment
        If ActiveStatus > 3 Then
            assessmentForm.AssessmentID = theAssignment.AssessmentID
            assessmentForm.RelateAssignment = False
        Else

            assessmentForm.RelateAssignment = True
        End If

        assessmentForm.Show()
        Me.Close()
    End Sub


    ''' <summary>
    ''' Index 0 and -1 both empty and disable the county list. So selecting the first state, or
    ''' clearing the state, removes any county choice; CType then saves CountyID 0.
    ''' </summary>
    Private Sub cbState_SelectedIndexChanged1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbState.SelectedIndexChanged
        If cbState.SelectedIndex > 0 Then
            reloadCounties()
        Else
            cbCounty.DataSource = Nothing
            cbCounty.Items.Clear()
            cbCounty.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The same handler is used for each read-only status box below: focus moves at once to
    ''' tbHidden, so the caret never stays in a status date or the inspector name.
    ''' </summary>
    Private Sub tbDateCreated_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbDateCreated.Enter
        Me.tbHidden.Focus()
    End Sub

    Private Sub tbAssignedDate_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbAssignedDate.Enter
        Me.tbHidden.Focus()
    End Sub

    Private Sub tbAssignedInspector_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbAssignedInspector.Enter
        Me.tbHidden.Focus()
    End Sub

    Private Sub tbAcknowledgedDate_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbAcknowledgedDate.Enter
        Me.tbHidden.Focus()
    End Sub

    Private Sub tbAssessmentStartDate_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbAssessmentStartDate.Enter
        Me.tbHidden.Focus()
    End Sub

    Private Sub tbAssessmentCompleteDate_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbAssessmentCompleteDate.Enter
        Me.tbHidden.Focus()
    End Sub

    Private Sub tbReceivedDate_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbReceivedDate.Enter
        Me.tbHidden.Focus()
    End Sub

    ''' <summary>
    ''' Passes only the property ID. Unlike the residential button, it gives the new form no
    ''' assignment and no assessment ID, whatever the status.
    ''' </summary>
    Private Sub btAssessmentToSDENon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAssessmentToSDENon.Click
        Dim assessmentForm As New frmNewCommercial
        assessmentForm.PropertyID = theAssignment.wProperty.ThePropertyID
        assessmentForm.MdiParent = frmMDIParent
        assessmentForm.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Above status 3 the form opens the assignment's existing assessment with RelateAssignment
    ''' False; at 3 or below it starts one related to this assignment. For example, ActiveStatus 4
    ''' opens AssessmentID, and 2 starts a new one. This form then closes, which refreshes the
    ''' status bar from the Disposed handler.
    ''' </summary>
    Private Sub btAssessmentToSDERes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAssessmentToSDERes.Click
        Dim assessmentForm As New frmNewResidential
        assessmentForm.PropertyID = theAssignment.wProperty.ThePropertyID
        assessmentForm.MdiParent = frmMDIParent
        assessmentForm.TheAssignment = Me.theAssignment

        If ActiveStatus > 3 Then
            assessmentForm.AssessmentID = theAssignment.AssessmentID
            assessmentForm.RelateAssignment = False
        Else

            assessmentForm.RelateAssignment = True
        End If

        assessmentForm.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' When the form is locked, nothing is copied, saved or reported; the form just closes.
    ''' Otherwise, text boxes are trimmed into theAssignment, combo IDs go through CType, and a
    ''' single updateAssignment call stores everything for the current database type.
    ''' </summary>
    Private Sub btSaveClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSaveClose.Click
        If isEditable Then
            theAssignment.wProperty.ThePropertyAddress.FirstName = tbFirstName.Text.Trim
            theAssignment.wProperty.ThePropertyAddress.LastName = tbLastName.Text.Trim
            theAssignment.wProperty.ThePropertyAddress.AddressLine1 = tbAddressLine1.Text.Trim
            theAssignment.wProperty.ThePropertyAddress.AddressLine2 = tbAddressLine2.Text.Trim
            theAssignment.wProperty.ThePropertyAddress.StreetSuffixID = CType(cbStreetSuffix.SelectedValue, Integer)
            theAssignment.wProperty.ThePropertyAddress.City = tbCity.Text.Trim
            ' An empty selection gives Nothing, which CType converts to 0, so a disabled county
            ' list saves CountyID 0. The same applies to the other combo IDs, except the floodway,
            ' which keeps its stored value when nothing is selected.
            theAssignment.wProperty.ThePropertyAddress.CountyID = CType(cbCounty.SelectedValue, Integer)
            theAssignment.wProperty.ThePropertyAddress.StateID = CType(cbState.SelectedValue, Integer)
            theAssignment.wProperty.ThePropertyAddress.Zip = tbZipCode.Text.Trim

            theAssignment.wProperty.ParcelNumber = tbParcelNumber.Text.Trim
            theAssignment.wProperty.LotNumber = tbLotNumber.Text.Trim
            theAssignment.wProperty.YearOfConstruction = tbYearOfConstruction.Text.Trim
            theAssignment.wProperty.Longitude = tbLongitude.Text.Trim
            theAssignment.wProperty.Latitude = tbLatitude.Text.Trim

            theAssignment.wProperty.NFIPInfo.CommunityName = tbCommunityName.Text.Trim
            theAssignment.wProperty.NFIPInfo.CommunityNameID = tbCommunityID.Text.Trim
            theAssignment.wProperty.NFIPInfo.FirmPanelNumber = tbFirmPanelNumber.Text.Trim
            theAssignment.wProperty.NFIPInfo.BaseFloodElevation = tbBFE.Text.Trim
            theAssignment.wProperty.NFIPInfo.Suffix = cbSuffix.Text

            theAssignment.wProperty.NFIPInfo.FirmZoneID = CType(cbFirmZone.SelectedValue, Integer)
            theAssignment.wProperty.NFIPInfo.FirmPanelDate = cbDateOfFirmPanelNon.Value
            ' Pairs with the end of loadAssignmentData. With no floodway selected (index -1), the
            ' FloodWayID that was loaded is kept instead of being saved as 0.
            If cbRegFloodway.SelectedIndex >= 0 Then
                theAssignment.wProperty.NFIPInfo.FloodWayID = CType(cbRegFloodway.SelectedValue, Integer)
            End If
            Dim resultMessage As String = "Your changes have been saved."
            Try
                BELMETEC.CALMEVIO.BELMETEC.Assignment.updateAssignment(theAssignment, frmMDIParent.theDataBase.DataBaseType)
            Catch ex As Exception
                resultMessage = "There was a connectectivity with the 'Server' database, please verifiy your changes."

                Dim theError As New NameValueCollection()
                theError.Add("Form Name", Me.Name)
                theError.Add("Date / Time", Now)
                theError.Add("Stack Trace", ex.StackTrace)
                theError.Add("The Source", ex.Source)
                ErrorWriter.Publish(ex, theError)

            End Try
            Dim formOrigin As New Point(0, 0)
            Dim screenLocation As Point = Me.PointToScreen(formOrigin)


            ' Places the message box 150 pixels up and left of the form's center, in screen
            ' coordinates. For example, a form whose client origin is at (100, 200), sized 800 by
            ' 600, gives (100 + 400 - 150, 200 + 300 - 150) = (350, 350). Width / 2 is a Double,
            ' and the assignment rounds it to an Integer.
            Dim xloc As Integer = ((screenLocation.X + ((Me.Width / 2) - 150)))
            Dim yloc As Integer = ((screenLocation.Y + ((Me.Height / 2) - 150)))
            Dim loc As New Point(xloc, yloc)

            theMessage = New frmMessage

            theMessage.BannerText = "Assignment Details"
            theMessage.theMessage = resultMessage
            ' A Manual start position is needed for Location to be used when ShowDialog opens the
            ' box.
            theMessage.StartPosition = FormStartPosition.Manual
            theMessage.Location = loc
            theMessage.ShowDialog()
        End If

        ' Runs whether the save succeeded, failed or was skipped, so the details form always
        ' closes after the message box is dismissed.
        MyClass.Close()
    End Sub
End Class
