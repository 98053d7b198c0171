' Fills the custom-field picker with every field not already in WorkCustomFields, headed by a
' prompt entry with ID 0, and disables the picker and the add button when nothing is left to add
' or more than three fields are in use.
Imports BELMETEC.CALMEVIO.BELMETEC
Partial Public Class frmNewResidential
   Private Sub loadCustomFields()
      ' IDs of the fields already on the form, used below so the picker never offers a field that
      ' is already shown.
      Dim currentCustomFieldIDs As New ArrayList
      For Each nextItem As BELMETEC.CALMEVIO.BELMETEC.CustomField In WorkCustomFields
         currentCustomFieldIDs.Add(nextItem.CustomFieldID)
      Next
      Dim PromptCustomField As New CustomField
      Dim promptCustomerFields As New CustomFieldCollection
      PromptCustomField.CustomField = "Select a Field"
      PromptCustomField.CustomFieldID = 0
      promptCustomerFields.add(PromptCustomField)
      Dim availableCustomFields As New CustomFieldCollection
      availableCustomFields = BELMETEC.CALMEVIO.BELMETEC.CustomField.getAllCustomFields
      For Each customField As BELMETEC.CALMEVIO.BELMETEC.CustomField In availableCustomFields
         If Not currentCustomFieldIDs.Contains(customField.CustomFieldID) Then
            promptCustomerFields.add(customField)


         End If
      Next
      cbCustomeFields.DataSource = promptCustomerFields
      cbCustomeFields.DisplayMember = "CustomField"
      cbCustomeFields.ValueMember = "CustomFieldID"
      ' A count below 2 means only the prompt entry is left. This step only ever disables; the
      ' callers enable both controls before they call it.
      If promptCustomerFields.Count < 2 Or WorkCustomFields.Count > 3 Then
         cbCustomeFields.Enabled = False
         btAddField.Enabled = False
      End If
   End Sub


End Class
