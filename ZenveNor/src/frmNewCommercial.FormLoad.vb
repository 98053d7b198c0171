' Sets up the commercial (non-residential) assessment form when it loads. It works out which
' property and assessment the form edits: if no property is set it asks through an association
' dialog, it creates and saves new records when an ID is "New", and otherwise it reads a working
' copy and a historic copy of each. It then binds the drop-downs, picks which depreciation combo
' to show, loads the record data and clones both square-footage trees into working copies. Next it
' runs the adjustments and calculations, sets the stories-dependent combos and snapshots the
' control values into InitialData. StopEvents is raised while lists are bound, and
' loadingDepreciation stays True for the whole load.
Imports System
Imports System.Collections
Imports WT = BELMETEC.CALMEVIO.BELMETEC


Partial Public Class frmNewCommercial
    Inherits System.Windows.Forms.Form

#Region "Public Properties"

#End Region

#Region "Controls"
#End Region

#Region "Form Load"
    ''' <summary>
    ''' Load handler for the form. Any exception in the main block is published through ErrorWriter,
    ''' and the steps after that block still run: cursor reset, renaming the form, the status-bar
    ''' reload and the preview check. Only the cancelled-association path leaves early.
    ''' </summary>
    Private Sub frmNewNonResidential_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Stays True until the end of the load, and is also cleared on the cancel exit below.
        loadingDepreciation = True
        Try
            pbElement1.Visible = False
            Me.Cursor = Cursors.WaitCursor

            ' Builds the three error providers (stop, warning, suggestion) before any data is
            ' loaded into the controls.
            loadErrorHandlerStuff()
            loadDropDowns()
            ' Default text for the multiplier box; a new assessment also gets LocalMultiplier = 1
            ' in setBasicAssessmentInfo.
            tbLocalMultiplier.Text = "1.0"

            ' No property was passed in, so the association dialog supplies one. Its PropertyID is
            ' read whichever button closed the dialog.
            If PropertyID Is Nothing Then
                Dim associateForm As New frmAssociateProperty
                associateForm.StructureType = "NonResidential"
                If associateForm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                End If
                PropertyID = associateForm.PropertyID
                associateForm.Dispose()

                ' HardClose marks a cancelled association for the caller. Load stops here.
                If PropertyID = "CancThis" Then
                    HardClose = True
                    Me.Cursor = Cursors.Default
                    loadingDepreciation = False
                    Exit Sub
                End If


                ' Three outcomes. A "New" property with the dialog's default-values box unchecked
                ' asks the user, but only if at least one default value set exists. A checked box
                ' sets useDefalutValues without asking. Any other case leaves useDefalutValues as
                ' it was. VB's And evaluates both sides here.
                If PropertyID = "New" And associateForm.cbdvLoadDefaultValues.CheckState = CheckState.Unchecked Then
                    'GOT TO GRAB THE DEFAULT VALUES HERE
                    Dim tmpDVColl As WT.DefaultValuesCollection = WT.DefaultValuesDB.getAllDefaultValues
                    If tmpDVColl.Count > 0 Then
                        ' Declared As Object, so BannerText, theQuestion, bt1Text and theResult
                        ' are bound late, at run time.
                        Dim youSure As Object = New frmConfirm
                        youSure.BannerText = "Use Default Values"
                        youSure.theQuestion = "Would you like to use the default values to pre-load common fields for this assessment?"
                        youSure.bt1Text = "Yes"
                        youSure.bt2Text = "No"
                        youSure.ShowDialog()
                        useDefalutValues = youSure.theResult
                        youSure.Dispose()
                    End If
                ElseIf associateForm.cbdvLoadDefaultValues.CheckState = CheckState.Checked Then
                    useDefalutValues = True

                End If

            End If

            ' The property must be set up before the assessment, because setBasicAssessmentInfo
            ' reads both Me.PropertyID and HistoricProperty. A Nothing HistoricProperty makes the
            ' new assessment start with empty square footage.
            If Me.PropertyID = "New" Then
                setBasicPropertyInfo()
                HistoricProperty = Nothing
            Else
                ' Two separate reads of the same ID: ThisProperty is the one the form edits, and
                ' HistoricProperty is the comparison copy.
                ThisProperty = WT.TheProperty.getTheProperty(Me.PropertyID)
                HistoricProperty = WT.TheProperty.getTheProperty(Me.PropertyID)
            End If
            ' A new assessment always shows the rating combo in the front position (449, 159) and
            ' parks the determination combo, hidden, at (73, 233).
            If Me.AssessmentID = "New" Then
                Me.setBasicAssessmentInfo()
                HistoricAssessment = Nothing
                Me.lblDepreciationDesc.Text = "Depreciation Rating"
                cbDepreciationRating.Location = New System.Drawing.Point(449, 159)
                cbDepreciation.Location = New System.Drawing.Point(73, 233)
                cbDepreciationRating.Visible = True
                cbDepreciation.Visible = False
            Else
                ThisAssessment = WT.Assessment.GetAssessment(Me.AssessmentID)
                HistoricAssessment = WT.Assessment.GetAssessment(Me.AssessmentID)
                ' Only DepreciationValueID 1 or 2 swaps the two combos and shows the determination
                ' one. For example, ID 2 gives "Depreciation Determination", while ID 0, 3 or any
                ' negative value falls through to "Depreciation Rating".
                If ThisAssessment.TheDepreciation.DepreciationValueID < 3 Then
                    If ThisAssessment.TheDepreciation.DepreciationValueID > 0 Then
                        Me.lblDepreciationDesc.Text = "Depreciation Determination"
                        cbDepreciation.Location = New System.Drawing.Point(449, 159)
                        cbDepreciationRating.Location = New System.Drawing.Point(73, 233)
                        cbDepreciationRating.Visible = False
                        cbDepreciation.Visible = True
                    Else
                        Me.lblDepreciationDesc.Text = "Depreciation Rating"
                        cbDepreciationRating.Location = New System.Drawing.Point(449, 159)
                        cbDepreciation.Location = New System.Drawing.Point(73, 233)
                        cbDepreciationRating.Visible = True
                        cbDepreciation.Visible = False
                    End If
                Else
                    Me.lblDepreciationDesc.Text = "Depreciation Rating"
                    cbDepreciationRating.Location = New System.Drawing.Point(449, 159)
                    cbDepreciation.Location = New System.Drawing.Point(73, 233)
                    cbDepreciationRating.Visible = True
                    cbDepreciation.Visible = False
                End If

            End If
            ' These loaders run after ThisProperty and ThisAssessment are set, and loadSquareFoot
            ' clones from both.
            LoadPropertyData()
            loadAssessmentInfo()
            CheckForPreviousAssessments()
            loadDefaultValues()
            loadSquareFoot()
            LoadCustomFieldPanel(Nothing)

            ' Looks up the current assignment of type "Local" for the property just resolved.
            TheAssignment = WT.AssignmentDB.getCurrentAssignmentForProperty(ThisProperty.ThePropertyID, "Local")


            ' Failures in adjustments or calculations are swallowed so the rest of the load goes
            ' on; both calls run again after the form is renamed.
            Try
                handleAdjustments()
                doCalculations()
            Catch ex As Exception

            End Try
            UcPhotoManager2.AssessmentID = Me.AssessmentID

            ' setValue stays False while the stories-dependent combos are rebuilt, and goes back
            ' to True only after the InitialData snapshot.
            StopEvents = False
            setValue = False
            ' Index 0 is the "Select One" placeholder that loadStories puts first. With no stories
            ' chosen, the use, conveyance and sprinkler combos are disabled.
            If cbStories.SelectedIndex > 0 Then
                cbUse.Enabled = True
                getGroupID()
                ' Both loaders reset their combo to index 0, so the stored SprinklerID and
                ' ConveyanceID are applied again after the Select Case.
                loadConveyance()
                loadSprinkler()
                ' Index 1 enables sprinkler only, 2 enables both, and 3 enables neither. Any
                ' higher index keeps whatever Enabled state the combos already had.
                Select Case cbStories.SelectedIndex
                    Case 1

                        cbSprinkler.Enabled = True
                        cbConveyance.Enabled = False
                    Case 2

                        cbSprinkler.Enabled = True
                        cbConveyance.Enabled = True
                    Case 3

                        cbSprinkler.Enabled = False
                        cbConveyance.Enabled = False
                End Select

                cbSprinkler.SelectedValue = ThisProperty.TheAdjustments.SprinklerID
                cbConveyance.SelectedValue = ThisProperty.TheAdjustments.ConveyanceID
                clearDamageInfo()
                getGroupID()
                doDamageThingie()
            Else
                cbUse.Enabled = False
                cbConveyance.Enabled = False
                cbSprinkler.Enabled = False
            End If
            ' An empty county text falls back to the first list entry; the owner county below does
            ' the same.
            If cbCounty.Text.Length = 0 Then
                cbCounty.SelectedIndex = 0
            End If
            If cbOwnerCounty.Text.Length = 0 Then
                cbOwnerCounty.SelectedIndex = 0
            End If
            ' Taken after every control has its loaded value, so the snapshot holds the state as
            ' loaded rather than as edited.
            loadSaveDataIntoHash(Me, InitialData)
            setValue = True

        Catch ex As Exception
            ' Extra context sent with the exception: form name, current time, stack trace and
            ' source.
            Dim MyAdditionalInfo As New Specialized.NameValueCollection
            MyAdditionalInfo.Add("Form Name", Me.Name)
            MyAdditionalInfo.Add("Date / Time", Now)
            MyAdditionalInfo.Add("Stack Trace", ex.StackTrace)
            MyAdditionalInfo.Add("The Source", ex.Source)

            ErrorWriter.Publish(ex, MyAdditionalInfo)

        End Try
        Me.Cursor = Cursors.Default


        StopEvents = False
        loadingDepreciation = False

        ' The suffix text comes from looking up cbStreetSuffix.SelectedValue, which is a
        ' StreetSuffixID because of the binding in LoadStreetSuffix.
        Dim formName As String = tbAddressLine1.Text & " " & tbAddressLine2.Text & " " & WT.StreetSuffix.getStreetSuffix(cbStreetSuffix.SelectedValue).StreetSuffix

        ' Blank lines and a blank suffix leave only spaces, and Trim turns those into an empty
        ' string.
        If formName.Trim.Length < 1 Then
            formName = "No Address Provided"
        End If

        ' A fresh GUID on every load keeps the Name unique even for two forms with the same
        ' address.
        guidForToolStrip = Guid.NewGuid.ToString


        ' Gives a name of the form "frmNewCommercial:<guid>:<address>", set before
        ' frmMDIParent.loadStatusBar is called.
        Me.Name = "frmNewCommercial:" + guidForToolStrip + ":" + formName


        frmMDIParent.loadStatusBar()
        Try
            handleAdjustments()
            doCalculations()
        Catch ex As Exception

        End Try
        ' A preview assessment turns its controls off after everything is loaded and calculated.
        If ThisAssessment.IsPreview Then
            TurnOffControls()
        End If

    End Sub
    ''' <summary>
    ''' Each icon is read from the Images folder under the application base directory. The Icon
    ''' constructor throws if a file cannot be loaded, and the Load handler's Catch would publish
    ''' that.
    ''' </summary>
    Private Sub loadErrorHandlerStuff()
        ErrorProvider1 = New MyErrorProvider
        Dim Stop1icon As New Icon(AppDomain.CurrentDomain.BaseDirectory & "Images\ErrorStop.ico")

        ErrorProvider1.Icon = Stop1icon
        ErrorProvider1.BlinkStyle = Windows.Forms.ErrorBlinkStyle.NeverBlink

        ErrorProvider2 = New MyErrorProvider
        Dim errWarn As New Icon(AppDomain.CurrentDomain.BaseDirectory & "Images\ErrorWarning.ico")
        ErrorProvider2.Icon = errWarn
        ErrorProvider2.BlinkStyle = Windows.Forms.ErrorBlinkStyle.NeverBlink

        ErrorProvider3 = New MyErrorProvider
        Dim errSugg As New Icon(AppDomain.CurrentDomain.BaseDirectory & "Images\ErrorSuggestion.ico")
        ErrorProvider3.Icon = errSugg
        ErrorProvider3.BlinkStyle = Windows.Forms.ErrorBlinkStyle.NeverBlink


    End Sub
    ''' <summary>
    ''' StopEvents is held True while the lists are bound, because setting a DataSource selects an
    ''' item and raises selection-change events.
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
        Me.loadStories()
        Me.loadConveyance()
        Me.loadSprinkler()

        StopEvents = False

    End Sub
#End Region

#Region "Square Footage"
    ''' <summary>
    ''' Makes a deep copy of a SquareFoot. The root and every shape of all five kinds get new GUIDs,
    ''' and each shape points to the new SquareFootID, while AssessmentID and PropertyID are copied
    ''' unchanged. For example, a source with two square shapes and one L shape gives a clone with
    ''' two and one, all with new IDs and all new objects, so editing them leaves the source's
    ''' shapes as they were.
    ''' </summary>
    Private Function CloneSquareFoot(ByVal theItem As WT.SquareFoot) As WT.SquareFoot

        Dim CSF As New WT.SquareFoot
        CSF.SquareFootID = Guid.NewGuid.ToString
        CSF.AssessmentID = theItem.AssessmentID
        CSF.PropertyID = theItem.PropertyID
        CSF.TotalSquareFoot = theItem.TotalSquareFoot
        For Each tmp As WT.SquareShape In theItem.SquareShapes
            Dim mySS As New WT.SquareShape
            With tmp
                mySS.SquareShapeID = Guid.NewGuid.ToString
                mySS.SquareFootID = CSF.SquareFootID
                mySS.Description = tmp.Description
                mySS.Length = tmp.Length
                mySS.Stories = tmp.Stories
                mySS.Width = tmp.Width
            End With
            CSF.SquareShapes.add(mySS)
        Next
        For Each tmp As WT.LShape In theItem.LShapes
            Dim mySh As New WT.LShape
            With tmp
                mySh.LShapeID = Guid.NewGuid.ToString
                mySh.SquareFootID = CSF.SquareFootID

                mySh.DescriptionA = tmp.DescriptionA
                mySh.DescriptionB = tmp.DescriptionB
                mySh.LengthA = tmp.LengthA
                mySh.LengthB = tmp.LengthB
                mySh.LengthC = tmp.LengthC
                mySh.StoriesA = tmp.StoriesA
                mySh.StoriesB = tmp.StoriesB
                mySh.WidthA = tmp.WidthA
                mySh.WidthB = tmp.WidthB
                mySh.WidthC = tmp.WidthC

            End With
            CSF.LShapes.add(mySh)
        Next
        For Each tmp As WT.TShape In theItem.TShapes
            Dim myTs As New WT.TShape
            With tmp
                myTs.TShapeID = Guid.NewGuid.ToString
                myTs.SquareFootID = CSF.SquareFootID

                myTs.DescriptionA = tmp.DescriptionA
                myTs.DescriptionB = tmp.DescriptionB
                myTs.DescriptionC = tmp.DescriptionC
                myTs.LengthA = tmp.LengthA
                myTs.LengthB = tmp.LengthB
                myTs.LengthC = tmp.LengthC
                myTs.LengthD = tmp.LengthD
                myTs.StoriesA = tmp.StoriesA
                myTs.StoriesB = tmp.StoriesB
                myTs.StoriesC = tmp.StoriesC
                myTs.WidthA = tmp.WidthA
                myTs.WidthB = tmp.WidthB
                myTs.WidthC = tmp.WidthC
                myTs.WidthD = tmp.WidthD

            End With
            CSF.TShapes.add(myTs)
        Next
        ' U shapes copy the Inner length, width and stories as well as the A-D fields.
        For Each tmp As WT.UShape In theItem.UShapes
            Dim myTs As New WT.UShape
            With tmp
                myTs.UShapeID = Guid.NewGuid.ToString
                myTs.SquareFootID = CSF.SquareFootID

                myTs.DescriptionA = tmp.DescriptionA
                myTs.DescriptionB = tmp.DescriptionB
                myTs.DescriptionC = tmp.DescriptionC
                myTs.LengthA = tmp.LengthA
                myTs.LengthB = tmp.LengthB
                myTs.LengthC = tmp.LengthC
                myTs.LengthD = tmp.LengthD
                myTs.StoriesA = tmp.StoriesA
                myTs.StoriesB = tmp.StoriesB
                myTs.StoriesC = tmp.StoriesC
                myTs.WidthA = tmp.WidthA
                myTs.WidthB = tmp.WidthB
                myTs.WidthC = tmp.WidthC
                myTs.WidthD = tmp.WidthD
                myTs.InnerLength = tmp.InnerLength
                myTs.InnerStories = tmp.InnerStories
                myTs.InnerWidth = tmp.InnerWidth

            End With
            CSF.UShapes.add(myTs)
        Next
        For Each tmp As WT.NoShape In theItem.NoShapes
            Dim myTs As New WT.NoShape
            With tmp
                myTs.NoShapeID = Guid.NewGuid.ToString
                myTs.SquareFootID = CSF.SquareFootID

                myTs.Description = tmp.Description
                myTs.TotalSqFt = tmp.TotalSqFt
                myTs.Stories = tmp.Stories


            End With
            CSF.NoShapes.add(myTs)
        Next
        Return CSF
    End Function
    ''' <summary>
    ''' Working copies are clones, so the square-footage objects held by ThisProperty and
    ''' ThisAssessment keep their loaded shapes while the form edits the working ones.
    ''' </summary>
    Private Sub loadSquareFoot()

        WorkingPropertySquareFoot = CloneSquareFoot(ThisProperty.TheSquareFoot)
        WorkingAssessmentSquareFoot = CloneSquareFoot(ThisAssessment.TheSquareFoot)

    End Sub
