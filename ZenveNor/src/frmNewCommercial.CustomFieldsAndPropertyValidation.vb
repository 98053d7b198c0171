' Keeps the commercial form's property tab in step with its data. It lays out up to three custom
' fields from WorkCustomFields in three fixed group boxes, rebuilds the dropdown of fields still
' free to add, fills numbered refinement rows, copies input control values into a hashtable and
' adds a tab for each other assessment of the same property. ReLoadCustomFieldPanel fills the
' slots first and calls loadCustomFields last, so the dropdown's final enabled state comes from
' that call. Controls are found by name, so the numbered names built here must match the
' designer's names. Leave handlers pass each control's name to validationCheckNon with
' ThisProperty and ThisAssessment; the address handlers then rename the form and reload the
' parent's status bar.
Imports BELMETEC.CALMEVIO.BELMETEC
Imports Microsoft.Win32
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Math
Imports Infragistics.Win

Partial Public Class frmNewCommercial
    Inherits System.Windows.Forms.Form

#Region " Set the custom field values and arrangment of custom field panel on the property information tab "

    ''' <summary>
    ''' Adds the field named by LookForNewCF when one is given and it is marked IsDefault, then
    ''' shows WorkCustomFields in the three slots. One field uses the middle slot, gbCF2, and hides
    ''' the outer two. Two fields use gbCF1 and gbCF3 with gbCF2 hidden. Three fields fill all slots
    ''' in list order. With zero fields, or more than three, no case matches and the slots keep
    ''' whatever they last showed.
    ''' </summary>
    Public Sub ReLoadCustomFieldPanel(Optional ByVal LookForNewCF As String = "")

        If LookForNewCF.Length > 0 Then
            ' The lookup result replaces the new instance. A field that is not IsDefault is
            ' fetched but not added, so the panel is laid out again from the same list.
            Dim customfield As New BELMETEC.CALMEVIO.BELMETEC.CustomField
            customfield = BELMETEC.CALMEVIO.BELMETEC.CustomFieldDB.GetCustomField(LookForNewCF)
            If customfield.IsDefault = True Then
                Me.WorkCustomFields.add(customfield)
            End If
        End If


        Select Case WorkCustomFields.Count
            Case 0

            Case 1
                gbCF1.Visible = False
                gbCF3.Visible = False
                gbCF2.Visible = True
                gbCF2.Text = WorkCustomFields.item(0).CustomField
                tbCustomField2.Text = WorkCustomFields.item(0).theValue
                ' Fields marked IsUnique get a note under the value box. Otherwise the label text
                ' is cleared so an earlier note does not linger after the slot is reused.
                If WorkCustomFields.item(0).IsUnique = True Then
                    lbCustomField2.Visible = True
                    lbCustomField2.Text = "Unique for each property"
                Else
                    lbCustomField2.Visible = False
                    lbCustomField2.Text = ""
                End If
                ' Finds the list position whose name matches the caption just set; with one field
                ' it ends at 0. If two fields share a name, the first match decides the Remove
                ' button.
                Dim i As Integer = 0
                For Each _cf As CustomField In WorkCustomFields
                    If _cf.CustomField = gbCF2.Text Then
                        Exit For
                    Else
                        i = i + 1
                    End If
                Next
                ' Default and unique fields cannot be removed from the panel, so their Remove
                ' button is hidden. Every other field gets one.
                If (WorkCustomFields.item(i).IsDefault = True) Or (WorkCustomFields.item(i).IsUnique = True) Then
                    btCF2Remove.Visible = False
                Else
                    btCF2Remove.Visible = True
                End If
            ' Two fields go in the outer slots, item 0 in gbCF1 and item 1 in gbCF3, and the
            ' middle slot is hidden.
            Case 2
                gbCF1.Visible = True
                gbCF3.Visible = True
                gbCF2.Visible = False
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
                For Each _cf As CustomField In WorkCustomFields
                    If _cf.CustomField = gbCF1.Text Then
                        Exit For
                    Else
                        i = i + 1
                    End If
                Next
                If (WorkCustomFields.item(i).IsDefault = True) Or (WorkCustomFields.item(i).IsUnique = True) Then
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
                ' The index is reset before the second search. For distinct names it stops at 1,
                ' the position of the field shown in gbCF3.
                i = 0
                For Each _cf As CustomField In WorkCustomFields
                    If _cf.CustomField = gbCF3.Text Then
                        Exit For
                    Else
                        i = i + 1
                    End If
                Next
                If (WorkCustomFields.item(i).IsDefault = True) Or (WorkCustomFields.item(i).IsUnique = True) Then
                    btCF3Remove.Visible = False
                Else
                    btCF3Remove.Visible = True
                End If

            ' Three fields fill gbCF1, gbCF2 and gbCF3 from items 0, 1 and 2. Each slot repeats
            ' the caption, value, unique note and Remove rule used in the cases above.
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
                For Each _cf As CustomField In WorkCustomFields
                    If _cf.CustomField = gbCF1.Text Then
                        Exit For
                    Else
                        i = i + 1
                    End If
                Next
                If (WorkCustomFields.item(i).IsDefault = True) Or (WorkCustomFields.item(i).IsUnique = True) Then
                    btCF1Remove.Visible = False
                Else : btCF1Remove.Visible = True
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
                i = 0
                For Each _cf As CustomField In WorkCustomFields
                    If _cf.CustomField = gbCF2.Text Then
                        Exit For
                    Else
                        i = i + 1
                    End If
                Next
                If (WorkCustomFields.item(i).IsDefault = True) Or (WorkCustomFields.item(i).IsUnique = True) Then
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
                i = 0
                For Each _cf As CustomField In WorkCustomFields
                    If _cf.CustomField = gbCF3.Text Then
                        Exit For
                    Else
                        i = i + 1
                    End If
                Next
                If (WorkCustomFields.item(i).IsDefault = True) Or (WorkCustomFields.item(i).IsUnique = True) Then
                    btCF3Remove.Visible = False
                Else
                    btCF3Remove.Visible = True
                End If
        End Select

        ' At three fields the add controls are turned off. Otherwise they are turned on here, and
        ' loadCustomFields below may turn them off again, for example when every defined field is
        ' already in use or when more than three are held.
        If WorkCustomFields.Count = 3 Then
            btAddField.Enabled = False
            cbCustomeFields.Enabled = False
        Else
            btAddField.Enabled = True
            cbCustomeFields.Enabled = True
        End If

        ' The dropdown is rebuilt after the list may have grown, so a field just added drops out
        ' of the choices.
        loadCustomFields()

    End Sub

#End Region

#Region " Load the save data into the hash "
    ''' <summary>
    ''' Walks theItem's controls depth first and stores one entry per recognised input, keyed by
    ''' control Name. It stores Text for text, masked and rich text boxes, SelectedValue for combo
    ''' boxes, Checked for radio buttons and check boxes, and Value for the date editor.
    ''' UserControls and everything inside them are left out. Hashtable.Add throws if two controls
    ''' share a name or the key is already in theHash, so the caller must pass a hash that does not
    ''' hold these names.
    ''' </summary>
    Private Sub loadSaveDataIntoHash(ByVal theItem As Control, ByVal theHash As Hashtable)
        Dim cnt As Control
        Dim atextbox As TextBox
        Dim acombobox As ComboBox
        Dim arichtextbox As RichTextBox
        Dim aradiobutton As RadioButton
        Dim amaskedtextbox As MaskedTextBox
        Dim acheckbox As CheckBox
        Dim aultraDateTimeEditor As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor

        For Each cnt In theItem.Controls
            If TypeOf (cnt) Is UserControl Then
                'skip over the user controls
            Else
                If TypeOf (cnt) Is TextBox Then
                    atextbox = New TextBox
                    atextbox = cnt
                    theHash.Add(atextbox.Name, atextbox.Text)
                Else
                    If TypeOf (cnt) Is ComboBox Then
                        acombobox = New ComboBox
                        acombobox = cnt
                        ' SelectedValue is Nothing when no item is picked, and that is stored as
                        ' it is.
                        theHash.Add(acombobox.Name, acombobox.SelectedValue)
                    Else
                        If TypeOf (cnt) Is RichTextBox Then
                            arichtextbox = New RichTextBox
                            arichtextbox = cnt
                            theHash.Add(arichtextbox.Name, arichtextbox.Text)
                        Else
                            If TypeOf (cnt) Is RadioButton Then
                                aradiobutton = New RadioButton
                                aradiobutton = cnt
                                theHash.Add(aradiobutton.Name, aradiobutton.Checked)
                            Else
                                If TypeOf (cnt) Is MaskedTextBox Then
                                    amaskedtextbox = New MaskedTextBox
                                    amaskedtextbox = cnt
                                    theHash.Add(amaskedtextbox.Name, amaskedtextbox.Text)
                                Else
                                    If TypeOf (cnt) Is CheckBox Then
                                        acheckbox = New CheckBox
                                        acheckbox = cnt
                                        theHash.Add(acheckbox.Name, acheckbox.Checked)
                                    Else
                                        If TypeOf (cnt) Is Infragistics.Win.UltraWinEditors.UltraDateTimeEditor Then
                                            aultraDateTimeEditor = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
                                            aultraDateTimeEditor = cnt
                                            theHash.Add(aultraDateTimeEditor.Name, aultraDateTimeEditor.Value)
                                        Else
                                            ' Only controls that match none of the input types and
                                            ' have children are searched, so inputs inside panels
                                            ' and group boxes land in the same hash.
                                            If cnt.Controls.Count > 0 Then
                                                ' if we are here then if we have sub controls
                                                ' so just reenter this routine
                                                loadSaveDataIntoHash(cnt, theHash)
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Next

    End Sub
#End Region


#Region "Populate the refinement labels and text boxes from a dataset"
    ''' <summary>
    ''' Fills the numbered refinement rows in list order. The first refinement goes to names built
    ''' with 1: lbRefinement1Name, lbRefinement1Units, tbRefinement1Qty, tbRefinement1UnitCost and
    ''' lbRefinement1ItemCost. Controls.Find searches nested containers. Any name that is not found
    ''' is skipped, so refinements with no matching row set nothing.
    ''' </summary>
    Private Sub PopulateRefinementsFromLoad(ByVal theRefinements As ArrayList)
        Dim sThelabel As String
        Dim cArr() As Control
        Dim cArr1() As Control
        Dim cArr2() As Control
        Dim cArr3() As Control

        Dim i As Integer = 1
        For Each _refinement As Refinement In theRefinements
            ' set the refinement name
            sThelabel = "lbRefinement" & i & "Name"
            cArr = Me.Controls.Find(sThelabel, True)
            If cArr.Length > 0 Then
                ' The first control found under a name must be of the declared type; a control of
                ' a different type raises a cast error.
                Dim lb As Label = cArr(0)
                lb.Text = _refinement.Refinement
            End If
            ' set the refinement units
            sThelabel = "lbRefinement" & i & "Units"
            cArr = Me.Controls.Find(sThelabel, True)
            If cArr.Length > 0 Then
                Dim lb As Label = cArr(0)
                lb.Text = _refinement.Units
            End If

            ' set the refinement quantity
            sThelabel = "tbRefinement" & i & "Qty"
            cArr1 = Me.Controls.Find(sThelabel, True)
            If cArr1.Length > 0 Then
                Dim tb As TextBox = cArr1(0)
                tb.Text = _refinement.Quantity
            End If

            ' set the refinement unit cost 
            sThelabel = "tbRefinement" & i & "UnitCost"
            cArr2 = Me.Controls.Find(sThelabel, True)
            If cArr2.Length > 0 Then
                Dim tb As Infragistics.Win.UltraWinEditors.UltraCurrencyEditor = cArr2(0)
                tb.Value = _refinement.UnitCost
            End If

            ' set the refinement items cost
            sThelabel = "lbRefinement" & i & "ItemCost"
            cArr3 = Me.Controls.Find(sThelabel, True)
            If cArr3.Length > 0 Then
                Dim lb As Label = cArr3(0)
                ' Item cost is computed here rather than loaded. Quantity 3 and UnitCost 12.5 give
                ' 37.5, shown in the current culture's currency format, for example $37.50 under
                ' en-US.
                lb.Text = String.Format("{0:C}", (_refinement.Quantity * _refinement.UnitCost))
            End If

            ' The counter advances for every refinement, whether or not its controls were found,
            ' so the Nth refinement always maps to row N.
            i = i + 1
        Next

    End Sub
#End Region


#Region "Load dropdown for Get all the additional or custom fields"

    ''' <summary>
    ''' Builds the dropdown source. A placeholder item with ID 0 comes first, then each field from
    ''' getAllCustomFields whose ID is not already in WorkCustomFields. For example, with five
    ''' fields defined and two in use, the list holds the placeholder plus three.
    ''' </summary>
    Private Sub loadCustomFields()
        ' get current list of custom field ids for this assessment
        Dim _strCurrentCustomFields As New ArrayList
        For Each _customField As CustomField In WorkCustomFields
            _strCurrentCustomFields.Add(_customField.CustomFieldID)
        Next

        ' now add the current list to the drop down
        Dim newItem As New CustomField
        Dim newCollection As New CustomFieldCollection

        newItem.CustomField = "Select a Field"
        newItem.CustomFieldID = 0
        newCollection.add(newItem)

        Dim _allCustomFields As New CustomFieldCollection
        ' The returned collection replaces the empty one created just above.
        _allCustomFields = CustomField.getAllCustomFields
        ' now build our new colleciton to use as the datasource
        For Each _customfield As CustomField In _allCustomFields
            If _strCurrentCustomFields.Contains(_customfield.CustomFieldID) Then
            Else
                newCollection.add(_customfield)
            End If
        Next

        cbCustomeFields.DataSource = newCollection
        cbCustomeFields.DisplayMember = "CustomField"
        cbCustomeFields.ValueMember = "CustomFieldID"

        ' A count under 2 means only the placeholder is left, so there is nothing to add. This
        ' method only ever turns the controls off; turning them back on is done in
        ' ReLoadCustomFieldPanel.
        If newCollection.Count < 2 Or WorkCustomFields.Count > 3 Then
            cbCustomeFields.Enabled = False
            btAddField.Enabled = False
        End If

    End Sub
