' Lays out up to three custom fields in three group boxes and gathers control values for saving.
' LoadCustomFieldPanel picks the field source from the historic property and assessment state,
' stores it in the shared WorkCustomFields and draws it. ReLoadCustomFieldPanel redraws from that
' same collection, after optionally appending one field, without querying the source again. Both
' finish by calling loadCustomFields, so the picker leaves out the fields now on screen.
' loadSaveDataIntoHash walks a control tree recursively and keys each supported input control's
' value by the control's name.
Imports BELMETEC.CALMEVIO.BELMETEC

Partial Public Class frmNewResidential

   Private Sub LoadCustomFieldPanel(Optional workingCustomFields As BELMETEC.CALMEVIO.BELMETEC.CustomFieldCollection = Nothing)
      Dim theseCustomFields As New BELMETEC.CALMEVIO.BELMETEC.CustomFieldCollection
      ' Source order: a historic property with a historic assessment uses the assessment's fields,
      ' a historic property alone uses the property's fields, and a new property gets the
      ' automatic fields.
      If Not HistoricProperty Is Nothing Then
         If Not HistoricAssessment Is Nothing Then
            theseCustomFields = BELMETEC.CALMEVIO.BELMETEC.CustomField.GetCustomFieldForAssessment(AssessmentID)
         Else
            theseCustomFields = BELMETEC.CALMEVIO.BELMETEC.CustomField.GetCustomFieldsForProperty(PropertyID)
         End If
      Else
         theseCustomFields = BELMETEC.CALMEVIO.BELMETEC.CustomField.getAutomaticCustomFields
      End If
      ' WorkCustomFields is shared state: loadCustomFields reads it to filter the picker, and
      ' ReLoadCustomFieldPanel later redraws from it and appends to it.
      WorkCustomFields = theseCustomFields
      ' With zero fields nothing on the panel changes. With more than three no case matches, so no
      ' box is filled; the add controls are enabled below, and then loadCustomFields turns them
      ' off again because the count exceeds 3.
      Select Case theseCustomFields.Count
         Case 0

         ' A single field goes in the middle box (gbCF2) and the outer boxes are hidden, so the
         ' lone field is centred.
         Case 1
            gbCF1.Visible = False
            gbCF3.Visible = False
            gbCF2.Visible = True
            gbCF2.Text = theseCustomFields.item(0).CustomField
            tbCustomField2.Text = theseCustomFields.item(0).theValue
            If theseCustomFields.item(0).IsUnique Then
               lbCustomField2.Visible = True
               lbCustomField2.Text = "Unique for each property"
            Else
               lbCustomField2.Visible = False
               lbCustomField2.Text = ""
            End If
            ' Finds the index of the first field whose name equals the box caption. The caption
            ' came from item(0), so this gives 0 unless names repeat, in which case the earlier
            ' entry's flags decide.
            Dim counter As Integer = 0
            For Each nextItem As BELMETEC.CALMEVIO.BELMETEC.CustomField In theseCustomFields
               If nextItem.CustomField = gbCF2.Text Then
                  Exit For
               Else
                  counter += 1
               End If
            Next
            ' Default and unique fields cannot be removed, so the Remove button is shown only when
            ' the matched field is neither.
            If theseCustomFields.item(counter).IsDefault Or theseCustomFields.item(counter).IsUnique Then
               btCF2Remove.Visible = False
            Else
               btCF2Remove.Visible = True
            End If

         ' Two fields use the outer boxes, 1 and 3, and the middle box is hidden, so item(0) lands
         ' left and item(1) lands right.
         Case 2
            gbCF1.Visible = True
            gbCF3.Visible = True
            gbCF2.Visible = False

            'first block is the custom field 1
            gbCF1.Text = theseCustomFields.item(0).CustomField
            tbCustomField1.Text = theseCustomFields.item(0).theValue
            gbCF1.Visible = True
            If theseCustomFields.item(0).IsUnique Then
               lbCustomField1.Visible = True
               lbCustomField1.Text = "Unique for each property"
            Else
               lbCustomField1.Visible = False
               lbCustomField1.Text = ""
            End If
            Dim counter As Integer = 0
            For Each nextItem As BELMETEC.CALMEVIO.BELMETEC.CustomField In theseCustomFields
               If nextItem.CustomField = gbCF1.Text Then
                  Exit For
               Else
                  counter += 1
               End If
            Next
            If theseCustomFields.item(counter).IsDefault Or theseCustomFields.item(counter).IsUnique Then
               btCF1Remove.Visible = False
            Else
               btCF1Remove.Visible = True
            End If
            'second block is the custom field 3
            gbCF3.Text = theseCustomFields.item(1).CustomField
            tbCustomField3.Text = theseCustomFields.item(1).theValue
            gbCF3.Visible = True
            If theseCustomFields.item(1).IsUnique Then
               lbCustomField3.Visible = True
               lbCustomField3.Text = "Unique for each property"
            Else
               lbCustomField3.Visible = False
               lbCustomField3.Text = ""
            End If
            ' Same name lookup as above. If item(0) and item(1) share a name, counter3 stops at 0
            ' and item(0)'s IsDefault and IsUnique flags set this button.
            Dim counter3 As Integer = 0
            For Each nextItem As BELMETEC.CALMEVIO.BELMETEC.CustomField In theseCustomFields
               If nextItem.CustomField = gbCF3.Text Then
                  Exit For
               Else
                  counter3 += 1
               End If
            Next
            If theseCustomFields.item(counter3).IsDefault Or theseCustomFields.item(counter3).IsUnique Then
               btCF3Remove.Visible = False
            Else
               btCF3Remove.Visible = True
            End If
         ' Three fields fill boxes 1, 2 and 3 in collection order, and each box sets its own
         ' Visible to True.
         Case 3
            'load up all 3 
            'first block is the custom field 1
            gbCF1.Text = theseCustomFields.item(0).CustomField
            tbCustomField1.Text = theseCustomFields.item(0).theValue
            gbCF1.Visible = True
            If theseCustomFields.item(0).IsUnique Then
               lbCustomField1.Visible = True
               lbCustomField1.Text = "Unique for each property"
            Else
               lbCustomField1.Visible = False
               lbCustomField1.Text = ""
            End If
            Dim counter As Integer = 0
            For Each nextItem As BELMETEC.CALMEVIO.BELMETEC.CustomField In theseCustomFields
               If nextItem.CustomField = gbCF1.Text Then
                  Exit For
               Else
                  counter += 1
               End If
            Next
            If theseCustomFields.item(counter).IsDefault Or theseCustomFields.item(counter).IsUnique Then
               btCF1Remove.Visible = False
            Else
               btCF1Remove.Visible = True
            End If
            'second block is the custom field 2
            gbCF2.Text = theseCustomFields.item(1).CustomField
            tbCustomField2.Text = theseCustomFields.item(1).theValue
            gbCF2.Visible = True
            If theseCustomFields.item(1).IsUnique Then
               lbCustomField2.Visible = True
               lbCustomField2.Text = "Unique for each property"
            Else
               lbCustomField2.Visible = False
               lbCustomField2.Text = ""
            End If
            Dim counter2 As Integer = 0
            For Each nextItem As BELMETEC.CALMEVIO.BELMETEC.CustomField In theseCustomFields
               If nextItem.CustomField = gbCF2.Text Then
                  Exit For
               Else
                  counter2 += 1
               End If
            Next
            If theseCustomFields.item(counter2).IsDefault Or theseCustomFields.item(counter2).IsUnique Then
               btCF2Remove.Visible = False
            Else
               btCF2Remove.Visible = True
            End If
            'third block is the custom field 3
            gbCF3.Text = theseCustomFields.item(2).CustomField
            tbCustomField3.Text = theseCustomFields.item(2).theValue
            gbCF3.Visible = True
            If theseCustomFields.item(2).IsUnique Then
               lbCustomField3.Visible = True
               lbCustomField3.Text = "Unique for each property"
            Else
               lbCustomField3.Visible = False
               lbCustomField3.Text = ""
            End If
            Dim counter3 As Integer = 0
            For Each nextItem As BELMETEC.CALMEVIO.BELMETEC.CustomField In theseCustomFields
               If nextItem.CustomField = gbCF3.Text Then
                  Exit For
               Else
                  counter3 += 1
               End If
            Next
            If theseCustomFields.item(counter3).IsDefault Or theseCustomFields.item(counter3).IsUnique Then
               btCF3Remove.Visible = False
            Else
               btCF3Remove.Visible = True
            End If
      End Select
      ' Exactly three is the panel's capacity, so adding is blocked. Any other count enables
      ' adding here, and loadCustomFields may still disable it.
      If theseCustomFields.Count = 3 Then
         btAddField.Enabled = False
         cbCustomeFields.Enabled = False

      Else
         btAddField.Enabled = True
         cbCustomeFields.Enabled = True
      End If
      ' Must run after WorkCustomFields has been assigned, because the picker filter reads it.
      loadCustomFields()
   End Sub
   ''' <summary>
   ''' Redraws the panel from WorkCustomFields as it stands. When a name is given, that field is
   ''' first fetched and appended, but only when it is a default field.
   ''' </summary>
   Public Sub ReLoadCustomFieldPanel(Optional LookForNewCF As String = "")
      ' Callers skip the lookup by passing an empty string; passing Nothing would fail on .Length.
      If LookForNewCF.Length > 0 Then
         Dim CFtoAdd As New BELMETEC.CALMEVIO.BELMETEC.CustomField
         CFtoAdd = BELMETEC.CALMEVIO.BELMETEC.CustomFieldDB.GetCustomField(LookForNewCF)
         ' A fetched field that is not default is dropped, yet the panel is still redrawn. No
         ' duplicate check is made, so the same field can be appended twice.
         If CFtoAdd.IsDefault Then
            WorkCustomFields.add(CFtoAdd)
         End If
      End If
      ' Same layout rules as LoadCustomFieldPanel: one field in the middle box, two in the outer
      ' boxes, three in all boxes, and nothing drawn above three.
      Select Case WorkCustomFields.Count
         ' Only the middle box is hidden here; boxes 1 and 3 keep their current visibility.
         Case 0
            gbCF2.Visible = False
         Case 1
            gbCF1.Visible = False
            gbCF3.Visible = False
            gbCF2.Visible = True
            gbCF2.Text = WorkCustomFields.item(0).CustomField
            tbCustomField2.Text = WorkCustomFields.item(0).theValue
            If WorkCustomFields.item(0).IsUnique Then
               lbCustomField2.Visible = True
               lbCustomField2.Text = "Unique for each property"
            Else
               lbCustomField2.Visible = False
               lbCustomField2.Text = ""
            End If
            ' Name lookup as in LoadCustomFieldPanel; the first field whose name matches the
            ' caption supplies the Remove-button flags.
            Dim counter As Integer = 0
            For Each nextItem As BELMETEC.CALMEVIO.BELMETEC.CustomField In WorkCustomFields
               If nextItem.CustomField = gbCF2.Text Then
                  Exit For
               Else
                  counter += 1
               End If
            Next
            If WorkCustomFields.item(counter).IsDefault Or WorkCustomFields.item(counter).IsUnique Then
               btCF2Remove.Visible = False
            Else
               btCF2Remove.Visible = True
            End If

         ' Example: after a third field has been removed, two remain; the middle box is hidden and
         ' the two survivors move to boxes 1 and 3.
         Case 2
            gbCF1.Visible = True
            gbCF3.Visible = True
            gbCF2.Visible = False

            'first block is the custom field 1
            gbCF1.Text = WorkCustomFields.item(0).CustomField
            tbCustomField1.Text = WorkCustomFields.item(0).theValue
            gbCF1.Visible = True
            If WorkCustomFields.item(0).IsUnique Then
               lbCustomField1.Visible = True
               lbCustomField1.Text = "Unique for each property"
            Else
               lbCustomField1.Visible = False
               lbCustomField1.Text = ""
            End If
            Dim counter As Integer = 0
            For Each nextItem As BELMETEC.CALMEVIO.BELMETEC.CustomField In WorkCustomFields
               If nextItem.CustomField = gbCF1.Text Then
                  Exit For
               Else
                  counter += 1
               End If
            Next
            If WorkCustomFields.item(counter).IsDefault Or WorkCustomFields.item(counter).IsUnique Then
               btCF1Remove.Visible = False
            Else
               btCF1Remove.Visible = True
            End If
            'second block is the custom field 3
            gbCF3.Text = WorkCustomFields.item(1).CustomField
            tbCustomField3.Text = WorkCustomFields.item(1).theValue
            gbCF3.Visible = True
            If WorkCustomFields.item(1).IsUnique Then
               lbCustomField3.Visible = True
               lbCustomField3.Text = "Unique for each property"
            Else
               lbCustomField3.Visible = False
               lbCustomField3.Text = ""
            End If
            Dim counter3 As Integer = 0
            For Each nextItem As BELMETEC.CALMEVIO.BELMETEC.CustomField In WorkCustomFields
               If nextItem.CustomField = gbCF3.Text Then
                  Exit For
               Else
                  counter3 += 1
               End If
            Next
            If WorkCustomFields.item(counter3).IsDefault Or WorkCustomFields.item(counter3).IsUnique Then
               btCF3Remove.Visible = False
            Else
               btCF3Remove.Visible = True
            End If
         ' Reached when the append above brings the count to three, so the add controls are
         ' disabled below.
         Case 3
            'load up all 3 
            'first block is the custom field 1
            gbCF1.Text = WorkCustomFields.item(0).CustomField
            tbCustomField1.Text = WorkCustomFields.item(0).theValue
            gbCF1.Visible = True
            If WorkCustomFields.item(0).IsUnique Then
               lbCustomField1.Visible = True
               lbCustomField1.Text = "Unique for each property"
            Else
               lbCustomField1.Visible = False
               lbCustomField1.Text = ""
            End If
            Dim counter As Integer = 0
            For Each nextItem As BELMETEC.CALMEVIO.BELMETEC.CustomField In WorkCustomFields
               If nextItem.CustomField = gbCF1.Text Then
                  Exit For
               Else
                  counter += 1
               End If
            Next
            If WorkCustomFields.item(counter).IsDefault Or WorkCustomFields.item(counter).IsUnique Then
               btCF1Remove.Visible = False
            Else
               btCF1Remove.Visible = True
            End If
            'second block is the custom field 2
            gbCF2.Text = WorkCustomFields.item(1).CustomField
            tbCustomField2.Text = WorkCustomFields.item(1).theValue
            gbCF2.Visible = True
            If WorkCustomFields.item(1).IsUnique Then
               lbCustomField2.Visible = True
               lbCustomField2.Text = "Unique for each property"
            Else
               lbCustomField2.Visible = False
               lbCustomField2.Text = ""
            End If
            Dim counter2 As Integer = 0
            For Each nextItem As BELMETEC.CALMEVIO.BELMETEC.CustomField In WorkCustomFields
               If nextItem.CustomField = gbCF2.Text Then
                  Exit For
               Else
                  counter2 += 1
               End If
            Next
            If WorkCustomFields.item(counter2).IsDefault Or WorkCustomFields.item(counter2).IsUnique Then
               btCF2Remove.Visible = False
            Else
               btCF2Remove.Visible = True
            End If
            'third block is the custom field 3
            gbCF3.Text = WorkCustomFields.item(2).CustomField
            tbCustomField3.Text = WorkCustomFields.item(2).theValue
            gbCF3.Visible = True
            If WorkCustomFields.item(2).IsUnique Then
               lbCustomField3.Visible = True
               lbCustomField3.Text = "Unique for each property"
            Else
               lbCustomField3.Visible = False
               lbCustomField3.Text = ""
            End If
            Dim counter3 As Integer = 0
            For Each nextItem As BELMETEC.CALMEVIO.BELMETEC.CustomField In WorkCustomFields
               If nextItem.CustomField = gbCF3.Text Then
                  Exit For
               Else
                  counter3 += 1
               End If
            Next
            If WorkCustomFields.item(counter3).IsDefault Or WorkCustomFields.item(counter3).IsUnique Then
               btCF3Remove.Visible = False
            Else
               btCF3Remove.Visible = True
            End If
      End Select
      ' Enabling is decided here from the count, and loadCustomFields can still disable both
      ' controls afterwards.
      If WorkCustomFields.Count = 3 Then
         btAddField.Enabled = False
         cbCustomeFields.Enabled = False
      Else
         btAddField.Enabled = True
         cbCustomeFields.Enabled = True
      End If
      loadCustomFields()
   End Sub

   ''' <summary>
   ''' Recursively copies input values from theItem's child controls into theHash, keyed by each
   ''' control's Name. Hashtable.Add throws on a duplicate key, so two captured controls with the
   ''' same Name anywhere in the tree make this fail.
   ''' </summary>
   Private Sub loadSaveDataIntoHash(theItem As Control, theHash As Hashtable)
      'process controls on all the visible tabs, we can skip those that are hidden as no validation has occurred
      For Each item As Control In theItem.Controls
         ' A UserControl is skipped together with everything inside it; no recursion enters it.
         If Not TypeOf (item) Is UserControl Then
            If TypeOf (item) Is TextBox Then
               Dim myTextBox As New TextBox
               myTextBox = DirectCast(item, TextBox)
               ' TextBox, RichTextBox and MaskedTextBox are checked separately because the last
               ' two do not derive from TextBox, so they fall through to their own branches.
               theHash.Add(myTextBox.Name, myTextBox.Text)

            ElseIf TypeOf (item) Is ComboBox Then
               Dim myComboBox As New ComboBox
               myComboBox = DirectCast(item, ComboBox)
               ' SelectedValue is stored, not the displayed text, so an unbound or empty combo
               ' stores Nothing.
               theHash.Add(myComboBox.Name, myComboBox.SelectedValue)

            ElseIf TypeOf (item) Is RichTextBox Then
               Dim myRT As New RichTextBox
               myRT = DirectCast(item, RichTextBox)
               theHash.Add(myRT.Name, myRT.Text)

            ElseIf TypeOf (item) Is RadioButton Then
               Dim myRadio As New RadioButton
               myRadio = DirectCast(item, RadioButton)
               ' RadioButton and CheckBox store a Boolean, so the hash mixes strings, Booleans,
               ' dates and bound values.
               theHash.Add(myRadio.Name, myRadio.Checked)

            ElseIf TypeOf (item) Is MaskedTextBox Then
               Dim myMaskTextBox As New MaskedTextBox
               myMaskTextBox = DirectCast(item, MaskedTextBox)
               theHash.Add(myMaskTextBox.Name, myMaskTextBox.Text)

            ElseIf TypeOf (item) Is CheckBox Then
               Dim myCheckBox As New CheckBox
               myCheckBox = DirectCast(item, CheckBox)
               theHash.Add(myCheckBox.Name, myCheckBox.Checked)
            ElseIf TypeOf (item) Is Infragistics.Win.UltraWinEditors.UltraDateTimeEditor Then
               Dim myUltraDateField As New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
               myUltraDateField = DirectCast(item, Infragistics.Win.UltraWinEditors.UltraDateTimeEditor)
               ' Value is stored as the editor holds it, which may be Nothing when no date is set.
               theHash.Add(myUltraDateField.Name, myUltraDateField.Value)

            ElseIf item.Controls.Count > 0 Then
               loadSaveDataIntoHash(item, theHash)
            End If
         End If
      Next
   End Sub
    End Class