#End Region
#Region "Load Drop Downs"
    ''' <summary>
    ''' With ValueMember set, SelectedValue returns StreetSuffixID; the form name built in Load
    ''' relies on that.
    ''' </summary>
    Private Sub LoadStreetSuffix()
        Dim myCol As New WT.StreetSuffixCollection
        myCol = WT.StreetSuffix.getStreetSuffixes()

        Dim myCol2 As New WT.StreetSuffixCollection
        myCol2 = WT.StreetSuffix.getStreetSuffixes()

        With cbStreetSuffix
            .DataSource = myCol
            .DisplayMember = "StreetSuffix"
            .ValueMember = "StreetSuffixID"
        End With
    End Sub
    Private Sub LoadStreetSuffixOwner()
        Dim myCol As New WT.StreetSuffixCollection
        myCol = WT.StreetSuffix.getStreetSuffixes()

        Dim myCol2 As New WT.StreetSuffixCollection
        myCol2 = WT.StreetSuffix.getStreetSuffixes()

        With cbOwnerStreetSuffix
            .DataSource = myCol2
            .DisplayMember = "StreetSuffix"
            .ValueMember = "StreetSuffixID"
        End With


    End Sub

    Private Sub LoadState()
        Dim myCol As New WT.StateCollection
        myCol = WT.State.getStates()

        Dim myCol2 As New WT.StateCollection
        myCol2 = WT.State.getStates()
        With cbState
            .DataSource = myCol
            .DisplayMember = "State"
            .ValueMember = "StateID"
        End With
    End Sub
    Private Sub LoadStateOwner()
        Dim myCol As New WT.StateCollection
        myCol = WT.State.getStates()

        Dim myCol2 As New WT.StateCollection
        myCol2 = WT.State.getStates()
        With cbOwnerState
            .DataSource = myCol2
            .DisplayMember = "State"
            .ValueMember = "StateID"
        End With


    End Sub

    Private Sub LoadQuality()
        Dim myCol As New WT.QualityCollection
        myCol = WT.Quality.getQualities

        With cbQuality
            .DataSource = myCol
            .DisplayMember = "Quality"
            .ValueMember = "QualityID"
        End With

    End Sub

    Private Sub LoadDamageType()
        Dim myColl As New WT.DamageTypeCollection
        myColl = WT.DamageType.getDamageTypes

        With cbDamage
            .DataSource = myColl
            .DisplayMember = "DamageType"
            .ValueMember = "DamageID"
        End With
    End Sub
    Private Sub LoadFloodWay()
        Dim myDamageCollection As New WT.FloodWayTypeCollection

        myDamageCollection = WT.FloodWayType.getAllFloodWayTypes

        With cbFloodWay
            .DataSource = myDamageCollection
            .DisplayMember = "FloodWay"
            .ValueMember = "FloodWayID"
        End With
    End Sub
    Private Sub LoadFirmZone()
        Dim myFirmZoneCollection As New WT.FirmZoneCollection
        myFirmZoneCollection = WT.FirmZone.getAllFirmZones

        With cbFirmZone
            .DataSource = myFirmZoneCollection
            .DisplayMember = "FirmZone"
            .ValueMember = "FirmZoneID"
        End With
    End Sub



    ''' <summary>
    ''' Adds a "Select One" entry with StoriesID 0 at index 0 and drops any entry whose type is
    ''' "Default". For example, a fetch of [Default, A, B] binds as [Select One, A, B].
    ''' </summary>
    Private Sub loadStories()
        Dim theStories As WT.Stories
        Dim defaultStories As New WT.Stories
        Dim theStoriesCollection As New WT.StoriesCollection
        Dim newStoriesCollection As WT.StoriesCollection

        defaultStories.StoriesID = 0
        defaultStories.StoriesType = "Select One"
        theStoriesCollection.add(defaultStories)


        newStoriesCollection = New WT.StoriesCollection
        newStoriesCollection = WT.Stories.getStories
        For Each theStories In newStoriesCollection
            If theStories.StoriesType <> "Default" Then
                theStoriesCollection.add(theStories)
            End If
        Next

        With cbStories
            .DataSource = theStoriesCollection
            .DisplayMember = "StoriesType"
            .ValueMember = "StoriesID"
        End With


    End Sub
    ''' <summary>
    ''' Selection is reset to the first entry on every call. An empty collection would make
    ''' SelectedIndex = 0 throw ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub loadConveyance()
        Dim theMRV As New WT.ConveyanceCollection
        theMRV = WT.Conveyance.getConveyances()
        With cbConveyance
            .DataSource = theMRV
            .DisplayMember = "ConveyanceType"
            .ValueMember = "ConveyanceID"
        End With

        cbConveyance.SelectedIndex = 0
    End Sub
    Private Sub loadSprinkler()
        Dim theMRV As New WT.SprinklerCollection
        theMRV = WT.Sprinkler.getSprinklers()
        With cbSprinkler
            .DataSource = theMRV
            .DisplayMember = "SprinklerType"
            .ValueMember = "SprinklerID"
        End With

        cbSprinkler.SelectedIndex = 0
    End Sub
#End Region


#Region "Set Basic Info"
    ''' <summary>
    ''' Creates a new property record. Every child record gets its own GUID and points back to
    ''' Me.PropertyID, adjustment IDs start at 1, and both addresses start with the same fixed
    ''' state, suffix and county IDs. The record is then saved through AddBasePropertyInfo, and its
    ''' ID is added to frmMDIParent.deleteProperties.
    ''' </summary>
    Private Sub setBasicPropertyInfo()
        Me.PropertyID = Guid.NewGuid.ToString
        With ThisProperty
            .ThePropertyID = Guid.NewGuid.ToString
            ' From here on, Me.PropertyID equals ThePropertyID, so the child records below point
            ' at the saved property ID.
            PropertyID = .ThePropertyID
            .StructureType = "NonResidential"
            .OriginalDataBaseID = frmMDIParent.theDataBase.DataBaseID
            .IsOverwritable = True

            .TheAdjustments.AdjustmentsID = Guid.NewGuid.ToString
            .TheAdjustments.ConveyanceID = 1
            .TheAdjustments.ExteriorFinishID = 1
            .TheAdjustments.FoundationID = 1
            .TheAdjustments.HVACID = 1
            .TheAdjustments.PropertyID = Me.PropertyID

            .TheAdjustments.RoofingID = 1
            .TheAdjustments.SprinklerID = 1
            .TheAdjustments.StoryID = 1
            .TheAdjustments.SuperstructureID = 1


            .TheSquareFoot.SquareFootID = Guid.NewGuid.ToString
            .TheSquareFoot.PropertyID = Me.PropertyID
            .TheSquareFoot.TotalSquareFoot = 0

            .NFIPInfo.NFIPInfoID = Guid.NewGuid.ToString
            .NFIPInfo.PropertyID = Me.PropertyID
            ' "Select One", the zone the write stores for an unset one.
            .NFIPInfo.FirmZoneID = 1

            .OwnerAddress.OwnerAddressID = Guid.NewGuid.ToString
            .OwnerAddress.ThePropertyID = Me.PropertyID
            .OwnerAddress.StateID = 60
            .OwnerAddress.StreetSuffixID = 203
            .OwnerAddress.CountyID = 3252
            .OwnerAddress.SameChecked = False

            .ThePropertyAddress.ThePropertyAddressID = Guid.NewGuid.ToString
            .ThePropertyAddress.ThePropertyID = Me.PropertyID
            .ThePropertyAddress.StateID = 60
            .ThePropertyAddress.StreetSuffixID = 203
            .ThePropertyAddress.CountyID = 3252

        End With
        WT.TheProperty.AddBasePropertyInfo(ThisProperty)
        frmMDIParent.deleteProperties.Add(ThisProperty.ThePropertyID, ThisProperty.ThePropertyID)
    End Sub

    ''' <summary>
    ''' Creates a new assessment record. Depreciation starts at DepreciationValueID 0 with value -1,
    ''' which makes Load show the rating combo. The record is saved, a version row tagged "2.0" is
    ''' written, and its ID is added to frmMDIParent.deleteAssessment.
    ''' </summary>
    Private Sub setBasicAssessmentInfo()
        With ThisAssessment
            ' Both IDs are set before the With body uses AssessmentID for every child record and
            ' passes VersionID to addAssessmentToSDEVersionTable.
            AssessmentID = Guid.NewGuid.ToString
            VersionID = Guid.NewGuid.ToString

            .AssessmentID = AssessmentID
            .PropertyID = Me.PropertyID
            .IsComplete = False
            .TheAssessmentPreview.AssessmentPreviewID = Guid.NewGuid.ToString
            .TheAssessmentPreview.AssessmentID = AssessmentID
            .TheDepreciation.DepreciationID = Guid.NewGuid.ToString
            .TheDepreciation.AssessmentID = AssessmentID
            .TheDepreciation.DepreciationValueID = 0
            .TheDepreciation.DepreciationValue = -1
            .TheDepreciation.Explanation = ""

            .TheInspector.AssessmentID = AssessmentID
            .TheInspector.InspectorID = Guid.NewGuid.ToString

            .TheOutputSummary.AssessmentID = AssessmentID
            .TheOutputSummary.OutputSummaryID = Guid.NewGuid.ToString
            .TheOutputSummary.CostOFRepairsID = 1
            .TheOutputSummary.ValueOfBuildingID = 1
            .TheSquareFoot.AssessmentID = AssessmentID
            .LocalMultiplier = 1
            ' HistoricProperty is Nothing only when Load created the property in this same run. An
            ' existing property seeds the assessment with a clone of its stored square footage
            ' instead of an empty total.
            If HistoricProperty Is Nothing Then
                .TheSquareFoot.SquareFootID = Guid.NewGuid.ToString
                .TheSquareFoot.TotalSquareFoot = 0
            Else
                .TheSquareFoot = CloneSquareFoot(HistoricProperty.TheSquareFoot)
                .TheSquareFoot.AssessmentID = AssessmentID
            End If
            .TheAdditionalAdjustments.AdditionalAdjustmentsID = Guid.NewGuid.ToString
            .TheAdditionalAdjustments.AssessmentID = AssessmentID

        End With
        WT.Assessment.AddBasicAssessment(ThisAssessment)
        WT.Utilities.addAssessmentToSDEVersionTable(VersionID, PropertyID, AssessmentID, "2.0")
        frmMDIParent.deleteAssessment.Add(ThisAssessment.AssessmentID, ThisAssessment.AssessmentID)
    End Sub
#End Region


End Class