#End Region

#Region "Check to see if previous assessment for this property "

    ''' <summary>
    ''' Adds one tab to tabControlMain for each assessment of PropertyID other than AssessmentID.
    ''' Each tab holds a ucPreviousAssessment filled from the preview. Each call adds new pages
    ''' without removing the ones added before.
    ''' </summary>
    Private Sub CheckForPreviousAssessments()
        Dim _previousAssessmentPreviews As New AssessmentPreviewCollection
        _previousAssessmentPreviews = AssessmentPreview.getAssessmentPreviewsForProperty(PropertyID)

        For Each _assessmentPreview As AssessmentPreview In _previousAssessmentPreviews
            If _assessmentPreview.AssessmentID <> AssessmentID Then
                Dim p As New System.Windows.Forms.TabPage
                Dim a As New ucPreviousAssessment
                a.InspectorName = _assessmentPreview.InspectorName
                a.CauseOfDamage = _assessmentPreview.CauseOfDamage
                ' A date that cannot be assigned raises an error, which is swallowed. That date is
                ' left at the control's own value while the remaining fields are still copied.
                Try
                    a.DateOfDamage = _assessmentPreview.DateOfDamage
                Catch ex As Exception
                    ' nothing here because we do not really care
                End Try
                Try
                    a.InspectionDate = _assessmentPreview.InspectionDate
                Catch ex As Exception
                    ' nothing here because we do not really care
                End Try
                a.Elevation = _assessmentPreview.FloodDepth
                a.Duration = _assessmentPreview.Duration
                a.InspectorPhone = _assessmentPreview.InspectorPhone
                a.TaxValue = _assessmentPreview.TaxValue
                a.ComputedCost = _assessmentPreview.ComputedDamage
                a.ComputedValue = _assessmentPreview.ComputedValue
                a.PercentDamaged = _assessmentPreview.PercentDamaged
                a.ValueDetermination = _assessmentPreview.ValueDetermination
                a.CostDetermination = _assessmentPreview.CostDetermination
                a.AppValue = _assessmentPreview.AppraisalValue
                a.CommunityCost = _assessmentPreview.CommunityValue
                a.ContractorCost = _assessmentPreview.ContractorValue
                p.Controls.Add(a)
                ' The tab caption uses the inspection date in short date form. If CDate cannot
                ' convert it, the tab falls back to a generic caption.
                Try
                    p.Text = "Assessment of " & CDate(_assessmentPreview.InspectionDate).ToShortDateString
                Catch ex As Exception
                    p.Text = "Assessment of ..."
                End Try

                tabControlMain.TabPages.Add(p)
            End If
        Next


    End Sub
#End Region


#Region " Property Information Tab Validations  "
    ''' <summary>
    ''' Each plain Leave handler passes its own control name as the key for validationCheckNon, so
    ''' if a control is renamed its string must be changed to match.
    ''' </summary>
    Private Sub tbSubdivision_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbSubdivision.Leave
        validationCheckNon(Me, "tbSubdivision", ThisProperty, ThisAssessment)
    End Sub

    Private Sub tbParcelNumber_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbParcelNumber.Leave
        validationCheckNon(Me, "tbParcelNumber", ThisProperty, ThisAssessment)
    End Sub

    Private Sub tbLotNumber_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLotNumber.Leave
        validationCheckNon(Me, "tbLotNumber", ThisProperty, ThisAssessment)
    End Sub

    Private Sub tbFloorElevation_Leave(ByVal Sender As Object, ByVal e As EventArgs) Handles tbFloorElevation.Leave
        validationCheckNon(Me, "tbFloorElevation", ThisProperty, ThisAssessment)
    End Sub

    Private Sub tbDatum_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDatum.Leave
        validationCheckNon(Me, "tbDatum", ThisProperty, ThisAssessment)
    End Sub

    Private Sub tbCommunityNameID_Leave(ByVal Sender As Object, ByVal e As EventArgs) Handles tbCommunityNameID.Leave
        validationCheckNon(Me, "tbCommunityNameID", ThisProperty, ThisAssessment)
    End Sub

    Private Sub tbCommunityName_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles tbCommunityName.Leave
        validationCheckNon(Me, "tbCommunityName", ThisProperty, ThisAssessment)
    End Sub

    ''' <summary>
    ''' The sign fix runs first so validation sees the corrected value. The state cross-check runs
    ''' only for state values 1 to 59, only when CheckLatLong is on, and only when the plain check
    ''' left no error on the box.
    ''' </summary>
    Private Sub tbLongitude_Leave(ByVal Sender As Object, ByVal e As EventArgs) Handles tbLongitude.Leave
        checkLongForNegitive()

        validationCheckNon(Me, "tbLongitude", ThisProperty, ThisAssessment)
        If (cbState.SelectedValue > 0) And (cbState.SelectedValue < 60) And (CheckLatLong = True) And (ErrorProvider2.GetError(tbLongitude) = "") Then
            validationCheckNon(Me, "tbLongitudeVState", ThisProperty, ThisAssessment)
        End If
    End Sub

    ''' <summary>
    ''' For state values 1 to 54 other than 2, a positive longitude is negated, so 90.5 becomes
    ''' -90.5. Other values keep the sign as typed. Text that does not convert to Double, such as an
    ''' empty box, goes to the Catch. The text then stays unchanged and the error is published with
    ''' the form name, time, stack trace and source.
    ''' </summary>
    Private Sub checkLongForNegitive()
        Try
            Dim d_longitude As Double = tbLongitude.Text
            If (cbState.SelectedValue > 0) And (cbState.SelectedValue < 55) Then
                ' fix for the state of Alaska
                If (cbState.SelectedValue <> 2) And (d_longitude > 0) Then
                    tbLongitude.Text = d_longitude * -1
                End If
            End If
        Catch ex As Exception
            Dim values As New System.Collections.Specialized.NameValueCollection
            values.Add("Form Name", Me.Name)
            values.Add("Date / Time", Now)
            values.Add("Stack Trace", ex.StackTrace)
            values.Add("The Source", ex.Source)

            ErrorWriter.Publish(ex, values)
        End Try
    End Sub

    Private Sub tbLatitude_Leave(ByVal Sender As Object, ByVal e As EventArgs) Handles tbLatitude.Leave
        ' The plain latitude check passes Nothing in place of ThisAssessment. The state
        ' cross-check below uses the same conditions as for longitude, tested against tbLatitude's
        ' error.
        validationCheckNon(Me, "tbLatitude", ThisProperty, Nothing)
        If (cbState.SelectedValue > 0) And (cbState.SelectedValue < 60) And (CheckLatLong = True) And (ErrorProvider2.GetError(tbLatitude) = "") Then
            validationCheckNon(Me, "tbLatitudeVState", ThisProperty, ThisAssessment)
        End If
    End Sub

    Private Sub tbFirstName_Leave(ByVal Sender As Object, ByVal e As EventArgs) Handles tbFirstName.Leave
        validationCheckNon(Me, "tbFirstName", ThisProperty, ThisAssessment)
    End Sub

    Private Sub tbLastName_Leave(ByVal Sender As Object, ByVal e As EventArgs) Handles tbLastName.Leave
        validationCheckNon(Me, "tbLastName", ThisProperty, ThisAssessment)
    End Sub

    Private Sub tbAddressLine1_Leave(ByVal Sender As Object, ByVal e As EventArgs) Handles tbAddressLine1.Leave
        ' Any suffix text containing "Select" counts as no suffix. The form Name is rebuilt as
        ' frmNewCommercial:guid:line1 line2 suffix before loadStatusBar is called, so the new name
        ' is in place when the parent reloads its status bar.
        validationCheckNon(Me, "tbAddressLine1", ThisProperty, ThisAssessment)

        Dim suffix As String = cbStreetSuffix.text
        If suffix.contains("Select") Then
            suffix = ""
        End If
        ' now update status bar on the footer
        Me.Name = "frmNewCommercial" & ":" & guidForToolStrip & ":" & Me.tbAddressLine1.Text & " " & Me.tbAddressLine2.Text & " " & suffix
        Call frmMDIParent.loadStatusBar()

    End Sub

    Private Sub tbAddressLine2_Leave(ByVal Sender As Object, ByVal e As EventArgs) Handles tbAddressLine2.Leave
        validationCheckNon(Me, "tbAddressLine2", ThisProperty, ThisAssessment)

        Dim suffix As String = cbStreetSuffix.text
        If suffix.contains("Select") Then
            suffix = ""
        End If
        ' now update status bar on the footer
        Me.Name = "frmNewCommercial" & ":" & guidForToolStrip & ":" & Me.tbAddressLine1.Text & " " & Me.tbAddressLine2.Text & " " & suffix
        Call frmMDIParent.loadStatusBar()

    End Sub

    ''' <summary>
    ''' Validates the suffix and renames the form as the address handlers do. It then checks the
    ''' typed text against the StreetSuffix entries in the list.
    ''' </summary>
    Private Sub cbStreetSuffix_Leave(ByVal Sender As Object, ByVal e As EventArgs) Handles cbStreetSuffix.Leave
        validationCheckNon(Me, "cbStreetSuffix", ThisProperty, ThisAssessment)
        ' now update status bar on the footer
        Dim thesuffix As String = cbStreetSuffix.text
        If thesuffix.Contains("Select") Then
            thesuffix = ""
        End If
        Me.Name = "frmNewCommercial" & ":" & guidForToolStrip & ":" & Me.tbAddressLine1.Text & " " & Me.tbAddressLine2.Text & " " & thesuffix
        Call frmMDIParent.loadStatusBar()

        ' Comparison ignores case. On a match the text takes the list's spelling, so "drive" typed
        ' against an entry "Drive" becomes "Drive", and wasFound ends False. wasFound being True
        ' after the loop means the last item compared did not match, so no item did. With an empty
        ' list it stays False and no message is shown.
        Dim i As Integer = 0
        Dim wasFound As Boolean = False
        Dim thebdlStreetSuffix As String = ""
        Try
            For Each _streetSuffix As StreetSuffix In Me.cbStreetSuffix.Items
                thebdlStreetSuffix = _streetSuffix.StreetSuffix.ToString
                If cbStreetSuffix.Text.ToUpper <> _streetSuffix.StreetSuffix.ToUpper Then
                    wasFound = True
                Else
                    wasFound = False
                    cbStreetSuffix.Text = thebdlStreetSuffix
                    Exit For
                End If
                i = i + 1
            Next
            ' An unmatched suffix is reported, then both the selection and the text are cleared,
            ' so SelectedValue is empty afterwards.
            If wasFound = True Then
                Dim frm As Object = New frmMessage
                frm.BannerText = "Commercial Assessment"
                frm.theMessage = "'" & cbStreetSuffix.Text & "' is not a correct street suffix. Please select a correct street suffix name from the list."
                frm.ShowDialog()
                cbStreetSuffix.SelectedIndex = -1
                cbStreetSuffix.Text = ""
            End If


        Catch ex As Exception
            ' Any failure in the loop, such as an item that is not a StreetSuffix, shows a generic
            ' message and leaves the text as typed.
            Dim frm As Object = New frmMessage
            frm.BannerText = "Commercial Assessment"
            frm.theMessage = "Error: Unable to determine value for street suffix. Please select a correct street suffix name from the list."
            frm.ShowDialog()
        End Try
        ' Stored once the typed text is checked, so a cleared suffix does not keep the last pick.
        ThisProperty.ThePropertyAddress.StreetSuffixID = CInt(cbStreetSuffix.SelectedValue)

    End Sub

    ''' <summary>
    ''' City runs only the plain check. It does not rename the form, so the form Name never includes
    ''' the city.
    ''' </summary>
    Private Sub tbCity_Leave(ByVal Sender As Object, ByVal e As EventArgs) Handles tbCity.Leave
        validationCheckNon(Me, "tbCity", ThisProperty, ThisAssessment)
    End Sub


#End Region
End Class
