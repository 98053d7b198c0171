' Manages custom fields for the current database from one form: a combo box to pick, rename, flag
' or delete an existing field, a section to add a new one, and up to three group boxes for the
' fields marked automatic. Loading fills the combo box, then the automatic slots, then
' FormatDependentControls, which first re-enables every check box and then disables those the
' rules forbid. UniqueDefined and NumberOfAutomatic are the shared state those rules read. Every
' add, update, delete or save calls the CustomField shared methods, shows a centred message box,
' and then calls RefreshForm to reload everything.
Imports BELMETEC

Public Class frmCustomFields

    ''' <summary>
    ''' Holds the fields returned by getAutomaticCustomFields; their order decides which group box
    ''' each one fills.
    ''' </summary>
    Private AutomaticCustomFields As New CALMEVIO.BELMETEC.CustomFieldCollection
    ''' <summary>
    ''' Set only when the count is 0 to 3; a value of 3 means every automatic slot is in use.
    ''' </summary>
    Private NumberOfAutomatic As Integer

    ''' <summary>
    ''' True when an automatic field is marked unique; while true, no second field can be made
    ''' unique from this form.
    ''' </summary>
    Private UniqueDefined As Boolean

    ''' <summary>
    ''' Refers to the same collection bound to cbCustomFields, including the placeholder at index 0.
    ''' </summary>
    Private theCustomFields As New CALMEVIO.BELMETEC.CustomFieldCollection

    ''' <summary>
    ''' Reused for every informational dialog; each one is shown modally, then closed and disposed.
    ''' </summary>
    Private theMessage As frmMessage
    Private confirmForm As frmConfirm
    ''' <summary>
    ''' Order matters: FormatDependentControls reads NumberOfAutomatic and UniqueDefined, and
    ''' loadAutomaticFields sets them.
    ''' </summary>
    Private Sub frmCustomFields_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadCustomFields()
        loadAutomaticFields()
        FormatDependentControls()
    End Sub

    ''' <summary>
    ''' Builds the combo box source with a placeholder at index 0 whose ID is "Default", followed by
    ''' every stored field, so any index of 1 or more is a real field.
    ''' </summary>
    Private Sub loadCustomFields()

        Dim theCustomField As New CALMEVIO.BELMETEC.CustomField
        Dim mainCFC As New CALMEVIO.BELMETEC.CustomFieldCollection

        theCustomField.CustomFieldID = "Default"
        theCustomField.CustomField = "Select One..."

        Dim theCurrentCFC As New CALMEVIO.BELMETEC.CustomFieldCollection
        theCurrentCFC = CALMEVIO.BELMETEC.CustomField.getAllCustomFields()

        mainCFC.add(theCustomField)

        For Each cf As CALMEVIO.BELMETEC.CustomField In theCurrentCFC
            mainCFC.add(cf)
        Next

        ' Binding can raise SelectedIndexChanged before loading ends; index 0 or -1 takes the
        ' handler's empty branch.
        With cbCustomFields
            .DataSource = mainCFC
            .DisplayMember = "CustomField"
            .ValueMember = "CustomFieldID"
        End With

        theCustomFields = mainCFC
        ' Selects the placeholder by its ID, which clears the modify controls through the change
        ' handler.
        cbCustomFields.SelectedValue = "Default"


    End Sub


    ''' <summary>
    ''' Places automatic fields into the slots: one field uses the middle box gbCF2, two use gbCF1
    ''' and gbCF3, and three use all three boxes. A count above 3 matches no case, so the boxes stay
    ''' as they were and NumberOfAutomatic keeps its previous value.
    ''' </summary>
    Private Sub loadAutomaticFields()

        AutomaticCustomFields = CALMEVIO.BELMETEC.CustomField.getAutomaticCustomFields

        Select Case AutomaticCustomFields.Count

            Case 0

                NumberOfAutomatic = 0

                GroupBox4.Enabled = False

            Case 1

                NumberOfAutomatic = 1

                GroupBox4.Enabled = True

                gbCF2.Visible = True
                gbCF2.Text = AutomaticCustomFields.item(0).CustomField
                cbADCF2AD.Checked = True
                ' The unique boxes are only ever checked here and never unchecked, so stale checks
                ' must be cleared first; RefreshForm calls clearAutomaticFields before this method
                ' for that reason.
                If AutomaticCustomFields.item(0).IsUnique Then
                    cbADCF2Unique.Checked = True
                    cbADCF2Unique.Enabled = True
                End If

                gbCF1.Visible = False
                gbCF3.Visible = False

            Case 2

                NumberOfAutomatic = 2

                GroupBox4.Enabled = True

                gbCF1.Visible = True
                gbCF3.Visible = True

                gbCF1.Text = AutomaticCustomFields.item(0).CustomField
                cbADCF1AD.Checked = True
                If AutomaticCustomFields.item(0).IsUnique Then
                    cbADCF1Unique.Checked = True
                    cbADCF1Unique.Enabled = True
                End If

                gbCF3.Text = AutomaticCustomFields.item(1).CustomField
                cbADCF3AD.Checked = True
                If AutomaticCustomFields.item(1).IsUnique Then
                    cbADCF3Unique.Checked = True
                    cbADCF3Unique.Enabled = True
                End If

                gbCF2.Visible = False

            Case 3

                NumberOfAutomatic = 3

                GroupBox4.Enabled = True

                gbCF1.Visible = True
                gbCF2.Visible = True
                gbCF3.Visible = True

                gbCF1.Text = AutomaticCustomFields.item(0).CustomField
                cbADCF1AD.Checked = True
                If AutomaticCustomFields.item(0).IsUnique Then
                    cbADCF1Unique.Checked = True
                    cbADCF1Unique.Enabled = True
                End If

                gbCF2.Text = AutomaticCustomFields.item(1).CustomField
                cbADCF2AD.Checked = True
                If AutomaticCustomFields.item(1).IsUnique Then
                    cbADCF2Unique.Checked = True
                    cbADCF2Unique.Enabled = True
                End If

                gbCF3.Text = AutomaticCustomFields.item(2).CustomField
                cbADCF3AD.Checked = True
                If AutomaticCustomFields.item(2).IsUnique Then
                    cbADCF3Unique.Checked = True
                    cbADCF3Unique.Enabled = True
                End If

        End Select

        ' Checking a unique box above fires its handler, which sets UniqueDefined from that box
        ' alone; this recomputes it from all three boxes after they are set.
        If cbADCF1Unique.Checked Or cbADCF2Unique.Checked Or cbADCF3Unique.Checked Then
            UniqueDefined = True
        Else
            UniqueDefined = False
        End If
 
    End Sub

    ''' <summary>
    ''' Runs EnableAllCheckBoxes first so that each pass starts from everything enabled, then
    ''' disables controls the current state forbids; leaving out that step would keep controls
    ''' disabled by an earlier pass.
    ''' </summary>
    Private Sub FormatDependentControls()

        EnableAllCheckBoxes()

        ' Unique requires automatic. It is also locked when another field is already unique and
        ' the selected one is not: with UniqueDefined True and the box unchecked, the left side is
        ' True, so the box is disabled.
        If (Not cbModifiyUnique.Checked And UniqueDefined) Or Not cbModifyAuto.Checked Then
            cbModifiyUnique.Enabled = False
        End If

        ' With three automatic fields every slot is full, so a new field cannot be made display or
        ' unique, and the selected field's automatic flag cannot be changed.
        If NumberOfAutomatic = 3 Then
            cbDisplay.Enabled = False
            cbIsUnique.Enabled = False
            cbModifyAuto.Enabled = False
        End If

        ' Allows only one unique field: the new-field unique box is locked, and each unchecked
        ' slot box is disabled, so only the box that is already unique can be cleared.
        If UniqueDefined Then
            cbIsUnique.Enabled = False
            If Not cbADCF1Unique.Checked Then
                cbADCF1Unique.Enabled = False
            End If
            If Not cbADCF2Unique.Checked Then
                cbADCF2Unique.Enabled = False
            End If
            If Not cbADCF3Unique.Checked Then
                cbADCF3Unique.Enabled = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Marking the wheel event as handled keeps the combo box from scrolling through fields, and so
    ''' from firing SelectedIndexChanged, when the user scrolls over it.
    ''' </summary>
    Public Sub cbCustomFields_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbCustomFields.MouseWheel
        MyBase.OnMouseWheel(m)

        Dim handleme As Windows.Forms.HandledMouseEventArgs = m
        handleme.Handled = True
    End Sub


    ''' <summary>
    ''' Copies the selected field into the modify controls; index 0 (the placeholder) or -1 (no
    ''' item, as after RefreshForm unbinds the list) clears them instead.
    ''' </summary>
    Private Sub cbCustomFields_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCustomFields.SelectedIndexChanged

        Dim theCustomField As New CALMEVIO.BELMETEC.CustomField

        cbModifiyUnique.Enabled = False

        Try

            If cbCustomFields.SelectedIndex <= 0 Then

                tbModifiyCFName.Text = ""
                cbModifyAuto.Checked = False
                cbModifiyUnique.Checked = False

            Else

                ' SelectedItem is read late-bound, so these property names are resolved at run
                ' time on the bound CustomField.
                tbModifiyCFName.Text = cbCustomFields.SelectedItem.CustomField
                cbModifiyUnique.Checked = cbCustomFields.SelectedItem.IsUnique
                ' Setting this box fires cbModifyAuto_CheckedChanged, which clears the unique box
                ' when automatic is off; the next line then applies the stored unique value again.
                cbModifyAuto.Checked = cbCustomFields.SelectedItem.IsDefault
                cbModifiyUnique.Checked = cbCustomFields.SelectedItem.isUnique

                ' The unique box stays editable if this field is already unique, or if no other
                ' field is.
                If cbModifiyUnique.Checked Then
                    cbModifiyUnique.Enabled = True
                Else
                    If Not UniqueDefined Then
                        cbModifiyUnique.Enabled = True
                    Else
                        cbModifiyUnique.Enabled = False
                    End If
                End If

            End If

        Catch ex As Exception

            Dim objNVC As New System.Collections.Specialized.NameValueCollection

            objNVC.Add("Form Name", Me.Name)
            objNVC.Add("Date / Time", CStr(Now()))
            objNVC.Add("Stack Trace", ex.StackTrace)
            objNVC.Add("The Source", ex.Source)
            ErrorWriter.Publish(ex, objNVC)

        End Try

        FormatDependentControls()

    End Sub

    ''' <summary>
    ''' Enables CheckBox controls at two depths: direct children of top-level containers, and
    ''' controls four levels down under a non-checkbox child. Check boxes at other depths, and
    ''' subclasses of CheckBox (the test compares exact types), are left as they are.
    ''' </summary>
    Private Sub EnableAllCheckBoxes()

        For Each c As Windows.Forms.Control In Me.Controls
            If c.HasChildren Then
                For Each ct As Windows.Forms.Control In c.Controls
                    If ct.GetType Is GetType(System.Windows.Forms.CheckBox) Then
                        ct.Enabled = True
                    Else
                        If ct.HasChildren Then
                            For Each ctc As Windows.Forms.Control In ct.Controls
                                If ctc.HasChildren Then
                                    For Each ctcc As Windows.Forms.Control In ctc.Controls
                                        If ctcc.GetType Is GetType(System.Windows.Forms.CheckBox) Then
                                            ctcc.Enabled = True
                                        End If
                                    Next
                                End If
                            Next
                        End If
                    End If
                Next
            End If
        Next

    End Sub
    ''' <summary>
    ''' Deleting asks for confirmation first and then only runs for a real field, never the
    ''' placeholder.
    ''' </summary>
    Private Sub btDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDelete.Click

        If cbCustomFields.SelectedIndex > 0 Then
            Dim theResult As Boolean
            Dim pointoutside As New Drawing.Point(0, 0)
            Dim ptCenter As Drawing.Point = Me.PointToScreen(pointoutside)
            ' Centres a 300-pixel box on the form: a form at screen (100, 200) sized 800 by 600
            ' gives X = 100 + 400 - 150 = 350 and Y = 200 + 300 - 150 = 350; an odd width gives a
            ' Double that is rounded when stored as an Integer.
            Dim point1X As Integer = ptCenter.X + Me.Width / 2 - 150
            Dim point1Y As Integer = ptCenter.Y + Me.Height / 2 - 150
            Dim msgPoint As New Drawing.Point(point1X, point1Y)

            confirmForm = New frmConfirm
            confirmForm.BannerText = "Custom Fields"
            confirmForm.theMessage = ""
            confirmForm.theQuestion = "Are you sure you want to delete this custom field from the database and all assessments?"
            confirmForm.bt1Text = "Yes"
            confirmForm.bt2Text = "No"
            confirmForm.StartPosition = FormStartPosition.Manual
            confirmForm.Location = msgPoint
            confirmForm.ShowDialog()
            ' Read before Close and Dispose, since the answer is only kept on the dialog object.
            theResult = confirmForm.theResult

            confirmForm.Close()
            confirmForm.Dispose()

            If theResult Then
                Call doDelete()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Deletes the field by its ID, taken from the combo box SelectedValue; RefreshForm runs on
    ''' success and on failure, so the form always shows the stored state afterwards.
    ''' </summary>
    Private Sub doDelete()
        Try

            CALMEVIO.BELMETEC.CustomField.DeleteCustomField(cbCustomFields.SelectedValue)

            Dim pointoutside As New Drawing.Point(0, 0)
            Dim ptCenter As Drawing.Point = Me.PointToScreen(pointoutside)
            Dim point1X As Integer = ptCenter.X + Me.Width / 2 - 150
            Dim point1Y As Integer = ptCenter.Y + Me.Height / 2 - 150
            Dim msgPoint As New Drawing.Point(point1X, point1Y)

            theMessage = New frmMessage
            theMessage.BannerText = "Custom Fields"
            theMessage.theMessage = "The custom field has been removed from the database."
            theMessage.StartPosition = FormStartPosition.Manual
            theMessage.Location = msgPoint
            theMessage.ShowDialog()
            theMessage.Close()
            theMessage.Dispose()

            RefreshForm()

        Catch ex As Exception

            Dim objNVC As New System.Collections.Specialized.NameValueCollection

            objNVC.Add("Form Name", Me.Name)
            objNVC.Add("Date / Time", CStr(Now()))
            objNVC.Add("Stack Trace", ex.StackTrace)
            objNVC.Add("The Source", ex.Source)
            ErrorWriter.Publish(ex, objNVC)

            Dim pointoutside As New Drawing.Point(0, 0)
            Dim ptCenter As Drawing.Point = Me.PointToScreen(pointoutside)
            Dim point1X As Integer = ptCenter.X + Me.Width / 2 - 150
            Dim point1Y As Integer = ptCenter.Y + Me.Height / 2 - 150
            Dim msgPoint As New Drawing.Point(point1X, point1Y)

            theMessage = New frmMessage
            theMessage.BannerText = "Custom Fields"
            theMessage.theMessage = "There was an error, please try again."
            theMessage.StartPosition = FormStartPosition.Manual
            theMessage.Location = msgPoint
            theMessage.ShowDialog()
            theMessage.Close()
            theMessage.Dispose()

            RefreshForm()

        End Try

    End Sub
    
    ''' <summary>
    ''' Validates the name, rejects a name already stored, inserts the field under a new GUID, then
    ''' tells open entry forms to reload their custom field panels.
    ''' </summary>
    Private Sub btAddCustomField_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAddCustomField.Click

        If tbNewName.Text.Trim.Length < 1 Then

            Dim pointoutside As New Drawing.Point(0, 0)
            Dim ptCenter As Drawing.Point = Me.PointToScreen(pointoutside)
            Dim point1X As Integer = ptCenter.X + Me.Width / 2 - 150
            Dim point1Y As Integer = ptCenter.Y + Me.Height / 2 - 150
            Dim msgPoint As New Drawing.Point(point1X, point1Y)

            theMessage = New frmMessage
            theMessage.BannerText = "Custom Fields"
            theMessage.theMessage = "Please enter the name of the Custom Field."
            theMessage.StartPosition = FormStartPosition.Manual
            theMessage.Location = msgPoint
            theMessage.ShowDialog()
            theMessage.Close()
            theMessage.Dispose()

            Exit Sub
        End If

        Dim cfTest = New CALMEVIO.BELMETEC.CustomField

        cfTest = CALMEVIO.BELMETEC.CustomField.GetCustomFieldByName(tbNewName.Text.Trim)

        ' The lookup is treated as found when it returns a field with an ID, so any stored field
        ' with the same trimmed name blocks the add.
        If cfTest.CustomFieldID Is Nothing = False Then

            Dim pointoutside As New Drawing.Point(0, 0)
            Dim ptCenter As Drawing.Point = Me.PointToScreen(pointoutside)
            Dim point1X As Integer = ptCenter.X + Me.Width / 2 - 150
            Dim point1Y As Integer = ptCenter.Y + Me.Height / 2 - 150
            Dim msgPoint As New Drawing.Point(point1X, point1Y)

            theMessage = New frmMessage
            theMessage.BannerText = "Custom Fields"
            theMessage.theMessage = "This Custom Field is stored in the database, please choose another name."
            theMessage.StartPosition = FormStartPosition.Manual
            theMessage.Location = msgPoint
            theMessage.ShowDialog()
            theMessage.Close()
            theMessage.Dispose()

            Exit Sub
        End If

        ' The new field belongs to the database currently open in frmMDIParent.
        Dim theDatabaseID As String = frmMDIParent.theDataBase.DataBaseID
        Dim theCustomFieldID As String = Guid.NewGuid.ToString

        Try
            CALMEVIO.BELMETEC.CustomField.AddCustomField(theCustomFieldID, tbNewName.Text.Trim, theDatabaseID, cbDisplay.Checked, cbIsUnique.Checked)


            Dim pointoutside As New Drawing.Point(0, 0)
            Dim ptCenter As Drawing.Point = Me.PointToScreen(pointoutside)
            Dim point1X As Integer = ptCenter.X + Me.Width / 2 - 150
            Dim point1Y As Integer = ptCenter.Y + Me.Height / 2 - 150
            Dim msgPoint As New Drawing.Point(point1X, point1Y)

            ' Open residential and commercial forms are given the new ID, while the import form
            ' reloads its panel with no argument.
            For Each frm As System.Windows.Forms.Form In frmMDIParent.MdiChildren
                If TypeOf frm Is frmNewResidential Then

                    Dim theForm As frmNewResidential = frm
                    theForm.ReLoadCustomFieldPanel(theCustomFieldID)

                ElseIf TypeOf frm Is frmNewCommercial Then
                    Dim theForm As frmNewCommercial = frm
                    theForm.ReLoadCustomFieldPanel(theCustomFieldID)

                ElseIf TypeOf frm Is frmEnterpriseImport Then
                    Dim theForm As frmEnterpriseImport = frm
                    theForm.ReLoadCustomFieldPanel()

                End If
            Next

            theMessage = New frmMessage
            theMessage.BannerText = "Custom Fields"
            theMessage.theMessage = tbNewName.Text.Trim & " was added to the database"
            theMessage.StartPosition = FormStartPosition.Manual
            theMessage.Location = msgPoint
            theMessage.ShowDialog()
            theMessage.Close()
            theMessage.Dispose()

            ' Only reached on success; on failure the entered name and check boxes stay, so the
            ' user can try again.
            RefreshForm()
        Catch ex As Exception

            Dim objNVC As New System.Collections.Specialized.NameValueCollection

            objNVC.Add("Form Name", Me.Name)
            objNVC.Add("Date / Time", CStr(Now()))
            objNVC.Add("Stack Trace", ex.StackTrace)
            objNVC.Add("The Source", ex.Source)
            ErrorWriter.Publish(ex, objNVC)

            Dim pointoutside As New Drawing.Point(0, 0)
            Dim ptCenter As Drawing.Point = Me.PointToScreen(pointoutside)
            Dim point1X As Integer = ptCenter.X + Me.Width / 2 - 150
            Dim point1Y As Integer = ptCenter.Y + Me.Height / 2 - 150
            Dim msgPoint As New Drawing.Point(point1X, point1Y)

            theMessage = New frmMessage
            theMessage.BannerText = "Custom Fields"
            theMessage.theMessage = "There was an error, please try again."
            theMessage.StartPosition = FormStartPosition.Manual
            theMessage.Location = msgPoint
            theMessage.ShowDialog()
            theMessage.Close()
            theMessage.Dispose()

        End Try

    End Sub

    ''' <summary>
    ''' A unique field must also be displayed, so checking unique forces display on; unchecking
    ''' unique leaves display as it is.
    ''' </summary>
    Private Sub cbIsUnique_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbIsUnique.CheckedChanged
        If cbIsUnique.Checked Then
            cbDisplay.Checked = True

        End If
    End Sub

    Private Sub btUpdateCustomField_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btUpdateCustomField.Click

        ' Index 0 is the placeholder, so updating only runs for a real field.
        If cbCustomFields.SelectedIndex < 1 Then
            Exit Sub
        End If

        Try
            ' Passes the ID from SelectedValue along with the trimmed name and both flags; the
            ' name box is filled from the selected item by SelectedIndexChanged.
            CALMEVIO.BELMETEC.CustomField.updCustomField(cbCustomFields.SelectedValue, tbModifiyCFName.Text.Trim, cbModifyAuto.Checked, cbModifiyUnique.Checked)

            Dim pointoutside As New Drawing.Point(0, 0)
            Dim ptCenter As Drawing.Point = Me.PointToScreen(pointoutside)
            Dim point1X As Integer = ptCenter.X + Me.Width / 2 - 150
            Dim point1Y As Integer = ptCenter.Y + Me.Height / 2 - 150
            Dim msgPoint As New Drawing.Point(point1X, point1Y)

            theMessage = New frmMessage
            theMessage.BannerText = "Custom Fields"
            theMessage.theMessage = tbModifiyCFName.Text.Trim & " has been updated."
            theMessage.StartPosition = FormStartPosition.Manual
            theMessage.Location = msgPoint
            theMessage.ShowDialog()
            theMessage.Close()
            theMessage.Dispose()

            RefreshForm()

        Catch ex As Exception

            Dim objNVC As New System.Collections.Specialized.NameValueCollection

            objNVC.Add("Form Name", Me.Name)
            objNVC.Add("Date / Time", CStr(Now()))
            objNVC.Add("Stack Trace", ex.StackTrace)
            objNVC.Add("The Source", ex.Source)
            ErrorWriter.Publish(ex, objNVC)

            Dim pointoutside As New Drawing.Point(0, 0)
            Dim ptCenter As Drawing.Point = Me.PointToScreen(pointoutside)
            Dim point1X As Integer = ptCenter.X + Me.Width / 2 - 150
            Dim point1Y As Integer = ptCenter.Y + Me.Height / 2 - 150
            Dim msgPoint As New Drawing.Point(point1X, point1Y)

            theMessage = New frmMessage
            theMessage.BannerText = "Custom Fields"
            theMessage.theMessage = "There was an error, please try again."
            theMessage.StartPosition = FormStartPosition.Manual
            theMessage.Location = msgPoint
            theMessage.ShowDialog()
            theMessage.Close()
            theMessage.Dispose()

        End Try

    End Sub

    ''' <summary>
    ''' Enforces that unique implies automatic: clearing automatic also clears and locks unique.
    ''' </summary>
    Private Sub cbModifyAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbModifyAuto.CheckedChanged

        If Not cbModifyAuto.Checked Then
            cbModifiyUnique.Checked = False
            cbModifiyUnique.Enabled = False
        Else
            cbModifiyUnique.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Saves the slot check boxes. Each visible slot is matched back to its field by the group box
    ''' caption, which loadAutomaticFields set to the field name, and is stored with its name
    ''' unchanged. Hidden slots are skipped, so a single field saved from gbCF2 works the same as
    ''' three.
    ''' </summary>
    Private Sub btSaveAuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSaveAuto.Click
        Try

            Dim thecf As New CALMEVIO.BELMETEC.CustomField

            If gbCF1.Visible Then
                thecf = CALMEVIO.BELMETEC.CustomField.GetCustomFieldByName(gbCF1.Text)
                ' Unchecking a slot's automatic box saves the field as not automatic, so it leaves
                ' the slots after RefreshForm.
                CALMEVIO.BELMETEC.CustomField.updCustomField(thecf.CustomFieldID, thecf.CustomField, cbADCF1AD.Checked, cbADCF1Unique.Checked)
            End If

            If gbCF2.Visible Then
                thecf = CALMEVIO.BELMETEC.CustomField.GetCustomFieldByName(gbCF2.Text)
                CALMEVIO.BELMETEC.CustomField.updCustomField(thecf.CustomFieldID, thecf.CustomField, cbADCF2AD.Checked, cbADCF2Unique.Checked)
            End If

            If gbCF3.Visible Then
                thecf = CALMEVIO.BELMETEC.CustomField.GetCustomFieldByName(gbCF3.Text)
                CALMEVIO.BELMETEC.CustomField.updCustomField(thecf.CustomFieldID, thecf.CustomField, cbADCF3AD.Checked, cbADCF3Unique.Checked)
            End If


            Dim pointoutside As New Drawing.Point(0, 0)
            Dim ptCenter As Drawing.Point = Me.PointToScreen(pointoutside)
            Dim point1X As Integer = ptCenter.X + Me.Width / 2 - 150
            Dim point1Y As Integer = ptCenter.Y + Me.Height / 2 - 150
            Dim msgPoint As New Drawing.Point(point1X, point1Y)

            theMessage = New frmMessage
            theMessage.BannerText = "Custom Fields"
            theMessage.theMessage = "Your changes have been saved."
            theMessage.StartPosition = FormStartPosition.Manual
            theMessage.Location = msgPoint
            theMessage.ShowDialog()
            theMessage.Close()
            theMessage.Dispose()

            RefreshForm()

        Catch ex As Exception

            Dim objNVC As New System.Collections.Specialized.NameValueCollection

            objNVC.Add("Form Name", Me.Name)
            objNVC.Add("Date / Time", CStr(Now()))
            objNVC.Add("Stack Trace", ex.StackTrace)
            objNVC.Add("The Source", ex.Source)
            ErrorWriter.Publish(ex, objNVC)

            Dim pointoutside As New Drawing.Point(0, 0)
            Dim ptCenter As Drawing.Point = Me.PointToScreen(pointoutside)
            Dim point1X As Integer = ptCenter.X + Me.Width / 2 - 150
            Dim point1Y As Integer = ptCenter.Y + Me.Height / 2 - 150
            Dim msgPoint As New Drawing.Point(point1X, point1Y)

            theMessage = New frmMessage
            theMessage.BannerText = "Custom Fields"
            theMessage.theMessage = "There was an error, plaese try again."
            theMessage.StartPosition = FormStartPosition.Manual
            theMessage.Location = msgPoint
            theMessage.ShowDialog()
            theMessage.Close()
            theMessage.Dispose()

        End Try

    End Sub

    ''' <summary>
    ''' Runs for programmatic changes as well, such as during loading and clearing, and sets
    ''' UniqueDefined from this box alone.
    ''' </summary>
    Private Sub cbADCF1Unique_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbADCF1Unique.CheckedChanged
        If cbADCF1Unique.Checked Then
            UniqueDefined = True
        Else
            UniqueDefined = False
        End If


        FormatDependentControls()

    End Sub

    Private Sub cbADCF2Unique_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbADCF2Unique.CheckedChanged
        If cbADCF2Unique.Checked Then
            UniqueDefined = True
        Else
            UniqueDefined = False
        End If


        FormatDependentControls()

    End Sub

    Private Sub cbADCF3Unique_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbADCF3Unique.CheckedChanged

        If cbADCF3Unique.Checked Then
            UniqueDefined = True
        Else
            UniqueDefined = False
        End If


        FormatDependentControls()

    End Sub

    ''' <summary>
    ''' Unbinds before clearing, because the Items collection cannot be changed while DataSource is
    ''' set. It then resets the add and modify inputs and rebuilds both lists in the same order as
    ''' loading.
    ''' </summary>
    Private Sub RefreshForm()

        cbCustomFields.DataSource = Nothing
        cbCustomFields.Items.Clear()

        tbNewName.Text = ""
        cbDisplay.Checked = False
        cbIsUnique.Checked = False

        tbModifiyCFName.Text = ""
        cbModifiyUnique.Checked = False
        cbModifyAuto.Checked = False

        loadCustomFields()

        ' The clear must come before the load, because loadAutomaticFields only checks boxes and
        ' never unchecks them.
        clearAutomaticFields()
        loadAutomaticFields()

        FormatDependentControls()

    End Sub
    
    ''' <summary>
    ''' Hides every slot and unchecks its boxes; the captions stay until loadAutomaticFields sets
    ''' them again. Unchecking a unique box fires its handler, which runs FormatDependentControls.
    ''' </summary>
    Private Sub clearAutomaticFields()

        gbCF1.Name = ""
        cbADCF1AD.Checked = False
        cbADCF1Unique.Checked = False
        ' A hidden slot is skipped by btSaveAuto, so this slot is ignored unless a load shows it
        ' again.
        gbCF1.Visible = False

        gbCF2.Name = ""
        cbADCF2AD.Checked = False
        cbADCF2Unique.Checked = False
        gbCF2.Visible = False

        gbCF3.Name = ""
        cbADCF3AD.Checked = False
        cbADCF3Unique.Checked = False
        gbCF3.Visible = False

    End Sub

 
End Class
