' Sets up the residential assessment form when it loads. It binds the lookup combo boxes, works
' out which property and assessment the form edits, fills the controls from those records and runs
' the calculations. When no property was passed in, the user is asked through an association
' dialog. The sentinel strings "New" and "CancThis" in PropertyID and AssessmentID decide whether
' fresh records are built, stored ones are fetched, or the data loaders are skipped. StopEvents is
' raised only while the drop-downs are bound. loadingDepreciation stays True until the end of
' Load. InitialData is filled last, after every loader and calculation has run.
Imports BELMETEC.CALMEVIO.BELMETEC

Partial Public Class frmNewResidential
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region


#Region " Code "

    Private Sub frmNewResidential_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' loadingDepreciation is cleared only after the outer Try/Catch, so it returns to False
        ' even when a load step throws.
        loadingDepreciation = True
        Try
            pbElement1.Visible = False
            Me.Cursor = Cursors.WaitCursor
            loadErrorHandlerStuff()

            ' The drop-downs must be bound before any record data is read, because later steps use
            ' these lists: the cbResidenceType SelectedValue check and the cbStreetSuffix lookup
            ' for the form name.
            loadDropDowns()
            tbLocalMultiplier.Text = "1.0"

            ' The association dialog's result is ignored (the If below is empty). Its PropertyID
            ' is always copied back and is then an ID, "New" or "CancThis".
            If PropertyID Is Nothing Then
                Dim associateForm As New frmAssociateProperty
                associateForm.StructureType = "Residential"
                If associateForm.ShowDialog(Me) = DialogResult.OK Then
                End If
                PropertyID = associateForm.PropertyID
                associateForm.Dispose()
                ' "CancThis" sets HardClose. Every later block guarded by <> "CancThis" is then
                ' skipped, so no property or assessment is loaded.
                If PropertyID = "CancThis" Then
                    HardClose = True
                End If
                ' For a new property with the dialog's default-values box unchecked, the user is
                ' asked only when at least one default value set exists, and the answer becomes
                ' useDefalutValues. A checked box sets it True without asking.
                If PropertyID = "New" And associateForm.cbdvLoadDefaultValues.CheckState = CheckState.Unchecked Then
                    Dim theDefaults As BELMETEC.CALMEVIO.BELMETEC.DefaultValuesCollection = BELMETEC.CALMEVIO.BELMETEC.DefaultValuesDB.getAllDefaultValues()
                    If theDefaults.Count > 0 Then
                        ' Declared As Object, so the property assignments and theResult below are
                        ' late bound and resolved at run time.
                        Dim msg As Object = New frmConfirm
                        msg.BannerText = "Use Default Values"
                        msg.theMessage = ""
                        msg.theQuestion = "Would you like to use the default values to pre-load common fields for this assessment?"
                        msg.bt1Text = "Yes"
                        msg.bt2Text = "No"

                        msg.ShowDialog()
                        useDefalutValues = msg.theResult
                        msg.Dispose()
                    End If
                ElseIf associateForm.cbdvLoadDefaultValues.CheckState = CheckState.Checked Then
                    useDefalutValues = True
                End If

            End If
            ' A "New" property is built by setBasicPropertyInfo and has no historic copy.
            ' Otherwise ThisProperty and HistoricProperty come from two separate getTheProperty
            ' calls.
            If PropertyID = "New" Then
                setBasicPropertyInfo()
                HistoricProperty = Nothing
            Else
                If PropertyID <> "CancThis" Then
                    ThisProperty = TheProperty.getTheProperty(PropertyID)
                    HistoricProperty = TheProperty.getTheProperty(PropertyID)
                End If
            End If

            ' A new assessment always uses the rating combo. It goes in the visible slot at
            ' (446,155), while the determination combo is hidden at (74,241).
            If AssessmentID = "New" And PropertyID <> "CancThis" Then
                setBasicAssessmentInfo()
                HistoricAssessment = Nothing
                lblDepreciationDesc.Text = "Depreciation Rating"
                cbDepreciationRating.Location = New Point(446, 155)
                cbDepreciation.Location = New Point(74, 241)
                cbDepreciationRating.Visible = True
                cbDepreciation.Visible = False
            Else
                If PropertyID <> "CancThis" Then
                    ThisAssessment = BELMETEC.CALMEVIO.BELMETEC.Assessment.GetAssessment(AssessmentID)
                    HistoricAssessment = BELMETEC.CALMEVIO.BELMETEC.Assessment.GetAssessment(AssessmentID)
                    'old style depreciation
                    If ThisAssessment.TheDepreciation.DepreciationValueID < 3 Then
                        ' Only DepreciationValueID 1 or 2 switches to the determination combo. For
                        ' example, ID 2 shows "Depreciation Determination", while ID 0 or ID 5
                        ' falls to the rating layout used for new assessments.
                        If ThisAssessment.TheDepreciation.DepreciationValueID > 0 Then
                            lblDepreciationDesc.Text = "Depreciation Determination"
                            cbDepreciation.Location = New Point(446, 155)
                            cbDepreciationRating.Location = New Point(74, 241)
                            cbDepreciationRating.Visible = False
                            cbDepreciation.Visible = True
                        Else
                            lblDepreciationDesc.Text = "Depreciation Rating"
                            cbDepreciationRating.Location = New Point(446, 155)
                            cbDepreciation.Location = New Point(74, 241)
                            cbDepreciationRating.Visible = True
                            cbDepreciation.Visible = False
                        End If
                    Else
                        lblDepreciationDesc.Text = "Depreciation Rating"
                        cbDepreciationRating.Location = New Point(446, 155)
                        cbDepreciation.Location = New Point(74, 241)
                        cbDepreciationRating.Visible = True
                        cbDepreciation.Visible = False
                    End If
                End If
            End If
            ' The loaders run in a fixed order. Property and assessment data come first, then
            ' previous assessments, defaults, square footage and custom fields. TheAssignment is
            ' looked up by ThisProperty's ID under "Local", so ThisProperty must already be set by
            ' this point.
            If PropertyID <> "CancThis" Then
                LoadPropertyData()
                loadAssessmentInfo()
                CheckForPreviousAssessments()
                loadDefaultValues()
                loadSquareFoot()
                LoadCustomFieldPanel(Nothing)
                TheAssignment = AssignmentDB.getCurrentAssignmentForProperty(ThisProperty.ThePropertyID, "Local")
                ' A calculation failure is shown in a message box and does not stop the rest of
                ' the load.
                Try
                    handleAdjustments()
                    doCalculations()
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
                End Try

                UcPhotoManager1.AssessmentID = AssessmentID
                ' Change handlers run while the data is filled in: cbSame relies on this to lock
                ' the owner fields of a saved "same as building" address.
                StopEvents = False
                ' Index 0 of cbResidenceType is the "Select a Type" placeholder with ID 0, added
                ' by loadResidentialType. The component combos are enabled only when a real type
                ' with a positive ID is selected.
                If cbResidenceType.SelectedValue > 0 Then
                    cbExteriorFinish.Enabled = True
                    cbFoundation.Enabled = True
                    cbHVAC.Enabled = True
                    cbRoofing.Enabled = True
                    cbStory.Enabled = True
                    cbSuperStructure.Enabled = True
                End If
                'ensure the proper 'blank' county gets selected.
                If cbCounty.Text.Length = 0 Then
                    cbCounty.SelectedIndex = 0
                End If
                If cbOwnerCounty.Text.Length = 0 Then
                    cbOwnerCounty.SelectedIndex = 0
                End If
                ' The snapshot is taken after every loader and calculation, so InitialData holds
                ' the control values as the form first appears.
                loadSaveDataIntoHash(Me, InitialData)
            End If
        Catch ex As Exception
            ' Any exception from the load steps is published through ErrorWriter with the form
            ' name, time, stack trace and source. Execution then continues with the steps after
            ' the Catch.
            Dim aCol As New System.Collections.Specialized.NameValueCollection
            aCol.Add("Form Name", Me.Name)
            aCol.Add("Date / Time", Now)
            aCol.Add("Stack Trace", ex.StackTrace)
            aCol.Add("The Source", ex.Source)
            ErrorWriter.Publish(ex, aCol)
        End Try


        ' These resets sit outside the Try, so they run whether the load succeeded or failed.
        Me.Cursor = Cursors.Default
        StopEvents = False
        loadingDepreciation = False
        'setup the name string so MDI toolbar.
        Dim theName As String = tbAddressLine1.Text & " " & tbAddressLine2.Text & " " & BELMETEC.CALMEVIO.BELMETEC.StreetSuffix.getStreetSuffix(cbStreetSuffix.SelectedValue).StreetSuffix
        If theName.Trim.Length < 1 Then
            theName = "No Address Provided"
        End If
        ' A fresh GUID on each load gives two open forms for the same address different names,
        ' e.g. "frmNewResidential:<guid>:12 Main St".
        guidForToolStrip = System.Guid.NewGuid.ToString
        Me.Name = "frmNewResidential:" & guidForToolStrip & ":" & theName
        frmMDIParent.loadStatusBar()
        ' The calculations run a second time, now after StopEvents is cleared and the form name is
        ' set. Errors are again shown rather than thrown.
        Try
            handleAdjustments()
            doCalculations()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
        End Try
        ' A preview assessment ends the load with TurnOffControls.
        If ThisAssessment.IsPreview Then
            TurnOffControls()
        End If

    End Sub
    '-----------------------------------------------------------------ON LOAD LOADERS -----------------------------------------------------------------------
    Private Sub loadErrorHandlerStuff()

        ' Three providers are created, with stop, warning and suggestion icons read from the
        ' Images folder under the application base directory. None of them blink. A missing icon
        ' file makes the Icon constructor throw, and that exception reaches the Load handler's
        ' outer Catch.
        ErrorProvider1 = New MyErrorProvider
        Dim formIcon As Icon = New Icon(AppDomain.CurrentDomain.BaseDirectory & "Images\ErrorStop.ico")
        ErrorProvider1.Icon = formIcon
        ErrorProvider1.BlinkStyle = ErrorBlinkStyle.NeverBlink

        ErrorProvider2 = New MyErrorProvider
        Dim formIcon2 As Icon = New Icon(AppDomain.CurrentDomain.BaseDirectory & "Images\ErrorWarning.ico")
        ErrorProvider2.Icon = formIcon2
        ErrorProvider2.BlinkStyle = ErrorBlinkStyle.NeverBlink

        ErrorProvider3 = New MyErrorProvider
        Dim formIcon3 As Icon = New Icon(AppDomain.CurrentDomain.BaseDirectory & "Images\ErrorSuggestion.ico")
        ErrorProvider3.Icon = formIcon3
        ErrorProvider3.BlinkStyle = ErrorBlinkStyle.NeverBlink

    End Sub
    ''' <summary>
    ''' StopEvents is held True while binding, because setting DataSource and SelectedIndex raises
    ''' selection-change events. It is cleared again at the end, before Load reads any records.
    ''' </summary>
    Private Sub loadDropDowns()
        StopEvents = True
        LoadStreetSuffix()
        LoadStreetSuffixOwner()
        LoadState()
        LoadStateOwner()

        LoadQuality()
        LoadDamageType()
        LoadFloodWay()
        LoadFirmZone()
        loadResidentialType()
        LoadFoundations()
        LoadRoofing()
        LoadSuperStructure()
        LoadHVAC()
        LoadExteriorFinish()
        LoadStory()
        StopEvents = False
    End Sub
    ''' <summary>
    ''' The address and owner suffix combos each get a list from their own getStreetSuffixes call.
    ''' Two combos bound to the same list object share one position through the form's
    ''' BindingContext, so separate lists keep their selections independent.
    ''' </summary>
    Private Sub LoadStreetSuffix()
        Dim theStreetSuffixesCollection As New StreetSuffixCollection
        theStreetSuffixesCollection = BELMETEC.CALMEVIO.BELMETEC.StreetSuffix.getStreetSuffixes()
        Dim theStreetSuffixesCollection2 As New StreetSuffixCollection
        theStreetSuffixesCollection2 = BELMETEC.CALMEVIO.BELMETEC.StreetSuffix.getStreetSuffixes()

        With cbStreetSuffix
            .DataSource = theStreetSuffixesCollection
            .DisplayMember = "StreetSuffix"
            .ValueMember = "StreetSuffixID"
        End With
    End Sub
    ''' <summary>
    ''' cbOwnerStreetSuffix is bound to its own freshly fetched list, so changing the owner suffix
    ''' does not move the building suffix.
    ''' </summary>
    Private Sub LoadStreetSuffixOwner()
        Dim theStreetSuffixesCollection As New StreetSuffixCollection
        theStreetSuffixesCollection = BELMETEC.CALMEVIO.BELMETEC.StreetSuffix.getStreetSuffixes()
        Dim theStreetSuffixesCollection2 As New StreetSuffixCollection
        theStreetSuffixesCollection2 = BELMETEC.CALMEVIO.BELMETEC.StreetSuffix.getStreetSuffixes()

        With cbOwnerStreetSuffix
            .DataSource = theStreetSuffixesCollection2
            .DisplayMember = "StreetSuffix"
            .ValueMember = "StreetSuffixID"
        End With
    End Sub
    ''' <summary>
    ''' The states follow the same pattern: cbState and cbOwnerState are bound to separately fetched
    ''' lists so their selections stay independent.
    ''' </summary>
    Private Sub LoadState()
        Dim theStatesCollection As New StateCollection
        theStatesCollection = BELMETEC.CALMEVIO.BELMETEC.State.getStates()
        Dim theStatesCollection2 As New StateCollection
        theStatesCollection2 = BELMETEC.CALMEVIO.BELMETEC.State.getStates()

        With cbState
            .DataSource = theStatesCollection
            .DisplayMember = "State"
            .ValueMember = "StateID"
        End With
    End Sub
    Private Sub LoadStateOwner()
        Dim theStatesCollection As New StateCollection
        theStatesCollection = BELMETEC.CALMEVIO.BELMETEC.State.getStates()
        Dim theStatesCollection2 As New StateCollection
        theStatesCollection2 = BELMETEC.CALMEVIO.BELMETEC.State.getStates()

        With cbOwnerState
            .DataSource = theStatesCollection2
            .DisplayMember = "State"
            .ValueMember = "StateID"
        End With
    End Sub
    ''' <summary>
    ''' Qualities are bound as returned, with no placeholder row, and are keyed by QualityID.
    ''' </summary>
    Private Sub LoadQuality()
        Dim theQualitiesCollection As New BELMETEC.CALMEVIO.BELMETEC.QualityCollection
        theQualitiesCollection = BELMETEC.CALMEVIO.BELMETEC.Quality.getQualities()
        With cbQuality
            .DataSource = theQualitiesCollection
            .DisplayMember = "Quality"
            .ValueMember = "QualityID"
        End With
    End Sub

    ''' <summary>
    ''' Damage types are keyed by DamageID, which is the value cbDamage.SelectedValue returns.
    ''' </summary>
    Private Sub LoadDamageType()
        Dim theDamageTypesCollection As New DamageTypeCollection
        theDamageTypesCollection = DamageType.getDamageTypes()
        With cbDamage
            .DataSource = theDamageTypesCollection
            .DisplayMember = "DamageType"
            .ValueMember = "DamageID"
        End With
    End Sub
    ''' <summary>
    ''' Flood way types are bound as returned, keyed by FloodWayID.
    ''' </summary>
    Private Sub LoadFloodWay()
        Dim theColl As New FloodWayTypeCollection
        theColl = FloodWayType.getAllFloodWayTypes()
        With cbFloodWay
            .DataSource = theColl
            .DisplayMember = "FloodWay"
            .ValueMember = "FloodWayID"
        End With
    End Sub
    ''' <summary>
    ''' FIRM zones are bound as returned, keyed by FirmZoneID.
    ''' </summary>
    Private Sub LoadFirmZone()
        Dim theColl As New FirmZoneCollection
        theColl = FirmZone.getAllFirmZones()
        With cbFirmZone
            .DataSource = theColl
            .DisplayMember = "FirmZone"
            .ValueMember = "FirmZoneID"
        End With
    End Sub
    ''' <summary>
    ''' A placeholder type with ID 0 is added before the stored types, so it is always at index 0.
    ''' That is what the &gt; 0 check in Load relies on.
    ''' </summary>
    Private Sub loadResidentialType()

        Dim theReisidneceType As New ResidenceType
        Dim theResidenceTypeCollection2 As New ResidenceTypeCollection
        theReisidneceType.ResidenceType = "Select a Type"
        theReisidneceType.ResidenceTypeID = 0
        theResidenceTypeCollection2.add(theReisidneceType)

        Dim theResidenceTypeCollection As New ResidenceTypeCollection
        theResidenceTypeCollection = ResidenceType.getAllResidenceTypes()
        Dim aType As ResidenceType
        For Each aType In theResidenceTypeCollection
            theResidenceTypeCollection2.add(aType)
        Next
        cbResidenceType.DataSource = theResidenceTypeCollection2
        cbResidenceType.DisplayMember = "ResidenceType"
        cbResidenceType.ValueMember = "ResidenceTypeID"
    End Sub
    ''' <summary>
    ''' Selecting index 0 picks the first stored foundation. If the lookup returns no rows, setting
    ''' SelectedIndex to 0 throws ArgumentOutOfRangeException. The same holds for the roofing, super
    ''' structure, HVAC and exterior finish loaders below.
    ''' </summary>
    Private Sub LoadFoundations()
        Dim theFoundationcollection As New FoundationCollection
        theFoundationcollection = Foundation.getAllFoundations()
        With cbFoundation
            .DataSource = theFoundationcollection
            .DisplayMember = "FoundationType"
            .ValueMember = "FoundationID"
        End With
        cbFoundation.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Roofing types are keyed by RoofingID, and the first one is preselected.
    ''' </summary>
    Private Sub LoadRoofing()
        Dim theollection As New RoofingCollection
        theollection = Roofing.getAllRoofings()
        With cbRoofing
            .DataSource = theollection
            .DisplayMember = "RoofingType"
            .ValueMember = "RoofingID"
        End With
        cbRoofing.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Super structure types are keyed by SuperStructureID, and the first one is preselected.
    ''' </summary>
    Private Sub LoadSuperStructure()
        Dim theollection As New SuperStructureCollection
        theollection = SuperStructure.getAllSuperStructures()
        With cbSuperStructure
            .DataSource = theollection
            .DisplayMember = "SuperStructureType"
            .ValueMember = "SuperStructureID"
        End With
        cbSuperStructure.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' HVAC types are keyed by HVACID, and the first one is preselected.
    ''' </summary>
    Private Sub LoadHVAC()
        Dim theollection As New HVACCollection
        theollection = HVAC.getAllHVACs()
        With cbHVAC
            .DataSource = theollection
            .DisplayMember = "HVACType"
            .ValueMember = "HVACID"
        End With
        cbHVAC.SelectedIndex = 0


    End Sub
    ''' <summary>
    ''' Exterior finishes are keyed by ExteriorFinishID, and the first one is preselected.
    ''' cbExteriorFinish stays disabled until Load sees a real residence type.
    ''' </summary>
    Private Sub LoadExteriorFinish()
        Dim theollection As New ExteriorFinishCollection
        theollection = ExteriorFinish.getAllExteriorFinishs()
        With cbExteriorFinish
            .DataSource = theollection
            .DisplayMember = "ExteriorFinishType"
            .ValueMember = "ExteriorFinishID"
        End With
        cbExteriorFinish.SelectedIndex = 0
    End Sub
#End Region

End Class
