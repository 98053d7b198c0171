#Region "CustomField Class"
''' <summary>
''' Holds a custom field definition and a value. The shared methods pass straight through to
''' CustomFieldDB.
''' </summary>
Public Class CustomField
  Private m_CustomFieldID As String
  Private m_CustomField As String
  Private m_OriginalDatabaseID As String
  Private m_IsDefault As Boolean
  Private m_IsUnique As Boolean
  Private m_theValue As String
  Private m_DateOfLastMod As DateTime

  Public Property CustomFieldID() As String
    Get
      Return Me.m_CustomFieldID
    End Get
    Set(ByVal v_val As String)
      Me.m_CustomFieldID = v_val
    End Set
  End Property

  Public Property CustomField() As String
    Get
      Return Me.m_CustomField
    End Get
    Set(ByVal v_val As String)
      Me.m_CustomField = v_val
    End Set
  End Property

  Public Property OriginalDatabaseID() As String
    Get
      Return Me.m_OriginalDatabaseID
    End Get
    Set(ByVal v_val As String)
      Me.m_OriginalDatabaseID = v_val
    End Set
  End Property

  Public Property IsDefault() As Boolean
    Get
      Return Me.m_IsDefault
    End Get
    Set(ByVal v_val As Boolean)
      Me.m_IsDefault = v_val
    End Set
  End Property

  Public Property IsUnique() As Boolean
    Get
      Return Me.m_IsUnique
    End Get
    Set(ByVal v_val As Boolean)
      Me.m_IsUnique = v_val
    End Set
  End Property

  Public Property theValue() As String
    Get
      Return Me.m_theValue
    End Get
    Set(ByVal v_val As String)
      Me.m_theValue = v_val
    End Set
  End Property

  Public Property DateOfLastMod() As DateTime
    Get
      Return Me.m_DateOfLastMod
    End Get
    Set(ByVal v_val As DateTime)
      Me.m_DateOfLastMod = v_val
    End Set
  End Property
  'BELMETEC Indicator File
  'BELMETEC Indicator File
  Public Sub New(ByVal CustomField As CustomField)
    ' Copies every member one by one. A member added to this class must be copied here too, or
    ' copies made through this constructor lose it. The argument must not be Nothing, because
    ' the With block reads its members.
    With CustomField
      Me.m_CustomFieldID = .CustomFieldID
      Me.m_CustomField = .CustomField
      Me.m_OriginalDatabaseID = .OriginalDatabaseID
      Me.m_IsDefault = .IsDefault
      Me.m_IsUnique = .IsUnique
      Me.m_theValue = .theValue
      Me.m_DateOfLastMod = .DateOfLastMod
    End With
  End Sub

  Public Sub New()
  End Sub
  'BELMETEC Indicator File
  Public Shared Function getAllCustomFields() As CustomFieldCollection
    Return CustomFieldDB.getAllCustomField
  End Function
  'BELMETEC Indicator File
  Public Shared Function getAutomaticCustomFields() As CustomFieldCollection
    Return CustomFieldDB.getAutomaticCustomFields
  End Function
  'BELMETEC Indicator File
  Public Shared Sub DeleteCustomField(ByVal CustomFieldID As String)
    CustomFieldDB.DeleteCustomField(CustomFieldID)
  End Sub
  'BELMETEC Indicator File
  Public Shared Function GetCustomFieldByName(ByVal CustomFieldName As String) As CustomField
    ' The result is copied into a new object, so later changes to it do not reach the object
    ' CustomFieldDB returned. A Nothing result would throw inside the copy constructor.
    Return New CustomField(CustomFieldDB.GetCustomFieldByName(CustomFieldName))
  End Function
  'BELMETEC Indicator File
  Public Shared Sub AddCustomField(ByVal CustomFieldID As String, ByVal CustomField As String, ByVal OriginalDatabaseID As String, ByVal IsDefault As Boolean, ByVal IsUnique As Boolean)
    CustomFieldDB.AddCustomField(CustomFieldID, CustomField, OriginalDatabaseID, IsDefault, IsUnique)
  End Sub
  'BELMETEC Indicator File
  Public Shared Sub updCustomField(ByVal CustomFieldID As String, ByVal CustomField As String, ByVal IsDefault As Boolean, ByVal IsUnique As Boolean)
    CustomFieldDB.updCustomField(CustomFieldID, CustomField, IsDefault, IsUnique)
  End Sub
  'BELMETEC Indicator File
  Public Shared Function GetCustomFieldForAssessment(ByVal AssessmentID As String) As CustomFieldCollection
    Return CustomFieldDB.GetCustomFieldForAssessment(AssessmentID)
  End Function
  'BELMETEC Indicator File
  Public Shared Sub AddCustomFieldForAssessment(ByVal theCustomField As CustomField, ByVal AssessmentID As String)
    CustomFieldDB.AddCustomFieldForAssessment(theCustomField, AssessmentID)
  End Sub
  'BELMETEC Indicator File
  Public Shared Sub DeleteCustomFieldForAssessment(ByVal AssessmentID As String)
    CustomFieldDB.DeleteCustomFieldForAssessment(AssessmentID)
  End Sub
  'BELMETEC Indicator File
  Public Shared Sub AddCustomFieldForProperty(ByVal theCustomField As CustomField, ByVal PropertyID As String)
    CustomFieldDB.AddCustomFieldForProperty(theCustomField, PropertyID)
  End Sub

  Public Shared Function GetCustomFieldsForProperty(ByVal PropertyID As String) As CustomFieldCollection
    Return CustomFieldDB.GetCustomFieldsForProperty(PropertyID)
  End Function

  Public Shared Sub updCustomFieldValue(ByVal CustomField As CustomField, ByVal PropertyID As String)
    CustomFieldDB.updCustomFieldValues(CustomField, PropertyID)
  End Sub


  Public Shared Sub DeleteCustomFieldForProperty(ByVal PropertyID As String)
    CustomFieldDB.DeleteCustomFieldForProperty(PropertyID)
  End Sub

  'BELMETEC Indicator File
  Public Shared Sub AddCustomFieldForPropertyForAssignment(ByVal theCustomField As CustomField, ByVal PropertyID As String)
    'Before adding it to the property we need to check for the existence of the custom field.
    'This will prevent null values which will occur if the custom field already exists in the database
    'although it's relationship to the Custom field and the property it is for was deleted
    Dim theExistingCustomField As New CustomField
    ' The server lookup has to return an object even when nothing is found, since reading
    ' CustomFieldID from Nothing would throw.
    theExistingCustomField = CustomFieldDB.GetCustomFieldFromServer(theCustomField.CustomFieldID)
    ' A CustomFieldID of Nothing is taken to mean the field is not on the server yet, so it is
    ' added. Otherwise the update path is used.
    If theExistingCustomField.CustomFieldID Is Nothing Then
      CustomFieldDB.AddCustomFieldToServer(theCustomField)
    Else
      CustomFieldDB.UpdateCustomFieldOnServer(theCustomField)
    End If
    ' The field must exist on the server before its link to the property is added, so this call
    ' stays after the add or update.
    CustomFieldDB.AddCustomFieldForPropertyOnServer(theCustomField, PropertyID)
  End Sub
  'BELMETEC Indicator File
  Public Shared Function GetCustomFieldsForPropertyFromMyServer(ByVal PropertyID As String) As CustomFieldCollection
    Return CustomFieldDB.GetCustomFieldsForPropertyFromMyServer(PropertyID)
  End Function
  'BELMETEC Indicator File
  Public Shared Sub AddCustomFieldToServer(ByVal theCustomField As CustomField)
    CustomFieldDB.AddCustomFieldToServer(theCustomField)
  End Sub

End Class


#Region "CustomField Collection Type Definition"

'brief = Collection of CustomField objeccts
Public Class CustomFieldCollection
  'Inherits from System Collection Base
  Inherits CollectionBase

  Public Sub New()
    MyBase.New()
  End Sub

  'This References the current item in the collection that the key matches. 
  Public Function item(ByVal index As Integer) As CustomField
    ' Index is zero based. An out of range index throws, and CType throws if the stored item is
    ' not a CustomField.
    Return CType(Me.InnerList.Item(index), CustomField)
  End Function

  'This method has the purpose of adding a CustomField Object to the Collection
  Public Function add(ByVal item As CustomField) As Integer
    Return Me.InnerList.Add(item)
  End Function


End Class

#End Region

#End Region
