' Static data-access routines that read and write custom-field definitions and the values attached
' to assessments and properties, each through a named stored query over OleDb. Every method opens
' its own connection from DataAccess.ConnectionString, using "Local" except in the variants whose
' names end in Server, ToServer or OnServer, which use "Server". Each method then builds a
' StoredProcedure command, adds its parameters and executes it. Readers turn each row into a
' CustomField, copying only non-null columns, and list results go into a CustomFieldCollection.
' Writers execute the command and close the reader straight away, so callers get no row count or
' confirmation back.
Imports System.Data.OleDb

''' <summary>
''' Holds no instance state: every member is Shared and opens its own connection, so calls are
''' independent of one another and nothing is cached between them.
''' </summary>
Public Class CustomFieldDB
    Inherits DataAccess

    ''' <summary>
    ''' Runs qryGetAllCustomFields with no parameters and returns one CustomField per row; if the
    ''' query returns no rows, the result is an empty collection, not Nothing.
    ''' </summary>
    Public Shared Function getAllCustomField() As CustomFieldCollection
        Dim returnObject As New CustomFieldCollection
        ' The Using block disposes the connection if Open, ExecuteReader or a row conversion
        ' throws; the explicit Close calls near the end run only when the loop finishes normally.
        Using mConn As New OleDbConnection(DataAccess.ConnectionString("Local"))
        mConn.Open()

        Dim cmd As New OleDbCommand("qryGetAllCustomFields", mConn)
        ' Marking the command as StoredProcedure makes the text the name of a saved query in the
        ' database, not SQL, so the query name must exist in the target database.
        cmd.CommandType = CommandType.StoredProcedure

        Dim r As OleDbDataReader
        r = cmd.ExecuteReader

        While r.Read()
            ' theCustomField is typed Object, so these property assignments are late bound: a
            ' misspelled member name fails only at run time, not at compile time.
            Dim theCustomField As Object = New CustomField
            With theCustomField
                ' Each column is copied only when it is not DBNull, because assigning DBNull to a
                ' typed property fails at run time; a null column leaves that property at whatever
                ' value a new CustomField starts with.
                If Not IsDBNull(r("CustomFieldID")) Then .CustomFieldID = r("CustomFieldID")
                If Not IsDBNull(r("CustomField")) Then .CustomField = r("CustomField")
                If Not IsDBNull(r("isUnique")) Then .isUnique = r("isUnique")
                If Not IsDBNull(r("IsDefault")) Then .IsDefault = r("IsDefault")
                ' CDate converts the column value explicitly; GetCustomField and
                ' GetCustomFieldByName assign the same column without it and rely on implicit
                ' conversion instead.
                If Not IsDBNull(r("DateOfLastMod")) Then .DateOfLastMod = CDate(r("DateOfLastMod"))
            End With
            returnObject.add(theCustomField)
        End While
        r.Close()
        mConn.Close()
        End Using

        Return returnObject
    End Function

    ''' <summary>
    ''' Uses the same column mapping as getAllCustomField; only the stored query,
    ''' qryGetAutomaticCustomFields, decides which rows come back.
    ''' </summary>
    Public Shared Function getAutomaticCustomFields() As CustomFieldCollection
        Dim returnObject As New CustomFieldCollection
        Using mConn As New OleDbConnection(DataAccess.ConnectionString("Local"))
        mConn.Open()

        Dim cmd As New OleDbCommand("qryGetAutomaticCustomFields", mConn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim r As OleDbDataReader
        r = cmd.ExecuteReader

        While r.Read()
            Dim theCustomField As Object = New CustomField
            With theCustomField
                If Not IsDBNull(r("CustomFieldID")) Then .CustomFieldID = r("CustomFieldID")
                If Not IsDBNull(r("CustomField")) Then .CustomField = r("CustomField")
                If Not IsDBNull(r("isUnique")) Then .isUnique = r("isUnique")
                If Not IsDBNull(r("IsDefault")) Then .IsDefault = r("IsDefault")
                If Not IsDBNull(r("DateOfLastMod")) Then .DateOfLastMod = CDate(r("DateOfLastMod"))
            End With
            returnObject.add(theCustomField)
        End While
        r.Close()
        mConn.Close()
        End Using

        Return returnObject
    End Function

    ''' <summary>
    ''' Deletes through qryDeleteCustomField by ID; ExecuteReader is used for a statement that
    ''' returns no rows, so an ID that matches nothing completes silently and the caller cannot
    ''' tell.
    ''' </summary>
    Public Shared Sub DeleteCustomField(ByVal CustomFieldID As String)
        'For web side property editing

        Using mConn As New OleDbConnection(DataAccess.ConnectionString("Local"))
        mConn.Open()

        Dim cmd As New OleDbCommand("qryDeleteCustomField", mConn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim p3 As New OleDbParameter()
        ' OleDb binds parameters by the order they are added, not by ParameterName, so the name
        ' here is descriptive and the position is what the query sees.
        p3.ParameterName = "CustomFieldID"
        p3.Value = CustomFieldID
        cmd.Parameters.Add(p3)

        Dim r As OleDbDataReader
        r = cmd.ExecuteReader
        r.Close()
        mConn.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Looks up a definition by its CustomField text through qryGetCustomField_Name and always
    ''' returns a CustomField object; when no row matches, the caller gets a fresh object with
    ''' default values, not Nothing.
    ''' </summary>
    Public Shared Function GetCustomFieldByName(ByVal CustomFieldName As String) As CustomField
        'For web side property editing
        Dim m_CustomField As New CustomField
        'populate the record from the local mdb
        Using mConn As New OleDbConnection(DataAccess.ConnectionString("Local"))
        mConn.Open()

        Dim cmd As New OleDbCommand("qryGetCustomField_Name", mConn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim p3 As New OleDbParameter()
        p3.ParameterName = "CustomField"
        p3.Value = CustomFieldName
        cmd.Parameters.Add(p3)

        Dim r As OleDbDataReader
        r = cmd.ExecuteReader
        ' Every row overwrites the same object, so the last row wins; because nulls are skipped, a
        ' mix is possible: if row one has OriginalDatabaseID "A" and row two has it null, the
        ' result keeps "A" alongside row two's other columns.
        While r.Read()
            ' m_CustomField is declared as CustomField, so these assignments are checked at
            ' compile time, unlike the Object-typed variables in the collection readers; IsUnique
            ' and isUnique name the same member because VB is case-insensitive.
            With m_CustomField
                If Not IsDBNull(r("CustomFieldID")) Then .CustomFieldID = r("CustomFieldID")
                If Not IsDBNull(r("CustomField")) Then .CustomField = r("CustomField")
                ' This single-record read includes OriginalDatabaseID, which getAllCustomField and
                ' getAutomaticCustomFields do not map.
                If Not IsDBNull(r("OriginalDatabaseID")) Then .OriginalDatabaseID = r("OriginalDatabaseID")
                If Not IsDBNull(r("isUnique")) Then .IsUnique = r("isUnique")
                If Not IsDBNull(r("IsDefault")) Then .IsDefault = r("IsDefault")
                If Not IsDBNull(r("DateOfLastMod")) Then .DateOfLastMod = r("DateOfLastMod")
            End With
        End While
        r.Close()
        mConn.Close()
        End Using

        'return the object
        Return m_CustomField
    End Function

    ''' <summary>
    ''' Inserts a definition through qryAddCustomField with six parameters in a fixed order: ID,
    ''' name, OriginalDatabaseID, IsDefault, IsUnique, timestamp. The query must declare its
    ''' parameters in that same order.
    ''' </summary>
    Public Shared Sub AddCustomField(ByVal CustomFieldID As String, ByVal CustomField As String, ByVal OriginalDatabaseID As String, ByVal IsDefault As Boolean, _
    ByVal IsUnique As Boolean)
        'For web side property editing
        Using mConn As New OleDbConnection(DataAccess.ConnectionString("Local"))
        mConn.Open()

        Dim cmd As New OleDbCommand("qryAddCustomField", mConn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim p1 As New OleDbParameter()
        p1.ParameterName = "CustomFieldID"
        p1.Value = CustomFieldID
        cmd.Parameters.Add(p1)

        Dim p2 As New OleDbParameter()
        p2.ParameterName = "CustomField"
        p2.Value = CustomField
        cmd.Parameters.Add(p2)

        Dim p3 As New OleDbParameter()
        p3.ParameterName = "OriginalDatabaseID"
        p3.Value = OriginalDatabaseID
        cmd.Parameters.Add(p3)

        Dim p4 As New OleDbParameter()
        p4.ParameterName = "IsDefault"
        p4.Value = IsDefault
        cmd.Parameters.Add(p4)

        Dim p5 As New OleDbParameter()
        p5.ParameterName = "IsUnique"
        p5.Value = IsUnique
        cmd.Parameters.Add(p5)

        Dim p6 As New OleDbParameter()
        p6.ParameterName = "DateOfLastMod"
        ' The modification time is stamped here from the local clock rather than taken from the
        ' caller, and it is sent as text in the current culture's date format. The stored value is
        ' therefore whatever the database parses from that string.
        p6.Value = DateTime.Now.ToString
        cmd.Parameters.Add(p6)

        Dim r As OleDbDataReader
        r = cmd.ExecuteReader
        r.Close()
        mConn.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Updates name, flags and timestamp for one ID through qryUpdateCustomField;
    ''' OriginalDatabaseID is not passed and so cannot be changed by this method.
    ''' </summary>
    Public Shared Sub updCustomField(ByVal CustomFieldID As String, ByVal CustomField As String, ByVal IsDefault As Boolean, _
    ByVal IsUnique As Boolean)
        'update from the web
        Using mConn As New OleDbConnection(DataAccess.ConnectionString("Local"))
        mConn.Open()

        Dim cmd As New OleDbCommand("qryUpdateCustomField", mConn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim p3 As New OleDbParameter()
        p3.ParameterName = "CustomField"
        p3.Value = CustomField
        cmd.Parameters.Add(p3)

        Dim p4 As New OleDbParameter()
        p4.ParameterName = "IsDefault"
        p4.Value = IsDefault
        cmd.Parameters.Add(p4)

        Dim p5 As New OleDbParameter()
        p5.ParameterName = "IsUnique"
        p5.Value = IsUnique
        cmd.Parameters.Add(p5)

        Dim p6 As New OleDbParameter()
        p6.ParameterName = "DateOfLastMod"
        p6.Value = DateTime.Now.ToString
        cmd.Parameters.Add(p6)

        ' The ID parameter is added last because OleDb matches parameters by position; it must
        ' line up with the query's last parameter, the one that selects the row. Moving this block
        ' earlier would shift every value into the wrong column.
        Dim pChar As New OleDbParameter()
        pChar.ParameterName = "CustomFieldID"
        pChar.Value = CustomFieldID
        cmd.Parameters.Add(pChar)

        Dim r As OleDbDataReader
        r = cmd.ExecuteReader

        r.Close()
        mConn.Close()
        End Using
    End Sub

    'assessments
    Public Shared Function GetCustomFieldForAssessment(ByVal AssessmentID As String) As CustomFieldCollection
        'get the current custom fields
        Dim returnObject As New CustomFieldCollection

        'populate the record from the local mdb
        Using mConn As New OleDbConnection(DataAccess.ConnectionString("Local"))
        mConn.Open()

        ' Returns the custom fields recorded for one assessment; each row also carries TheValue.
        ' DateOfLastMod and OriginalDatabaseID are not read here, so they stay at their defaults
        ' on these objects.
        Dim cmd As New OleDbCommand("qryGetCustomFields_Assessment", mConn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim p3 As New OleDbParameter()
        p3.ParameterName = "AssessmentID"
        p3.Value = AssessmentID
        cmd.Parameters.Add(p3)

        Dim r As OleDbDataReader
        r = cmd.ExecuteReader
        While r.Read()
            Dim theCustomField As Object = New CustomField
            With theCustomField
                If Not IsDBNull(r("CustomFieldID")) Then .CustomFieldID = r("CustomFieldID")
                If Not IsDBNull(r("CustomField")) Then .CustomField = r("CustomField")
                If Not IsDBNull(r("isUnique")) Then .isUnique = r("isUnique")
                If Not IsDBNull(r("IsDefault")) Then .IsDefault = r("IsDefault")
                ' TheValue and theValue refer to the same property; the later write methods read
                ' it back under the lower-case spelling.
                If Not IsDBNull(r("TheValue")) Then .TheValue = r("TheValue")
            End With
            returnObject.add(theCustomField)
        End While
        r.Close()
        mConn.Close()
        End Using

        Return returnObject
    End Function

    ''' <summary>
    ''' Links one custom field and its value to an assessment; the parameters go in the order
    ''' AssessmentID, CustomFieldID, TheValue.
    ''' </summary>
    Public Shared Sub AddCustomFieldForAssessment(ByVal theCustomField As CustomField, ByVal AssessmentID As String)
        'Adds a new custom field
        Using mConn As New OleDbConnection(DataAccess.ConnectionString("Local"))
        mConn.Open()

        Dim cmd As New OleDbCommand("qryAddCustomFieldForAssessment", mConn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim p As New OleDbParameter()
        p.ParameterName = "AssessmentID"
        p.Value = AssessmentID
        cmd.Parameters.Add(p)

        Dim p2 As New OleDbParameter()
        p2.ParameterName = "CustomFieldID"
        p2.Value = theCustomField.CustomFieldID
        cmd.Parameters.Add(p2)

        ' A value of Nothing on theCustomField is replaced with an empty string before it is
        ' bound, so the query always gets a string for TheValue; the object passed in is changed
        ' by this step.
        If theCustomField.theValue Is Nothing Then
            theCustomField.theValue = ""
        End If
        Dim p3 As New OleDbParameter()
        p3.ParameterName = "TheValue"
        p3.Value = theCustomField.theValue
        If p3.Value Is Nothing Then
            p3.Value = ""
        End If
        cmd.Parameters.Add(p3)
        Dim r As OleDbDataReader
        r = cmd.ExecuteReader
        r.Close()
        mConn.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Takes only AssessmentID, so which rows qryDeleteCustomFieldForAssessment removes is decided
    ''' by that single key, not by any one custom field.
    ''' </summary>
    Public Shared Sub DeleteCustomFieldForAssessment(ByVal AssessmentID As String)

        Using mConn As New OleDbConnection(DataAccess.ConnectionString("Local"))
        mConn.Open()

        Dim cmd As New OleDbCommand("qryDeleteCustomFieldForAssessment", mConn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim p As New OleDbParameter()
        p.ParameterName = "AssessmentID"
        p.Value = AssessmentID
        cmd.Parameters.Add(p)
        Dim r As OleDbDataReader
        r = cmd.ExecuteReader
        r.Close()
        mConn.Close()
        End Using
    End Sub

    'properties
    Public Shared Sub AddCustomFieldForProperty(ByVal theCustomField As CustomField, ByVal PropertyID As String)
        'Adds a new custom field
        Using mConn As New OleDbConnection(DataAccess.ConnectionString("Local"))
        mConn.Open()

        ' Same parameter order as the assessment version, but keyed by PropertyID, and it writes
        ' to the local database.
        Dim cmd As New OleDbCommand("qryAddCustomFieldForProperty", mConn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim p As New OleDbParameter()
        p.ParameterName = "PropertyID"
        p.Value = PropertyID
        cmd.Parameters.Add(p)

        Dim p2 As New OleDbParameter()
        p2.ParameterName = "CustomFieldID"
        p2.Value = theCustomField.CustomFieldID
        cmd.Parameters.Add(p2)

        Dim p3 As New OleDbParameter()
        p3.ParameterName = "TheValue"
        p3.Value = theCustomField.theValue
        ' This guard only changes the parameter; unlike AddCustomFieldForAssessment, the caller's
        ' theValue is left as Nothing.
        If p3.Value Is Nothing Then
            p3.Value = ""
        End If
        cmd.Parameters.Add(p3)
        Dim r As OleDbDataReader
        r = cmd.ExecuteReader
        r.Close()
        mConn.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Reads every custom field attached to one property from the local database, mapping all seven
    ''' columns, including the value, timestamp and OriginalDatabaseID.
    ''' </summary>
    Public Shared Function GetCustomFieldsForProperty(ByVal PropertyID As String) As CustomFieldCollection
        'get all the custom fields for a property from the local mdb
        Dim returnObject As New CustomFieldCollection

        'populate the record from the local mdb
        Using mConn As New OleDbConnection(DataAccess.ConnectionString("Local"))
        mConn.Open()

        Dim cmd As New OleDbCommand("qryGetCustomFields_Property", mConn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim p3 As New OleDbParameter()
        p3.ParameterName = "PropertyID"
        p3.Value = PropertyID
        cmd.Parameters.Add(p3)

        Dim r As OleDbDataReader
        r = cmd.ExecuteReader
        While r.Read()
            Dim theCustomField As Object = New CustomField
            With theCustomField
                If Not IsDBNull(r("CustomFieldID")) Then .CustomFieldID = r("CustomFieldID")
                If Not IsDBNull(r("CustomField")) Then .CustomField = r("CustomField")
                If Not IsDBNull(r("isUnique")) Then .isUnique = r("isUnique")
                If Not IsDBNull(r("IsDefault")) Then .IsDefault = r("IsDefault")
                If Not IsDBNull(r("TheValue")) Then .TheValue = r("TheValue")
                If Not IsDBNull(r("DateOfLastMod")) Then .DateOfLastMod = CDate(r("DateOfLastMod"))
                If Not IsDBNull(r("OriginalDatabaseID")) Then .OriginalDatabaseID = r("OriginalDatabaseID")
            End With
            returnObject.add(theCustomField)
        End While
        r.Close()
        mConn.Close()
        End Using

        Return returnObject
    End Function

    ''' <summary>
    ''' Identical to GetCustomFieldsForProperty except for the "Server" connection string, so both
    ''' databases must define qryGetCustomFields_Property with the same parameter and column names.
    ''' </summary>
    Public Shared Function GetCustomFieldsForPropertyFromMyServer(ByVal PropertyID As String) As CustomFieldCollection
        'get all the custom fields for a property from the server mdb
        Dim returnObject As New CustomFieldCollection

        Using mConn As New OleDbConnection(DataAccess.ConnectionString("Server"))
        mConn.Open()

        Dim cmd As New OleDbCommand("qryGetCustomFields_Property", mConn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim p3 As New OleDbParameter()
        p3.ParameterName = "PropertyID"
        p3.Value = PropertyID
        cmd.Parameters.Add(p3)

        Dim r As OleDbDataReader
        r = cmd.ExecuteReader
        While r.Read()
            Dim theCustomField As Object = New CustomField
            With theCustomField
                If Not IsDBNull(r("CustomFieldID")) Then .CustomFieldID = r("CustomFieldID")
                If Not IsDBNull(r("CustomField")) Then .CustomField = r("CustomField")
                If Not IsDBNull(r("isUnique")) Then .isUnique = r("isUnique")
                If Not IsDBNull(r("IsDefault")) Then .IsDefault = r("IsDefault")
                If Not IsDBNull(r("TheValue")) Then .TheValue = r("TheValue")
                If Not IsDBNull(r("DateOfLastMod")) Then .DateOfLastMod = CDate(r("DateOfLastMod"))
                If Not IsDBNull(r("OriginalDatabaseID")) Then .OriginalDatabaseID = r("OriginalDatabaseID")
            End With
            returnObject.add(theCustomField)
        End While
        r.Close()
        mConn.Close()
        End Using

        Return returnObject
    End Function

    ''' <summary>
    ''' Changes the stored value for one field on one property; OleDb binds by position, so the
    ''' query must take TheValue, CustomFieldID and PropertyID in exactly this order.
    ''' </summary>
    Public Shared Sub updCustomFieldValues(ByVal theCustomField As CustomField, ByVal PropertyID As String)
        'update the custom fields value fro a property
        Using mConn As New OleDbConnection(DataAccess.ConnectionString("Local"))
        mConn.Open()

        Dim cmd As New OleDbCommand("qryUpdateCustomFieldValues", mConn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim p3 As New OleDbParameter()
        p3.ParameterName = "TheValue"
        ' theValue is bound as it is, with none of the Nothing-to-empty-string substitution that
        ' the add methods apply.
        p3.Value = theCustomField.theValue
        cmd.Parameters.Add(p3)

        Dim p4 As New OleDbParameter()
        p4.ParameterName = "CustomFieldID"
        p4.Value = theCustomField.CustomFieldID
        cmd.Parameters.Add(p4)

        Dim p5 As New OleDbParameter()
        p5.ParameterName = "PropertyID"
        p5.Value = PropertyID
        cmd.Parameters.Add(p5)

        Dim r As OleDbDataReader
        r = cmd.ExecuteReader
        r.Close()
        mConn.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Like DeleteCustomFieldForAssessment, this is keyed only by PropertyID, and the stored query
    ''' decides which rows for that property are removed.
    ''' </summary>
    Public Shared Sub DeleteCustomFieldForProperty(ByVal PropertyID As String)

        Using mConn As New OleDbConnection(DataAccess.ConnectionString("Local"))
        mConn.Open()

        Dim cmd As New OleDbCommand("qryDeleteCustomFieldForProperty", mConn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim p As New OleDbParameter()
        p.ParameterName = "PropertyID"
        p.Value = PropertyID
        cmd.Parameters.Add(p)
        Dim r As OleDbDataReader
        r = cmd.ExecuteReader
        r.Close()
        mConn.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Looks up one definition by ID through qryGetCustomField, with the same last-row-wins loop
    ''' and not-found behaviour as GetCustomFieldByName.
    ''' </summary>
    Public Shared Function GetCustomField(ByVal CustomFieldID As String) As CustomField
        'For web side property editing
        Dim m_CustomField As New CustomField
        'populate the record from the local mdb
        Using mConn As New OleDbConnection(DataAccess.ConnectionString("Local"))
        mConn.Open()

        Dim cmd As New OleDbCommand("qryGetCustomField", mConn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim p As New OleDbParameter()
        p.ParameterName = "CustomFieldID"
        p.Value = CustomFieldID
        cmd.Parameters.Add(p)

        Dim r As OleDbDataReader
        r = cmd.ExecuteReader
        While r.Read()
            With m_CustomField
                If Not IsDBNull(r("CustomFieldID")) Then .CustomFieldID = r("CustomFieldID")
                If Not IsDBNull(r("CustomField")) Then .CustomField = r("CustomField")
                If Not IsDBNull(r("OriginalDatabaseID")) Then .OriginalDatabaseID = r("OriginalDatabaseID")
                If Not IsDBNull(r("isUnique")) Then .IsUnique = r("isUnique")
                If Not IsDBNull(r("IsDefault")) Then .IsDefault = r("IsDefault")
                If Not IsDBNull(r("DateOfLastMod")) Then .DateOfLastMod = r("DateOfLastMod")
            End With
        End While
        r.Close()
        mConn.Close()
        End Using

        'return the object
        Return m_CustomField
    End Function

    ''' <summary>
    ''' Same lookup and mapping as GetCustomField, but read from the "Server" database, so the two
    ''' results can be compared field by field.
    ''' </summary>
    Public Shared Function GetCustomFieldFromServer(ByVal CustomFieldID As String) As CustomField
        'For web side property editing
        Dim m_CustomField As New CustomField
        'populate the record from the Server mdb
        Using mConn As New OleDbConnection(DataAccess.ConnectionString("Server"))
        mConn.Open()

        Dim cmd As New OleDbCommand("qryGetCustomField", mConn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim p As New OleDbParameter()
        p.ParameterName = "CustomFieldID"
        p.Value = CustomFieldID
        cmd.Parameters.Add(p)

        Dim r As OleDbDataReader
        r = cmd.ExecuteReader
        While r.Read()
            With m_CustomField
                If Not IsDBNull(r("CustomFieldID")) Then .CustomFieldID = r("CustomFieldID")
                If Not IsDBNull(r("CustomField")) Then .CustomField = r("CustomField")
                If Not IsDBNull(r("OriginalDatabaseID")) Then .OriginalDatabaseID = r("OriginalDatabaseID")
                If Not IsDBNull(r("isUnique")) Then .IsUnique = r("isUnique")
                If Not IsDBNull(r("IsDefault")) Then .IsDefault = r("IsDefault")
                If Not IsDBNull(r("DateOfLastMod")) Then .DateOfLastMod = r("DateOfLastMod")
            End With
        End While
        r.Close()
        mConn.Close()
        End Using

        'return the object
        Return m_CustomField
    End Function

    ''' <summary>
    ''' Inserts a definition into the server database through the same qryAddCustomField and in the
    ''' same parameter order as AddCustomField. It takes every value, including DateOfLastMod and
    ''' OriginalDatabaseID, from the object rather than stamping the current time.
    ''' </summary>
    Public Shared Sub AddCustomFieldToServer(ByVal theCustomField As CustomField)
        'For web side property editing
        Using mConn As New OleDbConnection(DataAccess.ConnectionString("Server"))
        mConn.Open()

        Dim cmd As New OleDbCommand("qryAddCustomField", mConn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim p1 As New OleDbParameter()
        p1.ParameterName = "CustomFieldID"
        p1.Value = theCustomField.CustomFieldID
        cmd.Parameters.Add(p1)

        Dim p2 As New OleDbParameter()
        p2.ParameterName = "CustomField"
        p2.Value = theCustomField.CustomField
        cmd.Parameters.Add(p2)

        Dim p3 As New OleDbParameter()
        p3.ParameterName = "OriginalDatabaseID"
        p3.Value = theCustomField.OriginalDatabaseID
        cmd.Parameters.Add(p3)

        Dim p4 As New OleDbParameter()
        p4.ParameterName = "IsDefault"
        p4.Value = theCustomField.IsDefault
        cmd.Parameters.Add(p4)

        Dim p5 As New OleDbParameter()
        p5.ParameterName = "IsUnique"
        p5.Value = theCustomField.IsUnique
        cmd.Parameters.Add(p5)

        Dim p6 As New OleDbParameter()
        p6.ParameterName = "DateOfLastMod"
        ' Binding the object's own timestamp lets the server row keep the modification time it had
        ' where it was read, such as a record from GetCustomField; a fresh CustomField would send
        ' whatever default that property holds.
        p6.Value = theCustomField.DateOfLastMod
        cmd.Parameters.Add(p6)

        Dim r As OleDbDataReader
        r = cmd.ExecuteReader
        r.Close()
        mConn.Close()
        End Using

    End Sub

    ''' <summary>
    ''' Server-side counterpart of updCustomField: same query, same positional order with the ID
    ''' last, but the timestamp comes from the object instead of DateTime.Now.
    ''' </summary>
    Public Shared Sub UpdateCustomFieldOnServer(ByVal theCustomField As CustomField)
        'update from the web
        Using mConn As New OleDbConnection(DataAccess.ConnectionString("Server"))
        mConn.Open()

        Dim cmd As New OleDbCommand("qryUpdateCustomField", mConn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim p3 As New OleDbParameter()
        p3.ParameterName = "CustomField"
        p3.Value = theCustomField.CustomField
        cmd.Parameters.Add(p3)

        Dim p4 As New OleDbParameter()
        p4.ParameterName = "IsDefault"
        p4.Value = theCustomField.IsDefault
        cmd.Parameters.Add(p4)

        Dim p5 As New OleDbParameter()
        p5.ParameterName = "IsUnique"
        p5.Value = theCustomField.IsUnique
        cmd.Parameters.Add(p5)

        Dim p6 As New OleDbParameter()
        p6.ParameterName = "DateOfLastMod"
        p6.Value = theCustomField.DateOfLastMod
        cmd.Parameters.Add(p6)

        ' The ID must stay the final parameter, as in updCustomField, because it lines up by
        ' position with the query's row selector.
        Dim pChar As New OleDbParameter()
        pChar.ParameterName = "CustomFieldID"
        pChar.Value = theCustomField.CustomFieldID
        cmd.Parameters.Add(pChar)

        Dim r As OleDbDataReader
        r = cmd.ExecuteReader

        r.Close()
        mConn.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Server-side mirror of AddCustomFieldForProperty, with the same PropertyID, CustomFieldID,
    ''' TheValue order and the same Nothing-to-empty-string guard, which changes only the parameter.
    ''' </summary>
    Public Shared Sub AddCustomFieldForPropertyOnServer(ByVal theCustomField As CustomField, ByVal PropertyID As String)
        'Adds a new custom field
        Using mConn As New OleDbConnection(DataAccess.ConnectionString("Server"))
        mConn.Open()

        Dim cmd As New OleDbCommand("qryAddCustomFieldForProperty", mConn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim p As New OleDbParameter()
        p.ParameterName = "PropertyID"
        p.Value = PropertyID
        cmd.Parameters.Add(p)

        Dim p2 As New OleDbParameter()
        p2.ParameterName = "CustomFieldID"
        p2.Value = theCustomField.CustomFieldID
        cmd.Parameters.Add(p2)

        Dim p3 As New OleDbParameter()
        p3.ParameterName = "TheValue"
        p3.Value = theCustomField.theValue
        If p3.Value Is Nothing Then
            p3.Value = ""
        End If
        cmd.Parameters.Add(p3)
        Dim r As OleDbDataReader
        r = cmd.ExecuteReader
        r.Close()
        mConn.Close()
        End Using
    End Sub
End Class
