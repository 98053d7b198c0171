' Edits the single set of default values kept in the database. On load the form counts the stored
' records, binds the drop-downs, and when a record exists copies the first one into the controls.
' While the user works, each control's Validating or change handler runs the shared validation
' rule under that control's name, copies the value into ThisDefaultValue and raises doSave once
' loading has finished. The Save button runs the full validation and stops on blocking errors. It
' asks the user about suggestions, then calls getValues and either updates or adds the record
' according to newDV. FormClosing asks again whenever doSave is still set.
Imports BELMETEC

Public Class frmDefaultValues
    Dim theMessage As frmMessage
    Dim theConfirm As frmConfirmString
    Dim theConfirm1 As frmConfirm
    ''' <summary>
    ''' Record handed to the update or add call. The Validating handlers fill it field by field, but
    ''' getValues overwrites every field just before each save, so only getValues' encoding reaches
    ''' the database.
    ''' </summary>
    Public ThisDefaultValue As New CALMEVIO.BELMETEC.DefaultValues
    Public CheckLatLong As Boolean
    ''' <summary>
    ''' ErrorProvider1 shows the stop icon and blocks saving while it holds any message.
    ''' ErrorProvider2 shows the suggestion icon; it only triggers a confirmation and gates some
    ''' field copies.
    ''' </summary>
    Public ErrorProvider1 As MyErrorProvider
    Public ErrorProvider2 As MyErrorProvider
    ''' <summary>
    ''' True for the whole of Load and again just before Close after a save. Every handler that
    ''' raises doSave checks it first, so programmatic changes to controls do not count as user
    ''' edits.
    ''' </summary>
    Private isloading As Boolean
    ''' <summary>
    ''' Dirty flag. FormClosing prompts to save only while it is True, and every save path clears
    ''' it.
    ''' </summary>
    Private doSave As Boolean
    ''' <summary>
    ''' Chooses between the add call (True) and the update call (False) in both Save and
    ''' FormClosing. It is True when no record existed at load or after Delete.
    ''' </summary>
    Dim newDV As Boolean
    ''' <summary>
    ''' True only if a record existed at load. When it is False and the user declines to save on
    ''' closing, the stored default values are deleted.
    ''' </summary>
    Dim isEdit As Boolean

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub frmDefaultValues_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The flood duration and unit controls start disabled; they are enabled only when the
        ' cause-of-damage index is 2 or 3.
        Me.tbdvDurationOfFlood.Enabled = False
        cbdvUnitOfMeasureTime.Enabled = False
        doSave = False
        newDV = True ' set to newDV first then checks is there are any default values to update or add and sets the flag
        isloading = True
        Me.Cursor = Cursors.WaitCursor
        ' A count below 1 means there is no stored record yet. The controls then keep their
        ' designer defaults and the record will be added rather than updated.
        If (CALMEVIO.BELMETEC.DefaultValues.getAllDefaultValues.Count < 1) Then 'this is a new one
            ' In both branches the error providers are created before the drop-downs are bound.
            ' The record fields are copied in only after binding, because that copy sets positions
            ' and values on the bound combo boxes.
            loadErrorHandlerStuff()
            loadDropDowns()
            isEdit = False
        Else
            loadErrorHandlerStuff()
            loadDropDowns()
            loadDefaultValuesInfo()
            ' isEdit is set only here; Delete sets newDV again, so a save after it adds a new record.
            newDV = False
            isEdit = True
        End If
        Me.Cursor = Cursors.Default
        ' Cleared only after every control has been filled, because filling them fires selection
        ' and text handlers that would otherwise set doSave.
        isloading = False
        ' The form name is recorded under "Form Name" in the error details that Save and
        ' FormClosing publish.
        Me.Name = "frmDefaultValues"
        frmMDIParent.loadStatusBar()
    End Sub
    ''' <summary>
    ''' Reads only the first record of the collection. Each field has its own Try, so a missing or
    ''' unconvertible value leaves that one control unchanged while the rest still load; an empty
    ''' collection makes every item(0) throw and leaves all controls as they were.
    ''' </summary>
    Private Sub loadDefaultValuesInfo()
        'load values in the form from the object
        Dim theDefaultValues As CALMEVIO.BELMETEC.DefaultValuesCollection = CALMEVIO.BELMETEC.DefaultValuesDB.getAllDefaultValues 'pull all default values

        Try
            tbdvCity.Text = theDefaultValues.item(0).City
        Catch ex As Exception

        End Try
        Try
            ' The state is restored by list position. Setting it raises SelectedIndexChanged,
            ' which rebuilds the county list for that state, so the county must be restored after
            ' this line.
            cbdvState.SelectedIndex = theDefaultValues.item(0).StateID

        Catch ex As Exception

        End Try
        Try
            ' The county is matched by CountyID against the list just rebuilt for the restored
            ' state. A county that is not in that list leaves the selection as populateCounties
            ' set it.
            cbdvCounty.SelectedValue = theDefaultValues.item(0).CountyID

        Catch ex As Exception

        End Try
        Try
            Me.tbdvZip.Text = theDefaultValues.item(0).Zip

        Catch ex As Exception

        End Try
        Try
            Me.tbdvYearOfConstruction.Text = theDefaultValues.item(0).YearOfConstruction

        Catch ex As Exception

        End Try
        Try
            Me.tbdvDatum.Text = theDefaultValues.item(0).Datum

        Catch ex As Exception

        End Try
        Try
            Me.cbdvDateDamagedOccurred.Value = theDefaultValues.item(0).DateDamagedOccurred

        Catch ex As Exception

        End Try
        Try
            Me.cbdvCauseOfDamage.SelectedIndex = theDefaultValues.item(0).CauseOfDamage
        Catch ex As Exception

        End Try
        ' Same index test as cbdvCauseOfDamage_SelectedIndexChanged. Duration and unit are loaded
        ' only for these two causes, so for any other cause they stay blank and disabled.
        If cbdvCauseOfDamage.SelectedIndex = 2 Or cbdvCauseOfDamage.SelectedIndex = 3 Then 'if flood
            Me.tbdvDurationOfFlood.Enabled = True
            Me.cbdvUnitOfMeasureTime.Enabled = True
            Try
                Me.tbdvDurationOfFlood.Text = theDefaultValues.item(0).DurationOfFlood
            Catch ex As Exception

            End Try

            Try
                Me.cbdvUnitOfMeasureTime.SelectedIndex = theDefaultValues.item(0).DurationOfFloodUnit
            Catch ex As Exception

            End Try
        End If

        Try
            Me.tbdvInspectedBy.Text = theDefaultValues.item(0).InspectedBy

        Catch ex As Exception

        End Try
        Try
            ' TrimEnd strips only trailing parentheses and hyphens: "(555)123-4567-" becomes
            ' "(555)123-4567", and inner punctuation stays.
            Dim trimChars As Char() = {"("c, ")"c, "-"c} 'c for character type
            Me.tbdvInspectorPhoneNumber.Text = theDefaultValues.item(0).InspectorsPhone.TrimEnd(trimChars)

        Catch ex As Exception

        End Try
        Try
            Me.cbdvDateOfInspection.Value = theDefaultValues.item(0).DateOfInspection

        Catch ex As Exception

        End Try
        Try
            Me.tbdvNFIPCommunityName.Text = theDefaultValues.item(0).NFIPCommunityName

        Catch ex As Exception

        End Try
        Try
            Me.tbdvNFIPCommunityID.Text = theDefaultValues.item(0).NFIPCommunityID

        Catch ex As Exception

        End Try
        Try
            Me.cbdvDateOfFirmPanel.Value = theDefaultValues.item(0).DateOfFirmPanel

        Catch ex As Exception

        End Try
        Try
            Me.cbdvFirmZone.SelectedIndex = theDefaultValues.item(0).FirmZone
        Catch ex As Exception

        End Try
        Try
            Me.tbdvFirmPanelNumber.Text = theDefaultValues.item(0).FirmPanelNumber
        Catch ex As Exception

        End Try
        Try
            Me.cbdvSuffix.SelectedIndex = theDefaultValues.item(0).Suffix
        Catch ex As Exception

        End Try
        Try
            ' A numeric BFE is shown with two decimals, so 12.5 appears as 12.50. A non-numeric
            ' stored value leaves the box unchanged.
            If IsNumeric(theDefaultValues.item(0).BFE) Then
                Me.tbdvBFE.Text = FormatNumber(theDefaultValues.item(0).BFE, 2)
            End If

        Catch ex As Exception

        End Try
        Try
            Me.cbdvFW.SelectedIndex = theDefaultValues.item(0).RegulatoryFloodway
        Catch ex As Exception

        End Try
        Try
            Me.rtbdvCommunityUse.Text = theDefaultValues.item(0).CommunityUse
        Catch ex As Exception

        End Try
        Try
            Me.tbdvLocalMultiplier.Text = theDefaultValues.item(0).LocalMultiplier
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Builds the two providers with their icons from the Images folder under the application base
    ''' directory. Icon's constructor throws if a file is missing, and nothing here catches it, so
    ''' Load would fail.
    ''' </summary>
    Private Sub loadErrorHandlerStuff()
        Me.ErrorProvider1 = New MyErrorProvider 'for stop
        Dim anIcon As New Icon(System.AppDomain.CurrentDomain.BaseDirectory & "Images\ErrorStop.ico")
        Me.ErrorProvider1.Icon = anIcon
        Me.ErrorProvider1.BlinkStyle = ErrorBlinkStyle.NeverBlink

        Me.ErrorProvider2 = New MyErrorProvider 'for suggestion 
        Dim anIcon2 As New Icon(System.AppDomain.CurrentDomain.BaseDirectory & "Images\ErrorSuggestion.ico")
        Me.ErrorProvider2.Icon = anIcon2
        Me.ErrorProvider2.BlinkStyle = ErrorBlinkStyle.NeverBlink

    End Sub

#Region "load dropdowns"
    ''' <summary>
    ''' Binds the fixed lists. The county list is not bound here; populateCounties fills it whenever
    ''' the state selection or text changes.
    ''' </summary>
    Private Sub loadDropDowns()
        loadCauseOfDamage()
        LoadState()
        LoadFloodWay()
        LoadFirmZone()
    End Sub
    Private Sub loadCauseOfDamage()
        Dim theDamageTypes As New CALMEVIO.BELMETEC.DamageTypeCollection
        theDamageTypes = CALMEVIO.BELMETEC.DamageType.getDamageTypes
        With Me.cbdvCauseOfDamage
            .DataSource = theDamageTypes
            ' DisplayMember and ValueMember name properties of the bound items. SelectedValue then
            ' returns the ID, which getValues uses for state and county.
            .DisplayMember = "DamageType"
            .ValueMember = "DamageID"
        End With
    End Sub
    Private Sub LoadState()
        Dim theStates As New CALMEVIO.BELMETEC.StateCollection
        Dim theTOnly As New CALMEVIO.BELMETEC.StateCollection
        theStates = CALMEVIO.BELMETEC.State.getStates

        theTOnly = CALMEVIO.BELMETEC.State.getStates
        With Me.cbdvState
            .DataSource = theStates
            .DisplayMember = "State"
            .ValueMember = "StateID"
        End With

    End Sub
    Private Sub LoadFloodWay()
        Dim theFWs As New CALMEVIO.BELMETEC.FloodWayTypeCollection
        theFWs = CALMEVIO.BELMETEC.FloodWayType.getAllFloodWayTypes
        With Me.cbdvFW
            .DataSource = theFWs
            .DisplayMember = "FloodWay"
            .ValueMember = "FloodWayID"
        End With
    End Sub
    Private Sub LoadFirmZone()
        Dim theFws As New CALMEVIO.BELMETEC.FirmZoneCollection
        theFws = CALMEVIO.BELMETEC.FirmZone.getAllFirmZones
        With Me.cbdvFirmZone
            .DataSource = theFws
            .DisplayMember = "FirmZone"
            .ValueMember = "FirmZoneID"
        End With
    End Sub
#End Region

#Region "validation stuff"


    ''' <summary>
    ''' Wired to Validating despite its name. Cancel is never set, so focus always moves on; the
    ''' check only marks the field through the error providers.
    ''' </summary>
    Private Sub tbdvCity_Validated(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbdvCity.Validating
        ValidationRules.validationCheckDefaultValues(Me, "tbdvCity")
        Me.ThisDefaultValue.City = Me.tbdvCity.Text
        If Not Me.isloading Then
            Me.doSave = True
        End If

    End Sub

    ''' <summary>
    ''' Passes the wheel to the form and marks the event handled, so scrolling over the combo box no
    ''' longer changes its selection. WinForms supplies HandledMouseEventArgs for wheel events on
    ''' controls, which is why the cast is made.
    ''' </summary>
    Public Sub cbdvState_MouseWheel(ByVal sender As Object, ByVal m As MouseEventArgs) Handles cbdvState.MouseWheel
        MyBase.OnMouseWheel(m)
        CType(m, HandledMouseEventArgs).Handled = True
    End Sub
    Private Sub cbdvState_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbdvState.SelectedIndexChanged
        ' Index 0 and index 60 skip the state rule. 60 is what cbdvState_Leave assigns after an
        ' unrecognised name, and 0 is what Clear and Delete assign.
        If cbdvState.SelectedIndex <> 60 And cbdvState.SelectedIndex <> 0 Then
            ValidationRules.validationCheckDefaultValues(Me, "cbdvState")
        End If

        ' Runs on every selection change, including the ones made while loading, so the county
        ' list always matches the current state.
        populateCounties(Me.cbdvCounty)

        If Not Me.isloading Then
            Me.doSave = True
        End If

    End Sub
    Public Sub cbdvCounty_MouseWheel(ByVal sender As Object, ByVal m As MouseEventArgs) Handles cbdvCounty.MouseWheel
        MyBase.OnMouseWheel(m)
        CType(m, HandledMouseEventArgs).Handled = True
    End Sub
    Private Sub cbdvCounty_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbdvCounty.SelectedIndexChanged
        ' Index 0, index 3252 and no selection skip validation. No selection (-1) is what
        ' cbdvCounty_Leave assigns after an unrecognised county name.
        If cbdvCounty.SelectedIndex <> 3252 And cbdvCounty.SelectedIndex > 0 Then
            ValidationRules.validationCheckDefaultValues(Me, "cbdvCounty")
        End If

    End Sub
    ''' <summary>
    ''' Typed text also rebuilds the county list, so each keystroke in the state box clears the
    ''' county choice and rebinds it.
    ''' </summary>
    Private Sub cbdvState_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbdvState.TextChanged
        populateCounties(Me.cbdvCounty)
        If Not Me.isloading Then
            Me.doSave = True
        End If

    End Sub
    ''' <summary>
    ''' Accepts the typed text if it exactly matches a full state name (case-sensitive) or, in upper
    ''' case, matches an abbreviation. An abbreviation is replaced by the full name, so "oh" becomes
    ''' the name of the item whose StateAbb is "OH". With no items the text is accepted.
    ''' </summary>
    Private Sub cbdvState_Leave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cbdvState.Leave
        Dim i As Integer = 0 'counter
        Dim isIncorrect As Boolean = False
        For Each theState As CALMEVIO.BELMETEC.State In Me.cbdvState.Items
            ' Both tests run against each item in turn, and the loop stops at the first hit.
            ' isIncorrect therefore reflects only the last item checked when nothing matched.
            If Me.cbdvState.Text <> theState.State.ToString Then 'did not check for blank so the user can play with the drop down and leave it blank (changed their mind about the state)
                isIncorrect = True
            Else
                isIncorrect = False
                Exit For
            End If

            If Me.cbdvState.Text.ToUpper = theState.StateAbb.ToString Then 'if they enter the state abbreviation and it is correct;
                isIncorrect = False
                Me.cbdvState.Text = theState.State.ToString 'change state abbreviation to state name
                Exit For
            End If
            i += 1
        Next
        If isIncorrect Then
            Dim aForm = New frmMessage
            aForm.BannerText = "Default Values"
            aForm.theMessage = "'" & Me.cbdvState.Text & "' is not a correct state. Please select a correct state name from the list."
            aForm.ShowDialog()
            ' Index 60 is the position cbdvState_SelectedIndexChanged and populateCounties treat
            ' as no usable state, so the county list falls back to its placeholder item.
            Me.cbdvState.SelectedIndex = 60
        End If
    End Sub
    Private Sub cbdvState_Validated(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbdvState.Validating
        ValidationRules.validationCheckDefaultValues(Me, "cbdvState")
        ' StateID is stored as the list position here; getValues later replaces it with
        ' SelectedValue before any save.
        Me.ThisDefaultValue.StateID = Me.cbdvState.SelectedIndex
        If Not Me.isloading Then
            Me.doSave = True
        End If
    End Sub
    ''' <summary>
    ''' Always rebinds cbdvCounty directly. Binding and DataSource must be cleared before
    ''' Items.Clear, because WinForms does not allow the Items collection to be modified while a
    ''' DataSource is set.
    ''' </summary>
    Private Sub populateCounties(ByVal CountyDD As System.Windows.Forms.ComboBox)
        Dim theCounties As New CALMEVIO.BELMETEC.CountyCollection
        cbdvCounty.DataBindings.Clear()
        cbdvCounty.DataSource = Nothing
        cbdvCounty.Items.Clear()
        ' Only state positions 1 through 59 load counties, using the selected StateID. Position 0,
        ' position 60 and above give a single "Select a State First" item instead.
        If cbdvState.SelectedIndex > 0 And cbdvState.SelectedIndex < 60 Then 'get proper county info here
            theCounties = CALMEVIO.BELMETEC.County.getCountyByStateID(cbdvState.SelectedValue)
            With cbdvCounty
                .DataSource = theCounties
                .DisplayMember = "County"
                .ValueMember = "CountyID"
            End With
        Else 'if their state selection is changed to 'All' then clear the county drop down as is selection process.
            Dim theItem As New CALMEVIO.BELMETEC.ListItem
            theItem.ID = CStr(0)
            theItem.Name = "Select a State First"
            cbdvCounty.Items.Add(theItem)
            ' Selecting the placeholder raises the county's SelectedIndexChanged. It is not
            ' validated there, because that handler requires an index above 0.
            cbdvCounty.SelectedIndex = 0
        End If
        If Not Me.isloading Then
            Me.doSave = True
        End If
    End Sub

    Private Sub tbdvLocalMultiplier_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbdvLocalMultiplier.TextChanged
        ' Copied on every keystroke with no validation and without raising doSave; getValues
        ' copies it again before saving.
        Me.ThisDefaultValue.LocalMultiplier = Me.tbdvLocalMultiplier.Text

    End Sub
    Private Sub cbdvCounty_Validated(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbdvCounty.Validating
        ValidationRules.validationCheckDefaultValues(Me, "cbdvCounty")
        ' CountyID is stored as the list position here; getValues replaces it with SelectedValue
        ' before any save.
        Me.ThisDefaultValue.CountyID = Me.cbdvCounty.SelectedIndex
        If Not Me.isloading Then
            Me.doSave = True
        End If

    End Sub
    ''' <summary>
    ''' Compares the typed text with each county name without regard to case. A match rewrites the
    ''' text to the stored spelling, so "franklin" becomes "Franklin" if that name is listed; an
    ''' empty list leaves isIncorrect False.
    ''' </summary>
    Private Sub cbdvCounty_Leave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cbdvCounty.Leave

        Try
            Dim i As Integer = 0 'counter
            Dim sTemp As String
            Dim isIncorrect As Boolean = False
            sTemp = ""
            For Each theCounty As CALMEVIO.BELMETEC.County In Me.cbdvCounty.Items
                sTemp = theCounty.County.ToString
                If Me.cbdvCounty.Text.ToUpper <> theCounty.County.ToUpper Then
                    isIncorrect = True
                Else
                    isIncorrect = False
                    Me.cbdvCounty.Text = sTemp
                    Exit For
                End If

                i += 1
            Next
            If isIncorrect Then
                Dim aForm = New frmMessage
                aForm.BannerText = "Default Values"
                aForm.theMessage = "'" & Me.cbdvCounty.Text & "' is not a correct county name. Please select a correct county name from the list."
                aForm.ShowDialog()
                ' Clearing the selection lets getValues store CountyID 0 for this entry.
                Me.cbdvCounty.SelectedIndex = -1
                Exit Sub
            End If
        Catch tBug As Exception
            Dim aForm = New frmMessage
            aForm.BannerText = "Default Values"
            aForm.theMessage = "Error: Unable to determine county. Please make sure you have a state selected before trying to edit a county name."
            aForm.ShowDialog()
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Runs the rule first, then blanks any non-numeric text, so "12a" becomes "". Blanking raises
    ''' TextChanged once more, and the empty string passes the test, which ends the chain.
    ''' </summary>
    Private Sub tbdvDurationOfFlood_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbdvDurationOfFlood.TextChanged
        ValidationRules.validationCheckDefaultValues(Me, "tbdvDurationOfFlood")
        If Not IsNumeric(Me.tbdvDurationOfFlood.Text) And Me.tbdvDurationOfFlood.Text <> "" Then
            Me.tbdvDurationOfFlood.Text = ""
        End If
    End Sub

    Public Sub cbdvUnitOfMeasureTime_MouseWheel(ByVal sender As Object, ByVal m As MouseEventArgs) Handles cbdvUnitOfMeasureTime.MouseWheel
        MyBase.OnMouseWheel(m)
        CType(m, HandledMouseEventArgs).Handled = True
    End Sub
    Private Sub cbdvUnitOfMeasureTime_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbdvUnitOfMeasureTime.SelectedIndexChanged
        ValidationRules.validationCheckDefaultValues(Me, "cbdvUnitOfMeasureTime")
    End Sub

    Private Sub tbdvZip_Validated(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbdvZip.Validating
        ValidationRules.validationCheckDefaultValues(Me, "tbdvZip")
        Try

            ' If assigning the text throws, Zip falls back to 0 instead of leaving the previous
            ' value.
            Me.ThisDefaultValue.Zip = Me.tbdvZip.Text
        Catch tBug As Exception
            Me.ThisDefaultValue.Zip = 0
        End Try
        If Not Me.isloading Then
            Me.doSave = True
        End If
    End Sub
    Private Sub cbdvDateOfConstruction_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbdvYearOfConstruction.Validating
        ' The rule is asked for under the key "cbdvDateOfConstruction", but its result is read
        ' from ErrorProvider2 on the year box. The year is copied only when that message is empty.
        ValidationRules.validationCheckDefaultValues(Me, "cbdvDateOfConstruction")
        If Me.ErrorProvider2.GetError(Me.tbdvYearOfConstruction).Length < 1 Then
            Me.ThisDefaultValue.YearOfConstruction = Me.tbdvYearOfConstruction.Text
        End If
        If Not Me.isloading Then
            Me.doSave = True
        End If
    End Sub

    Private Sub tbdvNFIPCommunityName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbdvNFIPCommunityName.Validating
        ' No rule is run for the community name; the text is copied as is.
        Me.ThisDefaultValue.NFIPCommunityName = Me.tbdvNFIPCommunityName.Text
        If Not Me.isloading Then
            Me.doSave = True
        End If
    End Sub
    Private Sub tbdvNFIPCommunityID_Validated(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbdvNFIPCommunityID.Validating

        ValidationRules.validationCheckDefaultValues(Me, "tbdvNFIPCommunityID")
        ' This field alone is gated on the blocking provider rather than the suggestion provider.
        ' If assigning the text throws, the ID falls back to 0.
        If (ErrorProvider1.GetError(tbdvNFIPCommunityID).Length) = 0 Then 'ensures validation error is void. If error is not void, property is not set.
            Try
                Me.ThisDefaultValue.NFIPCommunityID = Me.tbdvNFIPCommunityID.Text
            Catch tBug As Exception
                Me.ThisDefaultValue.NFIPCommunityID = 0
            End Try
        End If
        If Not Me.isloading Then
            Me.doSave = True
        End If
    End Sub

    Private Sub tbdvFirmPanelNumber_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbdvFirmPanelNumber.Validating
        ValidationRules.validationCheckDefaultValues(Me, "tbdvFirmPanelNumber")
        If Me.ErrorProvider2.GetError(Me.tbdvFirmPanelNumber).Length < 1 Then
            Me.ThisDefaultValue.FirmPanelNumber = Me.tbdvFirmPanelNumber.Text
        End If
        If Not Me.isloading Then
            Me.doSave = True
        End If
    End Sub
    Private Sub tbdvBFE_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbdvBFE.Validating
        ValidationRules.validationCheckDefaultValues(Me, "tbdvBFE")
        ' CDbl throws InvalidCastException for text such as "abc" or "", and BFE then becomes 0.
        ' Other exception types are not caught here.
        If Me.ErrorProvider2.GetError(Me.tbdvBFE).Length < 1 Then
            Try
                Me.ThisDefaultValue.BFE = CDbl(Me.tbdvBFE.Text)
            Catch ex As System.InvalidCastException
                Me.ThisDefaultValue.BFE = CDbl(0)
            End Try

        End If
        If Not Me.isloading Then
            Me.doSave = True
        End If

    End Sub

    Private Sub cbdvSuffix_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbdvSuffix.Validating
        ValidationRules.validationCheckDefaultValues(Me, "cbdvSuffix")
        If Me.ErrorProvider2.GetError(Me.cbdvSuffix).Length < 1 Then
            ' The suffix is stored by list position, which is also what getValues uses.
            Me.ThisDefaultValue.Suffix = Me.cbdvSuffix.SelectedIndex
        End If
        If Not Me.isloading Then
            Me.doSave = True
        End If
    End Sub

    Private Sub cbdvFirmZone_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbdvFirmZone.Validating
        ValidationRules.validationCheckDefaultValues(Me, "cbdvFirmZone")
        If Me.ErrorProvider2.GetError(Me.cbdvFirmZone).Length < 1 Then
            ' Stored here as SelectedValue, but getValues writes SelectedIndex before saving, so
            ' the saved zone is a list position.
            Me.ThisDefaultValue.FirmZone = Me.cbdvFirmZone.SelectedValue
        End If
        If Not Me.isloading Then
            Me.doSave = True
        End If
    End Sub
    Private Sub cbdvDateOfFirmPanel_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbdvDateOfFirmPanel.Validating
        ValidationRules.validationCheckDefaultValues(Me, "cbdvDateOfFirmPanel")
        If Me.ErrorProvider2.GetError(Me.cbdvDateOfFirmPanel).Length < 1 Then
            ' The picker's display text is stored, not its Date value; getValues does the same.
            Me.ThisDefaultValue.DateOfFirmPanel = Me.cbdvDateOfFirmPanel.Text
        End If
        If Not Me.isloading Then
            Me.doSave = True
        End If
    End Sub
    Private Sub cbdvFW_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbdvFW.Validating
        ValidationRules.validationCheckDefaultValues(Me, "cbdvFW")
        If Me.ErrorProvider2.GetError(Me.cbdvFW).Length < 1 Then
            ' Stored here as SelectedValue, while getValues stores SelectedIndex or 0 for "Select
            ' One".
            Me.ThisDefaultValue.RegulatoryFloodway = Me.cbdvFW.SelectedValue
        End If
        If Not Me.isloading Then
            Me.doSave = True
        End If
    End Sub

    ''' <summary>
    ''' Copies every control into ThisDefaultValue immediately before an add or update, overriding
    ''' whatever the Validating handlers stored. State and county are saved by SelectedValue (0 when
    ''' nothing is selected). Suffix, firm zone, floodway, cause of damage and flood unit are saved
    ''' by list position.
    ''' </summary>
    Private Sub getValues()
        Me.ThisDefaultValue.Datum = Me.tbdvDatum.Text
        Me.ThisDefaultValue.Zip = Me.tbdvZip.Text
        Me.ThisDefaultValue.City = Me.tbdvCity.Text
        Me.ThisDefaultValue.FirmPanelNumber = Me.tbdvFirmPanelNumber.Text
        Me.ThisDefaultValue.FirmZone = Me.cbdvFirmZone.SelectedIndex
        Me.ThisDefaultValue.InspectedBy = Me.tbdvInspectedBy.Text
        Me.ThisDefaultValue.NFIPCommunityName = Me.tbdvNFIPCommunityName.Text
        Me.ThisDefaultValue.NFIPCommunityID = Me.tbdvNFIPCommunityID.Text
        Me.ThisDefaultValue.YearOfConstruction = Me.tbdvYearOfConstruction.Text
        Me.ThisDefaultValue.LocalMultiplier = Me.tbdvLocalMultiplier.Text
        If Me.cbdvSuffix.SelectedIndex < 0 Then
            Me.ThisDefaultValue.Suffix = 0
        Else
            Me.ThisDefaultValue.Suffix = Me.cbdvSuffix.SelectedIndex
        End If
        If Me.cbdvState.SelectedIndex < 0 Then
            Me.ThisDefaultValue.StateID = 0
        Else
            Me.ThisDefaultValue.StateID = Me.cbdvState.SelectedValue
        End If
        If Me.cbdvCounty.SelectedIndex < 0 Then
            Me.ThisDefaultValue.CountyID = 0
        Else
            Me.ThisDefaultValue.CountyID = Me.cbdvCounty.SelectedValue
        End If
        ' The floodway placeholder text maps to 0; any other text stores the selected position.
        If Me.cbdvFW.Text = "Select One" Then
            Me.ThisDefaultValue.RegulatoryFloodway = 0
        Else
            Me.ThisDefaultValue.RegulatoryFloodway = Me.cbdvFW.SelectedIndex
        End If
        ' Only the count of characters left after removing parentheses, hyphens and spaces is
        ' tested. "(555) 123-4567" leaves 10 and is stored exactly as typed; "555-12" leaves 5 and
        ' is stored as an empty string.
        Dim theEditValue As String = Me.tbdvInspectorPhoneNumber.Text
        theEditValue = theEditValue.Replace("(", "")
        theEditValue = theEditValue.Replace(")", "")
        theEditValue = theEditValue.Replace("-", "")
        theEditValue = theEditValue.Replace(" ", "") 'replace spaces

        'if the phone number does not have 7 or 10 digits, then delete the phone number that was entered when saving.
        If theEditValue.Length = 7 Or theEditValue.Length = 10 Then
            Me.ThisDefaultValue.InspectorsPhone = Me.tbdvInspectorPhoneNumber.Text
        Else
            Me.ThisDefaultValue.InspectorsPhone = ""
        End If
        ' The placeholder text must match exactly, including the double space, to map to 0.
        If Me.cbdvCauseOfDamage.Text = "Select a  Damage" Then
            Me.ThisDefaultValue.CauseOfDamage = 0
        Else
            Me.ThisDefaultValue.CauseOfDamage = Me.cbdvCauseOfDamage.SelectedIndex
        End If

        Me.ThisDefaultValue.CommunityUse = Me.rtbdvCommunityUse.Text
        Me.ThisDefaultValue.DateOfFirmPanel = Me.cbdvDateOfFirmPanel.Text
        Me.ThisDefaultValue.DateOfInspection = Me.cbdvDateOfInspection.Text
        ' Duration and unit are copied even while their controls are disabled, so values entered
        ' under a flood cause are kept after the cause changes.
        Me.ThisDefaultValue.DurationOfFlood = Me.tbdvDurationOfFlood.Text
        Me.ThisDefaultValue.DurationOfFloodUnit = Me.cbdvUnitOfMeasureTime.SelectedIndex
        Me.ThisDefaultValue.DateDamagedOccurred = Me.cbdvDateDamagedOccurred.Text
        If Me.tbdvBFE.Text = "" Then
            Me.ThisDefaultValue.BFE = 0.0
        Else
            ' A non-numeric BFE makes CDbl throw. The exception reaches the Catch in Save or
            ' FormClosing, which logs it and shows the error message.
            Me.ThisDefaultValue.BFE = CDbl(Me.tbdvBFE.Text)
        End If
    End Sub
    ''' <summary>
    ''' Returns "True" or "False" as text, produced by the implicit Boolean-to-String conversion.
    ''' DateDiff counts days from today to theDate, so tomorrow gives 1 and "False", while today
    ''' gives 0 and "True"; any exception also returns "False".
    ''' </summary>
    Public Function DateChecker(ByVal DateType As String, ByVal theDate As Date, ByVal theYear As Integer) As String
        Try
            DateChecker = ""
            Dim GoodDate As Boolean = True
            Dim iDiff As Integer = DateDiff(DateInterval.Day, Today, theDate)
            If iDiff > 0 Then 'date is in the future
                GoodDate = False
            End If
            DateChecker = GoodDate
        Catch Bug As Exception
            DateChecker = False
            Exit Function
        End Try
    End Function
    Private Sub tbdvInspectorPhoneNumber_Leave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles tbdvInspectorPhoneNumber.Leave
        ' The phone rule runs on Leave rather than Validating, and the number is only copied into
        ' the record by getValues.
        ValidationRules.validationCheckDefaultValues(Me, "tbdvInspectorPhoneNumber")
    End Sub

#End Region

#Region "save and delete stuff"
    ''' <summary>
    ''' Clears both providers and runs the rule with an empty control name, rather than one field's
    ''' name, before deciding. Blocking errors keep the form open; suggestions go to the user
    ''' through a three-button confirmation.
    ''' </summary>
    Private Sub btndvSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndvSave.Click
        Try
            Dim noErrors2 As Boolean = True
            Me.ErrorProvider1.ClearAll()
            Me.ErrorProvider2.ClearAll()
            ValidationRules.validationCheckDefaultValues(Me, "")
            If Me.ErrorProvider1.HasErrors Then
                theMessage = New frmMessage()
                theMessage.BannerText = "New Default Values"
                theMessage.theMessage = "The default values can't be saved until the errors marked with a red pushpin are addressed."
                theMessage.ShowDialog()
                noErrors2 = False
                Exit Sub
            ElseIf Me.ErrorProvider2.HasErrors Then
                theConfirm = New frmConfirmString()
                theConfirm.BannerText = "New Default Values"
                theConfirm.theMessage = "It is suggested that you complete all information that is marked with green pushpins."
                theConfirm.theQuestion = "Click the 'Close without Save' to exit this form without saving this information."
                theConfirm.bt1Text = "Save"
                theConfirm.bt2Text = "Address Suggestions"
                theConfirm.btNullText = "Close without Save"
                theConfirm.ShowDialog()
                ' The confirm form's result is text; a Nothing result, such as a dialog closed
                ' without a choice, is treated like asking to address the suggestions.
                Dim theResult As String = theConfirm.theResult
                If theResult = "Throw Error on purpose!" Or theResult Is Nothing Then
                    'The second button returns "Throw Error on purpose!", so the suggestions button
                    ' just resets the save flag and leaves the form open for the user to address them.
                    Me.doSave = False
                    Exit Sub
                Else
                    ' CBool turns "True" into a save and "False" into the not-saved path. Text
                    ' that CBool cannot convert throws and lands in the Catch below.
                    noErrors2 = CBool(theResult)
                End If
            End If
            ' doSave is cleared and isloading set before Close so that FormClosing does not ask a
            ' second time when closing validates the controls again.
            If noErrors2 And Not Me.newDV Then
                getValues()
                ' Replaces the stored record with the values getValues just copied.
                CALMEVIO.BELMETEC.DefaultValues.updDefaultValues(Me.ThisDefaultValue)
                theMessage = New frmMessage

                theMessage.BannerText = "New Default Values"
                theMessage.theMessage = "The default values were saved."
                theMessage.ShowDialog()
                Me.doSave = False
                Me.isloading = True
                Me.Close()
            ElseIf noErrors2 And Me.newDV Then
                getValues()
                ' Adds a new record; this branch is taken when none existed at load or after
                ' Delete.
                CALMEVIO.BELMETEC.DefaultValues.AddDefaultValues(Me.ThisDefaultValue)
                theMessage = New frmMessage

                theMessage.BannerText = "New Default Values"
                theMessage.theMessage = "The default values were saved."
                theMessage.ShowDialog()
                Me.doSave = False
                Me.isloading = True
                Me.Close()
            Else
                theMessage = New frmMessage

                theMessage.BannerText = "New Default Values"
                theMessage.theMessage = "The default values were not saved."
                theMessage.ShowDialog()
                Me.doSave = False
                Me.isloading = True
                Me.Close()
            End If
        Catch ex As Exception
            ' Publishes the form name, time, stack trace and source with the exception. The form
            ' stays open, so the user can retry.
            Dim myInfoList As New System.Collections.Specialized.NameValueCollection
            myInfoList.Add("Form Name", Me.Name)
            myInfoList.Add("Date / Time", Now)
            myInfoList.Add("Stack Trace", ex.StackTrace)
            myInfoList.Add("The Source", ex.Source)
            ErrorWriter.Publish(ex, myInfoList)
            theMessage = New frmMessage
            theMessage.BannerText = "New Default Values"
            theMessage.theMessage = "There was an error, please try again."
            theMessage.ShowDialog()
            Exit Sub
        End Try
    End Sub
    Private Sub frmDefaultValues_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Refreshes the parent's status bar after the form goes away, matching the refresh done at
        ' the end of Load.
        frmMDIParent.loadStatusBar()
    End Sub
    Private Sub frmDefaultValues_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Prompts only while doSave is set, so closing straight after any Save button path asks
        ' nothing. The two branches differ only in update versus add, chosen by newDV.
        If Me.doSave And Not Me.newDV Then
            theConfirm1 = New frmConfirm()
            theConfirm1.BannerText = "New Default Values"
            theConfirm1.theMessage = "Some fields contain text values. "
            theConfirm1.theQuestion = "Do you wish to save?"
            theConfirm1.bt1Text = "Save"
            theConfirm1.bt2Text = "Close without Save"
            theConfirm1.ShowDialog()
            Dim theResult As String = theConfirm1.theResult
            ' If the save fails, e.Cancel keeps the form open so the user's values are not lost.
            If CBool(theResult) Then
                Try
                    'save here
                    getValues()
                    CALMEVIO.BELMETEC.DefaultValues.updDefaultValues(Me.ThisDefaultValue)
                    theMessage = New frmMessage
                    theMessage.BannerText = "New Default Values"
                    theMessage.theMessage = "The default values were saved."
                    theMessage.ShowDialog()
                    Me.doSave = False
                Catch ex As Exception
                    Dim myInfoList As New System.Collections.Specialized.NameValueCollection
                    myInfoList.Add("Form Name", Me.Name)
                    myInfoList.Add("Date / Time", Now)
                    myInfoList.Add("Stack Trace", ex.StackTrace)
                    myInfoList.Add("The Source", ex.Source)
                    ErrorWriter.Publish(ex, myInfoList)
                    theMessage = New frmMessage
                    theMessage.BannerText = "New Default Values"
                    theMessage.theMessage = "There was an error, please try again."
                    theMessage.ShowDialog()
                    e.Cancel = True
                    Exit Sub
                End Try
            Else
                If Not isEdit Then 'if this is not an edit then no defaults existed to begin with, so delete any that a user might have accidentally saved
                    CALMEVIO.BELMETEC.DefaultValuesDB.deleteDefaultValues()
                End If
            End If
        ElseIf Me.doSave And Me.newDV Then
            theConfirm1 = New frmConfirm()
            theConfirm1.BannerText = "New Default Values"
            theConfirm1.theMessage = "Some fields contain text values. "
            theConfirm1.theQuestion = "Do you wish to save?"
            theConfirm1.bt1Text = "Save"
            theConfirm1.bt2Text = "Close without Save"
            theConfirm1.ShowDialog()
            Dim theResult As String = theConfirm1.theResult
            ' Same as the update branch above, except that the record is added.
            If CBool(theResult) Then
                Try
                    'save here
                    getValues()
                    CALMEVIO.BELMETEC.DefaultValues.AddDefaultValues(Me.ThisDefaultValue)
                    theMessage = New frmMessage
                    theMessage.BannerText = "New Default Values"
                    theMessage.theMessage = "The default values were saved."
                    theMessage.ShowDialog()
                    Me.doSave = False
                Catch ex As Exception
                    Dim myInfoList As New System.Collections.Specialized.NameValueCollection
                    myInfoList.Add("Form Name", Me.Name)
                    myInfoList.Add("Date / Time", Now)
                    myInfoList.Add("Stack Trace", ex.StackTrace)
                    myInfoList.Add("The Source", ex.Source)
                    ErrorWriter.Publish(ex, myInfoList)
                    theMessage = New frmMessage
                    theMessage.BannerText = "New Default Values"
                    theMessage.theMessage = "There was an error, please try again."
                    theMessage.ShowDialog()
                    e.Cancel = True
                    Exit Sub
                End Try
            Else
                If Not isEdit Then 'if this is not an edit then no defaults existed to begin with, so delete any that a user might have accidentally saved
                    CALMEVIO.BELMETEC.DefaultValuesDB.deleteDefaultValues()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets every control to blank or index 0 without touching the database. Setting the state to
    ''' 0 rebuilds the county list with its placeholder before the county is set to 0, and the
    ''' handlers fired here raise doSave.
    ''' </summary>
    Private Sub btndvClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndvClear.Click
        Me.tbdvCity.Text = String.Empty
        Me.cbdvState.SelectedIndex = 0
        Me.cbdvCounty.SelectedIndex = 0
        Me.tbdvZip.Text = String.Empty
        Me.tbdvYearOfConstruction.Text = String.Empty
        Me.tbdvDatum.Text = String.Empty
        'datedamaged occured
        Me.cbdvDateDamagedOccurred.Value = String.Empty
        Me.cbdvCauseOfDamage.SelectedIndex = 0
        Me.tbdvDurationOfFlood.Text = String.Empty
        Me.cbdvUnitOfMeasureTime.SelectedIndex = 0
        Me.tbdvInspectedBy.Text = String.Empty
        Me.tbdvInspectorPhoneNumber.Text = String.Empty
        'inspection date
        Me.cbdvDateOfInspection.Value = String.Empty

        Me.tbdvNFIPCommunityName.Text = String.Empty
        Me.tbdvNFIPCommunityID.Text = String.Empty
        'Date  firmpanelissued
        Me.cbdvDateOfFirmPanel.Value = String.Empty
        Me.cbdvFirmZone.SelectedIndex = 0
        Me.tbdvFirmPanelNumber.Text = String.Empty
        Me.cbdvSuffix.SelectedIndex = 0
        Me.tbdvBFE.Text = String.Empty
        Me.cbdvFW.SelectedIndex = 0
        Me.rtbdvCommunityUse.Text = String.Empty
        Me.tbdvLocalMultiplier.Text = String.Empty

    End Sub
    Private Sub cbdvCauseOfDamage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbdvCauseOfDamage.SelectedIndexChanged
        ' Indexes 2 and 3 are the only causes that enable duration and unit. Disabling the
        ' controls does not clear their text.
        If cbdvCauseOfDamage.SelectedIndex = 2 Or cbdvCauseOfDamage.SelectedIndex = 3 Then
            Me.tbdvDurationOfFlood.Enabled = True
            Me.cbdvUnitOfMeasureTime.Enabled = True
        Else
            Me.tbdvDurationOfFlood.Enabled = False
            Me.cbdvUnitOfMeasureTime.Enabled = False
        End If
    End Sub

    Public Sub cbdvCauseOfDamage_MouseWheel(ByVal sender As Object, ByVal m As MouseEventArgs) Handles cbdvCauseOfDamage.MouseWheel
        MyBase.OnMouseWheel(m)
        CType(m, HandledMouseEventArgs).Handled = True
    End Sub
    ''' <summary>
    ''' Deletes only when at least one stored record exists, then blanks the controls like Clear.
    ''' Those resets fire handlers that raise doSave, so closing afterwards asks whether to save.
    ''' </summary>
    Private Sub btndvDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndvDelete.Click
        If CALMEVIO.BELMETEC.DefaultValues.getAllDefaultValues.Count < 1 Then
            theMessage = New frmMessage
            theMessage.BannerText = "New Default Values"
            theMessage.theMessage = "No default values were found in the database."
            theMessage.ShowDialog()
            Exit Sub
        Else
            CALMEVIO.BELMETEC.DefaultValues.deleteDefaultValues()
            ' isEdit keeps its load-time value, so declining the closing prompt deletes nothing
            ' more unless no record existed at load.
            newDV = True
            theMessage = New frmMessage
            theMessage.BannerText = "New Default Values"
            theMessage.theMessage = "The default values were deleted from the database."
            theMessage.ShowDialog()
            Me.tbdvCity.Text = String.Empty
            Me.cbdvState.SelectedIndex = 0
            Me.cbdvCounty.SelectedIndex = 0
            Me.tbdvZip.Text = String.Empty
            Me.tbdvYearOfConstruction.Text = String.Empty
            Me.tbdvDatum.Text = String.Empty
            'datedamaged occured
            Me.cbdvDateDamagedOccurred.Value = String.Empty
            Me.cbdvCauseOfDamage.SelectedIndex = 0
            Me.tbdvDurationOfFlood.Text = String.Empty
            Me.cbdvUnitOfMeasureTime.SelectedIndex = 0
            Me.tbdvInspectedBy.Text = String.Empty
            Me.tbdvInspectorPhoneNumber.Text = String.Empty
            'inspection date
            Me.cbdvDateOfInspection.Value = String.Empty

            Me.tbdvNFIPCommunityName.Text = String.Empty
            Me.tbdvNFIPCommunityID.Text = String.Empty
            'Date  firmpanelissued
            Me.cbdvDateOfFirmPanel.Value = String.Empty
            Me.cbdvFirmZone.SelectedIndex = 0
            Me.tbdvFirmPanelNumber.Text = String.Empty
            Me.cbdvSuffix.SelectedIndex = 0
            Me.tbdvBFE.Text = String.Empty
            Me.cbdvFW.SelectedIndex = 0
            Me.rtbdvCommunityUse.Text = String.Empty
            Me.tbdvLocalMultiplier.Text = String.Empty
        End If

    End Sub
    ''' <summary>
    ''' The date pickers get the same wheel handling as the combo boxes, so scrolling over them does
    ''' not change the date.
    ''' </summary>
    Public Sub cbdvDateDamagedOccurred_MouseWheel(ByVal sender As Object, ByVal m As MouseEventArgs) Handles cbdvDateDamagedOccurred.MouseWheel
        MyBase.OnMouseWheel(m)
        CType(m, HandledMouseEventArgs).Handled = True
    End Sub

    Public Sub cbdvDateOfInspection_MouseWheel(ByVal sender As Object, ByVal m As MouseEventArgs) Handles cbdvDateOfInspection.MouseWheel
        MyBase.OnMouseWheel(m)
        CType(m, HandledMouseEventArgs).Handled = True
    End Sub
    ''' <summary>
    ''' Same wheel handling for the suffix, firm zone, firm panel date and floodway controls below.
    ''' </summary>
    Public Sub cbdvSuffix_MouseWheel(ByVal sender As Object, ByVal m As MouseEventArgs) Handles cbdvSuffix.MouseWheel
        MyBase.OnMouseWheel(m)
        CType(m, HandledMouseEventArgs).Handled = True
    End Sub
    Public Sub cbdvFirmZone_MouseWheel(ByVal sender As Object, ByVal m As MouseEventArgs) Handles cbdvFirmZone.MouseWheel
        MyBase.OnMouseWheel(m)
        CType(m, HandledMouseEventArgs).Handled = True
    End Sub
    Public Sub cbdvDateOfFirmPanel_MouseWheel(ByVal sender As Object, ByVal m As MouseEventArgs) Handles cbdvDateOfFirmPanel.MouseWheel
        MyBase.OnMouseWheel(m)
        CType(m, HandledMouseEventArgs).Handled = True
    End Sub
    Public Sub cbdvFW_MouseWheel(ByVal sender As Object, ByVal m As MouseEventArgs) Handles cbdvFW.MouseWheel
        MyBase.OnMouseWheel(m)
        CType(m, HandledMouseEventArgs).Handled = True
    End Sub
#End Region

End Class
