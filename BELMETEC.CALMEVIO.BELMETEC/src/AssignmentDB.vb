Option Explicit On
Imports System.Data.OleDb


''' <summary>
''' Shared methods that move assignment records between two databases, picked by the keys "Server"
''' and "Local" passed to the inherited ConnectionString. Each method opens its own connection and
''' runs one named stored query or an SQL string built here; insertSynAssignment runs two. It maps
''' any rows into Assignment objects and closes the connection in a Finally block, so no connection
''' or reader outlives the call.
''' </summary>
Public Class AssignmentDB
    Inherits DataAccess


    ''' <summary>
    ''' Inserts an assignment on the server database through qryAddNewAssignment. OLE DB binds
    ''' stored-query parameters by position, not by name. The five parameters must therefore stay in
    ''' the order the query declares them: AssignmentID, InspectorID, PropertyID, DataBaseID,
    ''' LocalID. Reordering these blocks would put values into the wrong columns without any error.
    ''' </summary>
    Public Shared Sub AddNewAssignment(ByVal AssignmentID As String, ByVal InspectorID As String, ByVal PropertyID As String, ByVal DataBaseID As String, ByVal LocalID As String)
        ' The connection is opened before Try, so if Open throws there is nothing to close and the
        ' Finally is not entered.
        Dim objConnection As New OleDbConnection(ConnectionString("Server"))
        objConnection.Open()
        Try

        ' CommandType.StoredProcedure makes the provider run the saved query by name instead of
        ' parsing the text as SQL.
        Dim objCommand As New OleDbCommand("qryAddNewAssignment", objConnection)
        objCommand.CommandType = CommandType.StoredProcedure

        ' Parameters are built with no explicit type, so the provider infers the OLE DB type from
        ' the assigned value; here all five values are strings.
        Dim oParamAssignmentID As New OleDbParameter()
        oParamAssignmentID.ParameterName = "AssignmentID"
        oParamAssignmentID.Value = AssignmentID
        objCommand.Parameters.Add(oParamAssignmentID)

        Dim oParamInspectorID As New OleDbParameter()
        oParamInspectorID.ParameterName = "InspectorID"
        oParamInspectorID.Value = InspectorID
        objCommand.Parameters.Add(oParamInspectorID)

        Dim oParamPropertyID As New OleDbParameter()
        oParamPropertyID.ParameterName = "PropertyID"
        oParamPropertyID.Value = PropertyID
        objCommand.Parameters.Add(oParamPropertyID)

        Dim oParamDataBaseID As New OleDbParameter()
        oParamDataBaseID.ParameterName = "DataBaseID"
        oParamDataBaseID.Value = DataBaseID
        objCommand.Parameters.Add(oParamDataBaseID)

        Dim oParamLocalID As New OleDbParameter()
        oParamLocalID.ParameterName = "LocalID"
        oParamLocalID.Value = LocalID
        objCommand.Parameters.Add(oParamLocalID)

        ' ExecuteReader is used even though the query returns no rows. The reader is closed
        ' straight away so the connection is free before the Finally closes it. Any error raised
        ' by the query surfaces here and still reaches the Finally.
        Dim theReader As OleDbDataReader = objCommand.ExecuteReader()
        theReader.Close()
        Finally
        ' Runs on success and on failure, so the connection is released even when the insert
        ' throws.
        objConnection.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Same insert as AddNewAssignment but against the local database. Both databases must
    ''' therefore define qryAddNewAssignment with the same five parameters in the same order.
    ''' </summary>
    Public Shared Sub AddNewAssignmentLocal(ByVal AssignmentID As String, ByVal InspectorID As String, ByVal PropertyID As String, ByVal DataBaseID As String, ByVal LocalID As String)
        Dim objConnection As New OleDbConnection(ConnectionString("Local"))
        objConnection.Open()
        Try

        Dim objCommand As New OleDbCommand("qryAddNewAssignment", objConnection)
        objCommand.CommandType = CommandType.StoredProcedure

        Dim oParamAssignmentID As New OleDbParameter()
        oParamAssignmentID.ParameterName = "AssignmentID"
        oParamAssignmentID.Value = AssignmentID
        objCommand.Parameters.Add(oParamAssignmentID)

        Dim oParamInspectorID As New OleDbParameter()
        oParamInspectorID.ParameterName = "InspectorID"
        oParamInspectorID.Value = InspectorID
        objCommand.Parameters.Add(oParamInspectorID)

        Dim oParamPropertyID As New OleDbParameter()
        oParamPropertyID.ParameterName = "PropertyID"
        oParamPropertyID.Value = PropertyID
        objCommand.Parameters.Add(oParamPropertyID)

        Dim oParamDataBaseID As New OleDbParameter()
        oParamDataBaseID.ParameterName = "DataBaseID"
        oParamDataBaseID.Value = DataBaseID
        objCommand.Parameters.Add(oParamDataBaseID)

        Dim oParamLocalID As New OleDbParameter()
        oParamLocalID.ParameterName = "LocalID"
        oParamLocalID.Value = LocalID
        objCommand.Parameters.Add(oParamLocalID)

        Dim theReader As OleDbDataReader = objCommand.ExecuteReader()
        theReader.Close()
        Finally
        objConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Stamps an assignment's first status on the server through qrySetAssignmentInitialStatus,
    ''' passing AssignmentID first and the current time second.
    ''' </summary>
    Public Shared Sub SetAssignmentInitialStatus(ByVal AssignmentID As String)
        Dim objConnection As New OleDbConnection(ConnectionString("Server"))
        objConnection.Open()
        Try

        Dim objCommand As New OleDbCommand("qrySetAssignmentInitialStatus", objConnection)
        objCommand.CommandType = CommandType.StoredProcedure

        Dim oParamAssignmentID As New OleDbParameter()
        oParamAssignmentID.ParameterName = "AssignmentID"
        oParamAssignmentID.Value = AssignmentID
        objCommand.Parameters.Add(oParamAssignmentID)

        Dim oParamStatusDate As New OleDbParameter()
        oParamStatusDate.ParameterName = "StatusDate"
        ' The time is sent as text formatted by the current culture, not as a Date value. What the
        ' database stores depends on how the query converts that string, and it can differ between
        ' machines with different regional settings.
        oParamStatusDate.Value = Date.Now.ToString
        objCommand.Parameters.Add(oParamStatusDate)

        Dim theReader As OleDbDataReader = objCommand.ExecuteReader()
        theReader.Close()
        Finally
        objConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Writes an assignment's local ID onto the server record through qryUpdateAssignment. Binding
    ''' is positional, so LocalAssignmentID goes first and AssignmentID second, and the query must
    ''' declare them in that order.
    ''' </summary>
    Public Shared Sub updateAssignment(ByVal theAssignment As Assignment)
        Dim objConnection As New OleDbConnection(ConnectionString("Server"))
        objConnection.Open()
        Try
        Dim objCommand As New OleDbCommand("qryUpdateAssignment", objConnection)
        objCommand.CommandType = CommandType.StoredProcedure

        Dim oParamLocalID As New OleDbParameter()
        ' The parameter is named LocalAssignmentID here, unlike LocalID in the insert; the name
        ' has no effect on which query parameter receives the value.
        oParamLocalID.ParameterName = "LocalAssignmentID"
        oParamLocalID.Value = theAssignment.LocalAssignmentID
        objCommand.Parameters.Add(oParamLocalID)

        Dim oParamID As New OleDbParameter()
        oParamID.ParameterName = "AssignmentID"
        oParamID.Value = theAssignment.AssignmentID
        objCommand.Parameters.Add(oParamID)

        Dim theReader As OleDbDataReader = objCommand.ExecuteReader
        theReader.Close()
        Finally
        objConnection.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Loads every assignment from the local database through qryGetAllAssignments and attaches
    ''' each one's property record. No rows gives an empty collection rather than Nothing.
    ''' </summary>
    Public Shared Function getAllAssignments() As AssignmentCollection
        ' Declared as Object, so the add call below and the member sets in the loop are late-bound
        ' and only checked at run time. A misspelled member name compiles but throws when reached.
        Dim theCollection As Object = New AssignmentCollection
        Dim objConnection As New OleDbConnection(ConnectionString("Local"))
        objConnection.Open()
        ' Left unassigned so that, if ExecuteReader throws, the Finally sees it is still Nothing
        ' and skips closing it.
        Dim theReader As OleDbDataReader
        Try
        Dim objCommand As New OleDbCommand("qryGetAllAssignments", objConnection)

        objCommand.CommandType = CommandType.StoredProcedure

        theReader = objCommand.ExecuteReader
        Dim PropertyID As String

        While theReader.Read
            Dim theAssignment As Object = New Assignment
            ' Reset on every row so a row with a NULL PropertyID does not inherit the previous
            ' row's value. For example, if row one has PropertyID 12 and row two has NULL, row two
            ' looks up "" instead of 12.
            PropertyID = ""
            With theAssignment
                ' Each column is copied only when it is not DBNull; a NULL column leaves that
                ' member at whatever value a new Assignment starts with.
                If Not IsDBNull(theReader("AssignmentID")) Then .AssignmentID = theReader("AssignmentID")
                If Not IsDBNull(theReader("PropertyID")) Then PropertyID = theReader("PropertyID")
                If Not IsDBNull(theReader("FieldInspectorID")) Then .FieldInspectorID = theReader("FieldInspectorID")
                If Not IsDBNull(theReader("DataBaseID")) Then .DataBaseID = theReader("DataBaseID")
                If Not IsDBNull(theReader("LocalAssignmentID")) Then .LocalAssignmentID = theReader("LocalAssignmentID")
                ' The AssignmentStatus column is stored in CurrentStatus.
                If Not IsDBNull(theReader("AssignmentStatus")) Then .CurrentStatus = theReader("AssignmentStatus")
                ' The property is fetched once per row while this reader is still open, so a
                ' result of N rows means N calls to TheProperty.getTheProperty.
                .wProperty = TheProperty.getTheProperty(PropertyID)
            End With
            theCollection.add(theAssignment)

        End While
        Finally
        If theReader IsNot Nothing Then theReader.Close()
        objConnection.Close()
        End Try
        ' Returned after the Finally has closed the reader and connection.
        Return theCollection
    End Function

    ''' <summary>
    ''' Server counterpart of getAllAssignments. It uses the same query and column mapping, but rows
    ''' come from the server database and each property is looked up with
    ''' TheProperty.getThePropertyFromServer.
    ''' </summary>
    Public Shared Function getAllAssignmentsFromServer() As AssignmentCollection
        Dim theCollection As Object = New AssignmentCollection
        Dim objConnection As New OleDbConnection(ConnectionString("Server"))
        objConnection.Open()
        Dim theReader As OleDbDataReader
        Try
        Dim objCommand As New OleDbCommand("qryGetAllAssignments", objConnection)

        objCommand.CommandType = CommandType.StoredProcedure

        theReader = objCommand.ExecuteReader
        Dim PropertyID As String

        While theReader.Read
            Dim theAssignment As Object = New Assignment
            PropertyID = ""
            With theAssignment
                If Not IsDBNull(theReader("AssignmentID")) Then .AssignmentID = theReader("AssignmentID")
                If Not IsDBNull(theReader("PropertyID")) Then PropertyID = theReader("PropertyID")
                If Not IsDBNull(theReader("FieldInspectorID")) Then .FieldInspectorID = theReader("FieldInspectorID")
                If Not IsDBNull(theReader("DataBaseID")) Then .DataBaseID = theReader("DataBaseID")
                If Not IsDBNull(theReader("LocalAssignmentID")) Then .LocalAssignmentID = theReader("LocalAssignmentID")
                If Not IsDBNull(theReader("AssignmentStatus")) Then .CurrentStatus = theReader("AssignmentStatus")
                ' The property comes from the server, the same source as the row.
                .wProperty = TheProperty.getThePropertyFromServer(PropertyID)
            End With
            theCollection.add(theAssignment)

        End While
        Finally
        If theReader IsNot Nothing Then theReader.Close()
        objConnection.Close()
        End Try
        Return theCollection
    End Function


    ''' <summary>
    ''' Runs a caller-built filter over tblAssignment in the local database. wherePart is appended
    ''' verbatim after "SELECT * FROM tblAssignment ", so it must carry its own keyword. "WHERE City
    ''' = 'X'" yields "SELECT * FROM tblAssignment WHERE City = 'X'", and an empty string returns
    ''' every row.
    ''' </summary>
    Public Shared Function getAllAssignmentsWithCriteria(ByVal wherePart As String) As AssignmentCollection
        Dim theCollection As Object = New AssignmentCollection
        ' DataAccess.ConnectionString is the same inherited member the other methods call without
        ' qualification.
        Dim objConnection As New OleDbConnection(DataAccess.ConnectionString("Local"))
        objConnection.Open()
        Dim objReader As OleDbDataReader
        Try
        Dim objCommand As OleDbCommand


        Dim sSQL As String = "SELECT * FROM tblAssignment " & wherePart

        objCommand = New OleDbCommand(sSQL, objConnection)
        ' CommandBehavior.Default behaves like the parameterless ExecuteReader.
        objReader = objCommand.ExecuteReader(CommandBehavior.Default)

        While objReader.Read()
            Dim theAssignment As Object = New Assignment
            'Put the columns from the database table into the new assignment.
            With theAssignment
                ' Reading a column by a name the result does not have throws
                ' IndexOutOfRangeException, so every name below must exist in tblAssignment.
                ' Unlike getAllAssignments, this mapping fills the address and flood-data members
                ' directly and does no property lookup, so wProperty stays as a new Assignment has
                ' it.
                If Not IsDBNull(objReader("AssignmentID")) Then .AssignmentID = objReader("AssignmentID")
                If Not IsDBNull(objReader("ParcelNumber")) Then .ParcelNumber = objReader("ParcelNumber")
                If Not IsDBNull(objReader("LotNumber")) Then .LotNumber = objReader("LotNumber")
                If Not IsDBNull(objReader("AddressLine1")) Then .AddressLine1 = objReader("AddressLine1")
                If Not IsDBNull(objReader("AddressLine2")) Then .AddressLine2 = objReader("AddressLine2")
                If Not IsDBNull(objReader("StreetSuffixID")) Then .StreetSuffixID = objReader("StreetSuffixID")
                If Not IsDBNull(objReader("City")) Then .City = objReader("City")
                If Not IsDBNull(objReader("CountyID")) Then .CountyID = objReader("CountyID")
                If Not IsDBNull(objReader("StateID")) Then .StateID = objReader("StateID")
                If Not IsDBNull(objReader("Zip")) Then .Zip = objReader("Zip")
                If Not IsDBNull(objReader("OwnerLastName")) Then .OwnerLastName = objReader("OwnerLastName")
                If Not IsDBNull(objReader("OwnerFirstName")) Then .OwnerFirstName = objReader("OwnerFirstName")
                If Not IsDBNull(objReader("CommunityName")) Then .CommunityName = objReader("CommunityName")
                If Not IsDBNull(objReader("CommunityID")) Then .CommunityID = objReader("CommunityID")
                If Not IsDBNull(objReader("YearOfConstruction")) Then .YearOfConstruction = objReader("YearOfConstruction")
                If Not IsDBNull(objReader("FirmPanel")) Then .FirmPanel = objReader("FirmPanel")
                If Not IsDBNull(objReader("SuffixID")) Then .SuffixID = objReader("SuffixID")
                If Not IsDBNull(objReader("DateOfFirmPanel")) Then .DateOfFirmPanel = objReader("DateOfFirmPanel")
                If Not IsDBNull(objReader("FirmZoneID")) Then .FirmZoneID = objReader("FirmZoneID")
                If Not IsDBNull(objReader("BFE")) Then .BFE = objReader("BFE")
                If Not IsDBNull(objReader("RegFloodwayID")) Then .RegFloodwayID = objReader("RegFloodwayID")
                If Not IsDBNull(objReader("DataBaseID")) Then .DataBaseID = objReader("DataBaseID")
            End With

            ' Every row read becomes an entry; nothing is filtered after the query.
            theCollection.add(theAssignment)
        End While

        Finally
        If objReader IsNot Nothing Then objReader.Close()
        objConnection.Close()
        End Try

        Return theCollection

    End Function

    ''' <summary>
    ''' Uses the same column mapping as getAllAssignmentsWithCriteria, but the rows come from
    ''' tblAssignment joined to its custom-field links and tblCustomField, so wherePart can filter
    ''' on custom-field columns. It is appended after the last ON clause, so it must again start
    ''' with WHERE or be empty. Each matching link row becomes its own Assignment, so an assignment
    ''' matching through three custom fields appears three times.
    ''' </summary>
    Public Shared Function getAllAssignmentsWithCriteriaCustom(ByVal wherePart As String) As AssignmentCollection
        Dim theCollection As Object = New AssignmentCollection
        Dim objConnection As New OleDbConnection(DataAccess.ConnectionString("Local"))
        objConnection.Open()
        Dim objReader As OleDbDataReader
        Try
        Dim objCommand As OleDbCommand


        ' The inner join pairs assignments with their link rows, and the outer join adds the
        ' custom-field definition for each link.
        Dim sSQL As String = "SELECT * FROM tblCustomField INNER JOIN (tblAssignment INNER JOIN tblAssignment_CustomField ON tblAssignment.AssignmentID = tblAssignment_CustomField.AssignmentID) " & _
                            "ON tblCustomField.CustomFieldID = tblAssignment_CustomField.CustomFieldID " & wherePart

        objCommand = New OleDbCommand(sSQL, objConnection)
        objReader = objCommand.ExecuteReader(CommandBehavior.Default)

        While objReader.Read()
            Dim theAssignment As Object = New Assignment
            'Put the columns from the database table into the new assignment.
            With theAssignment
                If Not IsDBNull(objReader("AssignmentID")) Then .AssignmentID = objReader("AssignmentID")
                If Not IsDBNull(objReader("ParcelNumber")) Then .ParcelNumber = objReader("ParcelNumber")
                If Not IsDBNull(objReader("LotNumber")) Then .LotNumber = objReader("LotNumber")
                If Not IsDBNull(objReader("AddressLine1")) Then .AddressLine1 = objReader("AddressLine1")
                If Not IsDBNull(objReader("AddressLine2")) Then .AddressLine2 = objReader("AddressLine2")
                If Not IsDBNull(objReader("StreetSuffixID")) Then .StreetSuffixID = objReader("StreetSuffixID")
                If Not IsDBNull(objReader("City")) Then .City = objReader("City")
                If Not IsDBNull(objReader("CountyID")) Then .CountyID = objReader("CountyID")
                If Not IsDBNull(objReader("StateID")) Then .StateID = objReader("StateID")
                If Not IsDBNull(objReader("Zip")) Then .Zip = objReader("Zip")
                If Not IsDBNull(objReader("OwnerLastName")) Then .OwnerLastName = objReader("OwnerLastName")
                If Not IsDBNull(objReader("OwnerFirstName")) Then .OwnerFirstName = objReader("OwnerFirstName")
                If Not IsDBNull(objReader("CommunityName")) Then .CommunityName = objReader("CommunityName")
                If Not IsDBNull(objReader("CommunityID")) Then .CommunityID = objReader("CommunityID")
                If Not IsDBNull(objReader("YearOfConstruction")) Then .YearOfConstruction = objReader("YearOfConstruction")
                If Not IsDBNull(objReader("FirmPanel")) Then .FirmPanel = objReader("FirmPanel")
                If Not IsDBNull(objReader("SuffixID")) Then .SuffixID = objReader("SuffixID")
                If Not IsDBNull(objReader("DateOfFirmPanel")) Then .DateOfFirmPanel = objReader("DateOfFirmPanel")
                If Not IsDBNull(objReader("FirmZoneID")) Then .FirmZoneID = objReader("FirmZoneID")
                If Not IsDBNull(objReader("BFE")) Then .BFE = objReader("BFE")
                If Not IsDBNull(objReader("RegFloodwayID")) Then .RegFloodwayID = objReader("RegFloodwayID")
                If Not IsDBNull(objReader("DataBaseID")) Then .DataBaseID = objReader("DataBaseID")
            End With

            theCollection.add(theAssignment)
        End While

        Finally
        If objReader IsNot Nothing Then objReader.Close()
        objConnection.Close()
        End Try

        Return theCollection

    End Function

    ''' <summary>
    ''' Loads one assignment from the local database by ID through qryGetAssignment, including its
    ''' AssessmentID and property. There are three outcomes. No rows returns the blank Assignment
    ''' created below, a row with an empty AssignmentID returns Nothing, and otherwise the last row
    ''' read wins.
    ''' </summary>
    Public Shared Function getAssignment(ByVal AssignmentID As String) As Assignment

        Dim objConnection As New OleDbConnection(ConnectionString("Local"))
        objConnection.Open()
        Dim theReader As OleDbDataReader
        Try
        Dim objCommand As New OleDbCommand("qryGetAssignment", objConnection)

        objCommand.CommandType = CommandType.StoredProcedure

        Dim oParamAssignmentID As New OleDbParameter()
        oParamAssignmentID.ParameterName = "AssignmentID"
        oParamAssignmentID.Value = AssignmentID
        objCommand.Parameters.Add(oParamAssignmentID)

        ' Default result when the query returns no rows, so callers get an empty Assignment rather
        ' than Nothing in that case.
        Dim theAssignment As New Assignment

        theReader = objCommand.ExecuteReader

        Dim PropertyID As String
        While theReader.Read
            Dim theModelObject As Object = New Assignment
            With theModelObject
                ' Reset per row, so a NULL PropertyID gives a lookup with "" rather than an
                ' earlier row's ID.
                PropertyID = ""

                If Not IsDBNull(theReader("AssignmentID")) Then .AssignmentID = theReader("AssignmentID")
                If Not IsDBNull(theReader("PropertyID")) Then PropertyID = theReader("PropertyID")
                If Not IsDBNull(theReader("FieldInspectorID")) Then .FieldInspectorID = theReader("FieldInspectorID")
                If Not IsDBNull(theReader("DataBaseID")) Then .DataBaseID = theReader("DataBaseID")
                If Not IsDBNull(theReader("LocalAssignmentID")) Then .LocalAssignmentID = theReader("LocalAssignmentID")
                If Not IsDBNull(theReader("AssessmentID")) Then .AssessmentID = theReader("AssessmentID")

                ' Checked before the property lookup, so a row without an ID causes no lookup. The
                ' Return leaves from inside Try, so the Finally still closes the reader and
                ' connection, and any rows already read are discarded.
                If .AssignmentID.length < 1 Then
                    Return Nothing
                End If

                .wProperty = TheProperty.getTheProperty(PropertyID)
            End With
            ' Overwrites the result on each pass, so with several rows only the last one is
            ' returned.
            theAssignment = theModelObject


        End While
        ' Returning inside Try still runs the Finally before control reaches the caller.
        Return theAssignment
        Finally
        If theReader IsNot Nothing Then theReader.Close()
        objConnection.Close()
        End Try
    End Function

    ''' <summary>
    ''' Server counterpart of getAssignment with the same three outcomes, except it does not read
    ''' AssessmentID. The property is looked up with TheProperty.getTheProperty, the same call the
    ''' local version uses.
    ''' </summary>
    Public Shared Function getAssignmentFromServer(ByVal AssignmentID As String) As Assignment

        Dim objConnection As New OleDbConnection(ConnectionString("Server"))
        objConnection.Open()
        Dim theReader As OleDbDataReader
        Try
        Dim objCommand As New OleDbCommand("qryGetAssignment", objConnection)

        objCommand.CommandType = CommandType.StoredProcedure

        Dim oParamAssignmentID As New OleDbParameter()
        oParamAssignmentID.ParameterName = "AssignmentID"
        oParamAssignmentID.Value = AssignmentID
        objCommand.Parameters.Add(oParamAssignmentID)

        Dim theAssignment As New Assignment

        theReader = objCommand.ExecuteReader

        Dim PropertyID As String
        While theReader.Read
            Dim theModelObject As Object = New Assignment
            With theModelObject
                PropertyID = ""

                If Not IsDBNull(theReader("AssignmentID")) Then .AssignmentID = theReader("AssignmentID")
                If Not IsDBNull(theReader("PropertyID")) Then PropertyID = theReader("PropertyID")
                If Not IsDBNull(theReader("FieldInspectorID")) Then .FieldInspectorID = theReader("FieldInspectorID")
                If Not IsDBNull(theReader("DataBaseID")) Then .DataBaseID = theReader("DataBaseID")
                If Not IsDBNull(theReader("LocalAssignmentID")) Then .LocalAssignmentID = theReader("LocalAssignmentID")

                If .AssignmentID.length < 1 Then
                    Return Nothing
                End If

                .wProperty = TheProperty.getTheProperty(PropertyID)
                ' If the returned property has no ThePropertyID, the ID from the server row is
                ' written onto it. The assignment then still carries that key even when the lookup
                ' leaves the ID empty.
                If .wProperty.ThePropertyID Is Nothing Then
                    .wProperty.ThePropertyID = PropertyID
                End If


            End With
            theAssignment = theModelObject


        End While
        Return theAssignment
        Finally
        If theReader IsNot Nothing Then theReader.Close()
        objConnection.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns the field inspector ID linked to an assignment in the local database, read with
    ''' qryGetFieldInspector_AssignmentID. The value is held as an Integer and converted to String
    ''' on return. No rows or a NULL column both yield "0", and with several rows the last non-NULL
    ''' value wins. A column value that cannot convert to Integer throws.
    ''' </summary>
    Public Shared Function getFieldInspectorID_AssignmentID(ByVal AssignmentID As String) As String
        Dim objConnection As New OleDbConnection(ConnectionString("Local"))
        objConnection.Open()
        Dim theReader As OleDbDataReader
        Try
        Dim objCommand As New OleDbCommand("qryGetFieldInspector_AssignmentID", objConnection)

        objCommand.CommandType = CommandType.StoredProcedure

        Dim oParamInspectorID As New OleDbParameter()
        oParamInspectorID.ParameterName = "AssignmentID"
        oParamInspectorID.Value = AssignmentID
        objCommand.Parameters.Add(oParamInspectorID)

        Dim theAssignment As Object = New Assignment
        Dim InspectorID As Integer
        theReader = objCommand.ExecuteReader
        While theReader.Read
            With theAssignment
                If Not IsDBNull(theReader("FieldInspectorID")) Then InspectorID = theReader("FieldInspectorID")
            End With
        End While
        ' The conversion to String happens here, and the Finally closes the reader and connection
        ' before the caller gets the value.
        Return InspectorID
        Finally
        If theReader IsNot Nothing Then theReader.Close()
        objConnection.Close()
        End Try
    End Function

    ''' <summary>
    ''' Links an assignment to a field inspector in the local database through
    ''' qryAssignToFieldInspector. AssignmentID must be added before FieldInspectorID to match the
    ''' query's parameter order.
    ''' </summary>
    Public Shared Sub AssignToInspector(ByVal AssignmentID As String, ByVal FieldInspectorID As String)

        Dim objConnection As New OleDbConnection(ConnectionString("Local"))
        objConnection.Open()
        Try

        Dim objCommand As New OleDbCommand("qryAssignToFieldInspector", objConnection)
        objCommand.CommandType = CommandType.StoredProcedure

        Dim oParamAssignmentID As New OleDbParameter()
        oParamAssignmentID.ParameterName = "AssignmentID"
        oParamAssignmentID.Value = AssignmentID
        objCommand.Parameters.Add(oParamAssignmentID)

        Dim oParamFieldInspectorID As New OleDbParameter()
        oParamFieldInspectorID.ParameterName = "FieldInspectorID"
        oParamFieldInspectorID.Value = FieldInspectorID
        objCommand.Parameters.Add(oParamFieldInspectorID)

        Dim theReader As OleDbDataReader = objCommand.ExecuteReader
        theReader.Close()
        Finally
        objConnection.Close()
        End Try
    End Sub

#Region "Assignment for particular fieldinspector"
    ''' <summary>
    ''' Lists the local assignments for one inspector through qryGetAllAssignments_InspectorID. It
    ''' maps the address and flood-data columns as the criteria methods do and performs no property
    ''' or status lookup. The query's result must therefore include every column named below.
    ''' </summary>
    Public Shared Function getAllAssignments_InspectorID(ByVal InspectorID As String) As AssignmentCollection
        Dim theCollection As Object = New AssignmentCollection
        Dim objConnection As New OleDbConnection(ConnectionString("Local"))
        Dim oParamInspectorID As OleDbParameter
        objConnection.Open()
        Dim theReader As OleDbDataReader
        Try
        Dim objCommand As New OleDbCommand("qryGetAllAssignments_InspectorID", objConnection)

        objCommand.CommandType = CommandType.StoredProcedure

        oParamInspectorID = New OleDbParameter()
        oParamInspectorID.ParameterName = "InspectorID"
        oParamInspectorID.Value = InspectorID
        objCommand.Parameters.Add(oParamInspectorID)

        theReader = objCommand.ExecuteReader

        While theReader.Read
            Dim theAssignment As Object = New Assignment
            With theAssignment
                If Not IsDBNull(theReader("AssignmentID")) Then .AssignmentID = theReader("AssignmentID")
                If Not IsDBNull(theReader("ParcelNumber")) Then .ParcelNumber = theReader("ParcelNumber")
                If Not IsDBNull(theReader("LotNumber")) Then .LotNumber = theReader("LotNumber")
                If Not IsDBNull(theReader("AddressLine1")) Then .AddressLine1 = theReader("AddressLine1")
                If Not IsDBNull(theReader("AddressLine2")) Then .AddressLine2 = theReader("AddressLine2")
                If Not IsDBNull(theReader("StreetSuffixID")) Then .StreetSuffixID = theReader("StreetSuffixID")
                If Not IsDBNull(theReader("City")) Then .City = theReader("City")
                If Not IsDBNull(theReader("CountyID")) Then .CountyID = theReader("CountyID")
                If Not IsDBNull(theReader("StateID")) Then .StateID = theReader("StateID")
                If Not IsDBNull(theReader("Zip")) Then .Zip = theReader("Zip")
                If Not IsDBNull(theReader("OwnerLastName")) Then .OwnerLastName = theReader("OwnerLastName")
                If Not IsDBNull(theReader("OwnerFirstName")) Then .OwnerFirstName = theReader("OwnerFirstName")
                If Not IsDBNull(theReader("CommunityName")) Then .CommunityName = theReader("CommunityName")
                If Not IsDBNull(theReader("CommunityID")) Then .CommunityID = theReader("CommunityID")
                If Not IsDBNull(theReader("YearOfConstruction")) Then .YearOfConstruction = theReader("YearOfConstruction")
                If Not IsDBNull(theReader("FirmPanel")) Then .FirmPanel = theReader("FirmPanel")
                If Not IsDBNull(theReader("SuffixID")) Then .SuffixID = theReader("SuffixID")
                If Not IsDBNull(theReader("DateOfFirmPanel")) Then .DateOfFirmPanel = theReader("DateOfFirmPanel")
                If Not IsDBNull(theReader("FirmZoneID")) Then .FirmZoneID = theReader("FirmZoneID")
                If Not IsDBNull(theReader("BFE")) Then .BFE = theReader("BFE")
                If Not IsDBNull(theReader("RegFloodwayID")) Then .RegFloodwayID = theReader("RegFloodwayID")
                If Not IsDBNull(theReader("DataBaseID")) Then .DataBaseID = theReader("DataBaseID")
            End With
            theCollection.add(theAssignment)
        End While
        Finally
        If theReader IsNot Nothing Then theReader.Close()
        objConnection.Close()
        End Try
        Return theCollection
    End Function


#End Region

#Region "Code used for the syncronizing"

    ''' <summary>
    ''' Server variant used when synchronizing. It runs the same stored query but maps the
    ''' property-linked columns, fetches each property from the server, and keeps only assignments
    ''' whose active status ID is below 3. The status and property lookups happen once per row while
    ''' this reader is open, so N rows mean 2N extra calls.
    ''' </summary>
    Public Shared Function getAllAssignments_InspectorIDFromServer(ByVal InspectorID As String) As AssignmentCollection
        Dim theCollection As Object = New AssignmentCollection
        Dim objConnection As New OleDbConnection(ConnectionString("Server"))
        Dim oParamInspectorID As OleDbParameter
        objConnection.Open()
        Dim theReader As OleDbDataReader
        Try
        Dim objCommand As New OleDbCommand("qryGetAllAssignments_InspectorID", objConnection)

        objCommand.CommandType = CommandType.StoredProcedure

        oParamInspectorID = New OleDbParameter()
        oParamInspectorID.ParameterName = "InspectorID"
        oParamInspectorID.Value = InspectorID
        objCommand.Parameters.Add(oParamInspectorID)

        theReader = objCommand.ExecuteReader
        Dim PropertyID As String
        Dim theStatus As AssignmentStatus
        While theReader.Read
            Dim theAssignment As Object = New Assignment
            theStatus = New AssignmentStatus
            PropertyID = ""
            With theAssignment
                If Not IsDBNull(theReader("AssignmentID")) Then .AssignmentID = theReader("AssignmentID")
                ' The status lookup uses the AssignmentID just copied from the row, so it must
                ' stay after that assignment.
                theStatus = AssignmentStatusDB.getActiveStatusFromServer(.AssignmentID)
                If Not IsDBNull(theReader("PropertyID")) Then PropertyID = theReader("PropertyID")
                If Not IsDBNull(theReader("FieldInspectorID")) Then .FieldInspectorID = theReader("FieldInspectorID")
                If Not IsDBNull(theReader("DataBaseID")) Then .DataBaseID = theReader("DataBaseID")
                If Not IsDBNull(theReader("LocalAssignmentID")) Then .LocalAssignmentID = theReader("LocalAssignmentID")
                ' Uses ThePropertyDB.getThePropertyFromServer, whereas getAllAssignmentsFromServer
                ' calls TheProperty.getThePropertyFromServer.
                .wProperty = ThePropertyDB.getThePropertyFromServer(PropertyID)
            End With
            ' A status ID of 2 is kept and 3 is dropped. Every row is still fully read and both
            ' lookups run before this test decides.
            If theStatus.AssignmentStatusID < 3 Then
                theCollection.add(theAssignment)
            End If
        End While
        Finally
        If theReader IsNot Nothing Then theReader.Close()
        objConnection.Close()
        End Try
        Return theCollection
    End Function


    ''' <summary>
    ''' Local criteria search limited to one inspector. The fixed inspector condition is appended
    ''' after wherePart, so wherePart must be a WHERE clause with at least one condition. "WHERE
    ''' tblAssignment.City = 'X'" with InspectorID 7 ends as "WHERE tblAssignment.City = 'X' AND
    ''' tblFieldInspector.FieldInspectorID= 7". An empty wherePart leaves an AND with no WHERE
    ''' before it, and the query fails.
    ''' </summary>
    Public Shared Function getAllAssignmentsWithCriteria_InspectorID(ByVal wherePart As String, ByVal InspectorID As Integer) As AssignmentCollection
        Dim theCollection As Object = New AssignmentCollection
        Dim objConnection As New OleDbConnection(DataAccess.ConnectionString("Local"))
        objConnection.Open()
        Dim objReader As OleDbDataReader
        Try
        Dim objCommand As OleDbCommand


        ' Only tblAssignment.* is selected, so the result holds just that table's columns. One row
        ' comes back for each matching assignment–inspector link row.
        Dim sSQL As String = "SELECT tblAssignment.* " & _
                              "FROM tblFieldInspector INNER JOIN (tblAssignment INNER JOIN tblAssignment_FieldInspector ON tblAssignment.AssignmentID = tblAssignment_FieldInspector.AssignmentID) " & _
                              "ON tblFieldInspector.FieldInspectorID = tblAssignment_FieldInspector.FieldInspectorID " & _
                              wherePart & _
                              " AND   tblFieldInspector.FieldInspectorID= " & InspectorID

        objCommand = New OleDbCommand(sSQL, objConnection)
        objReader = objCommand.ExecuteReader(CommandBehavior.Default)

        While objReader.Read()
            Dim theAssignment As Object = New Assignment
            'Put the columns from the database table into the new assignment.
            With theAssignment
                If Not IsDBNull(objReader("AssignmentID")) Then .AssignmentID = objReader("AssignmentID")
                If Not IsDBNull(objReader("ParcelNumber")) Then .ParcelNumber = objReader("ParcelNumber")
                If Not IsDBNull(objReader("LotNumber")) Then .LotNumber = objReader("LotNumber")
                If Not IsDBNull(objReader("AddressLine1")) Then .AddressLine1 = objReader("AddressLine1")
                If Not IsDBNull(objReader("AddressLine2")) Then .AddressLine2 = objReader("AddressLine2")
                If Not IsDBNull(objReader("StreetSuffixID")) Then .StreetSuffixID = objReader("StreetSuffixID")
                If Not IsDBNull(objReader("City")) Then .City = objReader("City")
                If Not IsDBNull(objReader("CountyID")) Then .CountyID = objReader("CountyID")
                If Not IsDBNull(objReader("StateID")) Then .StateID = objReader("StateID")
                If Not IsDBNull(objReader("Zip")) Then .Zip = objReader("Zip")
                If Not IsDBNull(objReader("OwnerLastName")) Then .OwnerLastName = objReader("OwnerLastName")
                If Not IsDBNull(objReader("OwnerFirstName")) Then .OwnerFirstName = objReader("OwnerFirstName")
                If Not IsDBNull(objReader("CommunityName")) Then .CommunityName = objReader("CommunityName")
                If Not IsDBNull(objReader("CommunityID")) Then .CommunityID = objReader("CommunityID")
                If Not IsDBNull(objReader("YearOfConstruction")) Then .YearOfConstruction = objReader("YearOfConstruction")
                If Not IsDBNull(objReader("FirmPanel")) Then .FirmPanel = objReader("FirmPanel")
                If Not IsDBNull(objReader("SuffixID")) Then .SuffixID = objReader("SuffixID")
                If Not IsDBNull(objReader("DateOfFirmPanel")) Then .DateOfFirmPanel = objReader("DateOfFirmPanel")
                If Not IsDBNull(objReader("FirmZoneID")) Then .FirmZoneID = objReader("FirmZoneID")
                If Not IsDBNull(objReader("BFE")) Then .BFE = objReader("BFE")
                If Not IsDBNull(objReader("RegFloodwayID")) Then .RegFloodwayID = objReader("RegFloodwayID")
                If Not IsDBNull(objReader("DataBaseID")) Then .DataBaseID = objReader("DataBaseID")
            End With

            theCollection.add(theAssignment)
        End While

        Finally
        If objReader IsNot Nothing Then objReader.Close()
        objConnection.Close()
        End Try

        Return theCollection

    End Function


    ''' <summary>
    ''' Combines the two filters. It joins custom-field links and inspector links so wherePart can
    ''' test custom-field columns, then appends the same inspector condition, so wherePart must
    ''' again start with WHERE and hold a condition. Each pairing of a matching custom-field link
    ''' with an inspector link is a separate row, so one assignment can appear several times.
    ''' </summary>
    Public Shared Function getAllAssignmentsWithCriteriaCustom_InspectorID(ByVal wherePart As String, ByVal InspectorID As Integer) As AssignmentCollection
        Dim theCollection As Object = New AssignmentCollection
        Dim objConnection As New OleDbConnection(ConnectionString("Local"))
        objConnection.Open()
        Dim objReader As OleDbDataReader
        Try
        Dim objCommand As OleDbCommand


        ' The innermost join pairs assignments with custom-field links, the next adds
        ' tblCustomField, then the inspector link table joins in, and the outermost join adds
        ' tblFieldInspector so its ID can be tested.
        Dim sSQL As String = "SELECT tblAssignment.* " & _
                              "FROM tblFieldInspector INNER JOIN ((tblCustomField INNER JOIN (tblAssignment INNER JOIN tblAssignment_CustomField ON tblAssignment.AssignmentID = tblAssignment_CustomField.AssignmentID) ON tblCustomField.CustomFieldID = tblAssignment_CustomField.CustomFieldID) INNER JOIN tblAssignment_FieldInspector ON tblAssignment.AssignmentID = tblAssignment_FieldInspector.AssignmentID) ON tblFieldInspector.FieldInspectorID = tblAssignment_FieldInspector.FieldInspectorID " & _
                              wherePart & _
                              " AND tblFieldInspector.FieldInspectorID = " & InspectorID

        objCommand = New OleDbCommand(sSQL, objConnection)
        objReader = objCommand.ExecuteReader(CommandBehavior.Default)

        While objReader.Read()
            Dim theAssignment As Object = New Assignment
            'Put the columns from the database table into the new assignment.
            With theAssignment
                If Not IsDBNull(objReader("AssignmentID")) Then .AssignmentID = objReader("AssignmentID")
                If Not IsDBNull(objReader("ParcelNumber")) Then .ParcelNumber = objReader("ParcelNumber")
                If Not IsDBNull(objReader("LotNumber")) Then .LotNumber = objReader("LotNumber")
                If Not IsDBNull(objReader("AddressLine1")) Then .AddressLine1 = objReader("AddressLine1")
                If Not IsDBNull(objReader("AddressLine2")) Then .AddressLine2 = objReader("AddressLine2")
                If Not IsDBNull(objReader("StreetSuffixID")) Then .StreetSuffixID = objReader("StreetSuffixID")
                If Not IsDBNull(objReader("City")) Then .City = objReader("City")
                If Not IsDBNull(objReader("CountyID")) Then .CountyID = objReader("CountyID")
                If Not IsDBNull(objReader("StateID")) Then .StateID = objReader("StateID")
                If Not IsDBNull(objReader("Zip")) Then .Zip = objReader("Zip")
                If Not IsDBNull(objReader("OwnerLastName")) Then .OwnerLastName = objReader("OwnerLastName")
                If Not IsDBNull(objReader("OwnerFirstName")) Then .OwnerFirstName = objReader("OwnerFirstName")
                If Not IsDBNull(objReader("CommunityName")) Then .CommunityName = objReader("CommunityName")
                If Not IsDBNull(objReader("CommunityID")) Then .CommunityID = objReader("CommunityID")
                If Not IsDBNull(objReader("YearOfConstruction")) Then .YearOfConstruction = objReader("YearOfConstruction")
                If Not IsDBNull(objReader("FirmPanel")) Then .FirmPanel = objReader("FirmPanel")
                If Not IsDBNull(objReader("SuffixID")) Then .SuffixID = objReader("SuffixID")
                If Not IsDBNull(objReader("DateOfFirmPanel")) Then .DateOfFirmPanel = objReader("DateOfFirmPanel")
                If Not IsDBNull(objReader("FirmZoneID")) Then .FirmZoneID = objReader("FirmZoneID")
                If Not IsDBNull(objReader("BFE")) Then .BFE = objReader("BFE")
                If Not IsDBNull(objReader("RegFloodwayID")) Then .RegFloodwayID = objReader("RegFloodwayID")
                If Not IsDBNull(objReader("DataBaseID")) Then .DataBaseID = objReader("DataBaseID")
            End With


            theCollection.add(theAssignment)
        End While

        Finally
        If objReader IsNot Nothing Then objReader.Close()
        objConnection.Close()
        End Try

        Return theCollection

    End Function

#End Region

#Region "Assignments ForProperty"


#End Region

    ''' <summary>
    ''' Copies an assignment received during synchronization into the local database in two steps.
    ''' First, qryInsertSynAssignment stores the record from the first 22 arguments. Then
    ''' qryAddAssignmentToInspector links it to FieldInspectorID, which only the second step uses.
    ''' Binding is positional, so the add order below must match the insert query's declared order.
    ''' </summary>
    Public Shared Sub insertSynAssignment(ByVal ASSIGNMENTID As Integer, ByVal ParcelNumber As String, ByVal LotNumber As String, ByVal AddressLine1 As String, _
                                                ByVal StreetSuffixID As Integer, ByVal AddressLine2 As String, ByVal City As String, ByVal CountyID As Integer, _
                                             ByVal StateID As Integer, ByVal Zip As String, ByVal OwnerFirstName As String, ByVal OwnerLastName As String, _
                                             ByVal CommunityName As String, ByVal CommunityID As Integer, ByVal YearOfConstruction As String, ByVal FirmPanel As String, _
                                             ByVal SuffixID As String, ByVal DateOfFirmPanel As String, ByVal FirmZoneID As Integer, _
                                             ByVal BFE As Double, ByVal RegFloodwayID As Integer, ByVal DataBaseID As String, ByVal FieldInspectorID As String)
        Dim objConnection As New OleDbConnection(ConnectionString("Local"))
        objConnection.Open()
        Try

        Dim objCommand As New OleDbCommand("qryInsertSynAssignment", objConnection)

        objCommand.CommandType = CommandType.StoredProcedure

        Dim oParamAssignmentID As New OleDbParameter()
        oParamAssignmentID.ParameterName = "AssignmentID"
        ' ASSIGNMENTID is an Integer here, while the other methods take assignment IDs as strings.
        oParamAssignmentID.Value = ASSIGNMENTID
        objCommand.Parameters.Add(oParamAssignmentID)

        Dim oParamParcelNumber As New OleDbParameter()
        oParamParcelNumber.ParameterName = "ParcelNumber"
        oParamParcelNumber.Value = ParcelNumber
        objCommand.Parameters.Add(oParamParcelNumber)

        Dim oParamLotNumber As New OleDbParameter()
        oParamLotNumber.ParameterName = "LotNumber"
        oParamLotNumber.Value = LotNumber
        objCommand.Parameters.Add(oParamLotNumber)

        Dim oParamAddressLine1 As New OleDbParameter()
        oParamAddressLine1.ParameterName = "AddressLine1"
        oParamAddressLine1.Value = AddressLine1
        objCommand.Parameters.Add(oParamAddressLine1)

        ' StreetSuffixID is bound between AddressLine1 and AddressLine2, matching the argument
        ' order of this method.
        Dim oParamStreetSuffixID As New OleDbParameter()
        oParamStreetSuffixID.ParameterName = "StreetSuffixID"
        oParamStreetSuffixID.Value = StreetSuffixID
        objCommand.Parameters.Add(oParamStreetSuffixID)

        Dim oParamAddressLine2 As New OleDbParameter()
        oParamAddressLine2.ParameterName = "AddressLine2"
        oParamAddressLine2.Value = AddressLine2
        objCommand.Parameters.Add(oParamAddressLine2)

        Dim oParamCity As New OleDbParameter()
        oParamCity.ParameterName = "City"
        oParamCity.Value = City
        objCommand.Parameters.Add(oParamCity)

        Dim oParamCountyID As New OleDbParameter()
        oParamCountyID.ParameterName = "CountyID"
        oParamCountyID.Value = CountyID
        objCommand.Parameters.Add(oParamCountyID)

        Dim oParamStateID As New OleDbParameter()
        oParamStateID.ParameterName = "StateID"
        oParamStateID.Value = StateID
        objCommand.Parameters.Add(oParamStateID)

        Dim oParamZip As New OleDbParameter()
        oParamZip.ParameterName = "Zip"
        oParamZip.Value = Zip
        objCommand.Parameters.Add(oParamZip)

        ' OwnerFirstName is bound before OwnerLastName, the reverse of the order the read methods
        ' copy them in; only the order of these Add calls matters for binding.
        Dim oParamOwnerFirstName As New OleDbParameter()
        oParamOwnerFirstName.ParameterName = "OwnerFirstName"
        oParamOwnerFirstName.Value = OwnerFirstName
        objCommand.Parameters.Add(oParamOwnerFirstName)

        Dim oParamOwnerLastName As New OleDbParameter()
        oParamOwnerLastName.ParameterName = "OwnerLastName"
        oParamOwnerLastName.Value = OwnerLastName
        objCommand.Parameters.Add(oParamOwnerLastName)

        Dim oParamCommunityName As New OleDbParameter()
        oParamCommunityName.ParameterName = "CommunityName"
        oParamCommunityName.Value = CommunityName
        objCommand.Parameters.Add(oParamCommunityName)

        Dim oParamCommunityID As New OleDbParameter()
        oParamCommunityID.ParameterName = "CommunityID"
        oParamCommunityID.Value = CommunityID
        objCommand.Parameters.Add(oParamCommunityID)

        Dim oParamYearOfConstruction As New OleDbParameter()
        oParamYearOfConstruction.ParameterName = "YearOfConstruction"
        oParamYearOfConstruction.Value = YearOfConstruction
        objCommand.Parameters.Add(oParamYearOfConstruction)

        Dim oParamFirmPanel As New OleDbParameter()
        oParamFirmPanel.ParameterName = "FirmPanel"
        oParamFirmPanel.Value = FirmPanel
        objCommand.Parameters.Add(oParamFirmPanel)

        Dim oParamSuffixID As New OleDbParameter()
        oParamSuffixID.ParameterName = "SuffixID"
        oParamSuffixID.Value = SuffixID
        objCommand.Parameters.Add(oParamSuffixID)

        ' DateOfFirmPanel arrives as a String and is passed as text, so the query decides how it
        ' is converted.
        Dim oParamDateOfFirmPanel As New OleDbParameter()
        oParamDateOfFirmPanel.ParameterName = "DateOfFirmPanel"
        oParamDateOfFirmPanel.Value = DateOfFirmPanel
        objCommand.Parameters.Add(oParamDateOfFirmPanel)

        Dim oParamFirmZoneID As New OleDbParameter()
        oParamFirmZoneID.ParameterName = "FirmZoneID"
        oParamFirmZoneID.Value = FirmZoneID
        objCommand.Parameters.Add(oParamFirmZoneID)

        ' BFE is the one Double argument and is bound as a number.
        Dim oParamBFE As New OleDbParameter()
        oParamBFE.ParameterName = "BFE"
        oParamBFE.Value = BFE
        objCommand.Parameters.Add(oParamBFE)

        Dim oParamRegFloodwayID As New OleDbParameter()
        oParamRegFloodwayID.ParameterName = "RegFloodwayID"
        oParamRegFloodwayID.Value = RegFloodwayID
        objCommand.Parameters.Add(oParamRegFloodwayID)

        Dim oParamDataBaseID As New OleDbParameter()
        oParamDataBaseID.ParameterName = "DataBaseID"
        oParamDataBaseID.Value = DataBaseID
        objCommand.Parameters.Add(oParamDataBaseID)

        ' The first step ends here. The reader and first connection are closed explicitly because
        ' objConnection is about to be reassigned, and the Finally only closes whatever object the
        ' variable holds when it runs.
        Dim theReader As OleDbDataReader = objCommand.ExecuteReader
        theReader.Close()
        objConnection.Close()

        ' A fresh connection to the same local database for the link step. The two steps share no
        ' transaction. If the link query throws, the row inserted above stays in place; if the
        ' insert throws, the link step is never reached.
        objConnection = New OleDbConnection(ConnectionString("Local"))
        objConnection.Open()

        objCommand = New OleDbCommand("qryAddAssignmentToInspector", objConnection)

        objCommand.CommandType = CommandType.StoredProcedure

        Dim oParamAssignmentID1 As New OleDbParameter()
        oParamAssignmentID1.ParameterName = "AssignmentID"
        ' The same ASSIGNMENTID as the insert, so the link refers to the row just written.
        oParamAssignmentID1.Value = ASSIGNMENTID
        objCommand.Parameters.Add(oParamAssignmentID1)

        Dim oParamInspectorID1 As New OleDbParameter()
        oParamInspectorID1.ParameterName = "FieldInspectorID"
        oParamInspectorID1.Value = FieldInspectorID
        objCommand.Parameters.Add(oParamInspectorID1)

        Dim theReader1 As OleDbDataReader = objCommand.ExecuteReader
        theReader1.Close()
        Finally
        ' Closes the second connection, or the first one if the insert threw before the
        ' reassignment.
        objConnection.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Reads one assignment through qryGetAssignment over a connection string supplied by the
    ''' caller instead of a ConnectionString key, so it can target any database holding that query.
    ''' No rows returns the blank Assignment and several rows return the last. Unlike getAssignment,
    ''' there is no empty-ID check.
    ''' </summary>
    Public Shared Function getAssignmentsFromServer(ByVal AssignmentID As String, ByVal theConnectionString As String) As Assignment

        Dim objConnection As New OleDbConnection(theConnectionString)
        objConnection.Open()
        Dim theReader As OleDbDataReader
        Try
        Dim objCommand As New OleDbCommand("qryGetAssignment", objConnection)

        objCommand.CommandType = CommandType.StoredProcedure

        Dim oParamAssignmentID As New OleDbParameter()
        oParamAssignmentID.ParameterName = "AssignmentID"
        oParamAssignmentID.Value = AssignmentID
        objCommand.Parameters.Add(oParamAssignmentID)

        Dim theAssignment As New Assignment

        theReader = objCommand.ExecuteReader
        Dim PropertyID As String
        ' Set once before the loop, not per row, so a row with a NULL PropertyID reuses the
        ' previous row's value. With rows carrying 12 and then NULL, the second lookup is also for
        ' 12.
        PropertyID = ""
        While theReader.Read
            Dim theModelObject As Object = New Assignment
            With theModelObject

                If Not IsDBNull(theReader("AssignmentID")) Then .AssignmentID = theReader("AssignmentID")
                If Not IsDBNull(theReader("PropertyID")) Then PropertyID = theReader("PropertyID")
                If Not IsDBNull(theReader("FieldInspectorID")) Then .FieldInspectorID = theReader("FieldInspectorID")
                If Not IsDBNull(theReader("DataBaseID")) Then .DataBaseID = theReader("DataBaseID")
                If Not IsDBNull(theReader("LocalAssignmentID")) Then .LocalAssignmentID = theReader("LocalAssignmentID")
                ' Looked up through ThePropertyDB.getThePropertyFromServer whatever database
                ' theConnectionString points at.
                .wProperty = ThePropertyDB.getThePropertyFromServer(PropertyID)

            End With
            theAssignment = theModelObject
        End While
        Return theAssignment
        Finally
        If theReader IsNot Nothing Then theReader.Close()
        objConnection.Close()
        End Try
    End Function
    'Code used to get all the assignments for a property from the server
    Public Shared Function getAllAssignmentsForProperty(ByVal PropertyID As String) As AssignmentCollection
        ' Returns the assignments of one property from qryGetAllAssignmentsForProperty, with
        ' status, status date and inspector name per row. The property is looked up from the
        ' PropertyID argument rather than from a column. Every entry therefore gets the same
        ' property, fetched again once per row with TheProperty.getTheProperty.
        Dim theCollection As Object = New AssignmentCollection
        Dim objConnection As New OleDbConnection(ConnectionString("Server"))

        objConnection.Open()
        Dim theReader As OleDbDataReader
        Try
        Dim objCommand As New OleDbCommand("qryGetAllAssignmentsForProperty", objConnection)

        objCommand.CommandType = CommandType.StoredProcedure

        Dim oParamPropertyID As New OleDbParameter()
        oParamPropertyID.ParameterName = "PropertyID"
        oParamPropertyID.Value = PropertyID
        objCommand.Parameters.Add(oParamPropertyID)

        theReader = objCommand.ExecuteReader

        While theReader.Read
            Dim theAssignment As Object = New Assignment
            With theAssignment
                If Not IsDBNull(theReader("AssignmentID")) Then .AssignmentID = theReader("AssignmentID")
                ' CurrentStatus, StatusDate and InspectorName are filled only from non-NULL
                ' columns. This query's result must include FieldInspectorName, which no other
                ' query in this class is read for.
                If Not IsDBNull(theReader("AssignmentStatus")) Then .CurrentStatus = theReader("AssignmentStatus")
                If Not IsDBNull(theReader("StatusDate")) Then .StatusDate = theReader("StatusDate")
                If Not IsDBNull(theReader("FieldInspectorName")) Then .InspectorName = theReader("FieldInspectorName")
                .wProperty = TheProperty.getTheProperty(PropertyID)
            End With
            theCollection.add(theAssignment)
        End While

        Finally
        If theReader IsNot Nothing Then theReader.Close()
        objConnection.Close()
        End Try
        Return theCollection
    End Function

    ''' <summary>
    ''' Deletes an assignment through qryDeleteAssignment on the server only; this method does not
    ''' touch the local database.
    ''' </summary>
    Public Shared Sub DeleteAssignmentFromServer(ByVal AssignmentID As String)
        Dim objConnection As New OleDbConnection(ConnectionString("Server"))
        objConnection.Open()
        Try

        Dim objCommand As New OleDbCommand("qryDeleteAssignment", objConnection)

        objCommand.CommandType = CommandType.StoredProcedure

        Dim oParamAssignmentID As New OleDbParameter()
        oParamAssignmentID.ParameterName = "AssignmentID"
        oParamAssignmentID.Value = AssignmentID
        objCommand.Parameters.Add(oParamAssignmentID)

        Dim theReader As OleDbDataReader = objCommand.ExecuteReader
        theReader.Close()
        Finally
        objConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Collects the local assignments that qryGetAllLocalStatusesToSendToServer selects. Each one
    ''' carries its status, status date and the full local property record, ready to be sent to the
    ''' server.
    ''' </summary>
    Public Shared Function GetAllLocalStatusesToSendToServer() As AssignmentCollection
        Dim theCollection As Object = New AssignmentCollection
        Dim objConnection As New OleDbConnection(ConnectionString("Local"))
        objConnection.Open()
        Dim theReader As OleDbDataReader
        Try
        Dim objCommand As New OleDbCommand("qryGetAllLocalStatusesToSendToServer", objConnection)

        objCommand.CommandType = CommandType.StoredProcedure

        theReader = objCommand.ExecuteReader

        While theReader.Read
            Dim theAssignment As Object = New Assignment

            With theAssignment
                If Not IsDBNull(theReader("AssignmentID")) Then .AssignmentID = theReader("AssignmentID")
                If Not IsDBNull(theReader("AssignmentStatus")) Then .CurrentStatus = theReader("AssignmentStatus")
                If Not IsDBNull(theReader("StatusDate")) Then .StatusDate = theReader("StatusDate")
                ' Writes the ID into the wProperty object a new Assignment already holds, so it
                ' relies on that object existing. The next statement replaces wProperty with the
                ' record ThePropertyDB.getTheProperty returns for that ID. With a NULL PropertyID,
                ' the lookup uses whatever ID the fresh property started with.
                If Not IsDBNull(theReader("PropertyID")) Then .wProperty.ThePropertyID = theReader("PropertyID")
                .wProperty = ThePropertyDB.getTheProperty(.wProperty.ThePropertyID)

            End With
            ' Rows are added in reader order, with no filtering or de-duplication.
            theCollection.add(theAssignment)
        End While
        Finally
        If theReader IsNot Nothing Then theReader.Close()
        objConnection.Close()
        End Try
        Return theCollection
    End Function

    ''' <summary>
    ''' Stores an assignment's AssessmentID against it in the local database through
    ''' qryAddAssessmentToAssignment. AssessmentID is bound first and AssignmentID second.
    ''' </summary>
    Public Shared Sub AddAssessmentToAssignment(ByVal theAssignment As Assignment)
        Dim objConnection As New OleDbConnection(ConnectionString("Local"))
        objConnection.Open()
        Try

        Dim objCommand As New OleDbCommand("qryAddAssessmentToAssignment", objConnection)
        objCommand.CommandType = CommandType.StoredProcedure

        Dim oParamAssessmentID As New OleDbParameter()
        oParamAssessmentID.ParameterName = "AssessmentID"
        oParamAssessmentID.Value = theAssignment.AssessmentID
        objCommand.Parameters.Add(oParamAssessmentID)

        Dim oParamAssignmentID As New OleDbParameter()
        oParamAssignmentID.ParameterName = "AssignmentID"
        oParamAssignmentID.Value = theAssignment.AssignmentID
        objCommand.Parameters.Add(oParamAssignmentID)

        Dim theReader As OleDbDataReader = objCommand.ExecuteReader
        theReader.Close()
        Finally
        objConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the current assignment of a property through qryGetCurrentAssignmentForProperty from
    ''' the database named by DBString. That key is passed to ConnectionString like the "Server" and
    ''' "Local" keys used elsewhere. No rows returns the blank Assignment created here, a row with
    ''' an empty AssignmentID returns Nothing, and otherwise the last row wins.
    ''' </summary>
    Public Shared Function getCurrentAssignmentForProperty(ByVal PropertyID As String, ByVal DBString As String) As Assignment
        Dim theAssignment As New Assignment
        Dim objConnection As New OleDbConnection(ConnectionString(DBString))
        objConnection.Open()
        Dim theReader As OleDbDataReader
        Try

        Dim objCommand As New OleDbCommand("qryGetCurrentAssignmentForProperty", objConnection)

        objCommand.CommandType = CommandType.StoredProcedure

        Dim oparampropertyID As New OleDbParameter()
        oparampropertyID.ParameterName = "PropertyID"
        oparampropertyID.Value = PropertyID
        objCommand.Parameters.Add(oparampropertyID)

        theReader = objCommand.ExecuteReader

        While theReader.Read
            Dim theModelObject As Object = New Assignment
            ' A separate variable so the row's PropertyID does not overwrite the PropertyID
            ' argument; the property attached below comes from the row, not the argument.
            Dim PropertyID1 As String
            With theModelObject
                PropertyID1 = ""

                If Not IsDBNull(theReader("AssignmentID")) Then .AssignmentID = theReader("AssignmentID")
                If Not IsDBNull(theReader("PropertyID")) Then PropertyID1 = theReader("PropertyID")
                If Not IsDBNull(theReader("FieldInspectorID")) Then .FieldInspectorID = theReader("FieldInspectorID")
                If Not IsDBNull(theReader("DataBaseID")) Then .DataBaseID = theReader("DataBaseID")
                If Not IsDBNull(theReader("LocalAssignmentID")) Then .LocalAssignmentID = theReader("LocalAssignmentID")
                If Not IsDBNull(theReader("AssessmentID")) Then .AssessmentID = theReader("AssessmentID")

                ' Returning from inside Try still runs the Finally, so the reader and connection
                ' are closed before the caller sees Nothing.
                If .AssignmentID.length < 1 Then
                    Return Nothing
                End If

                ' Uses TheProperty.getTheProperty even when DBString selects the server.
                .wProperty = TheProperty.getTheProperty(PropertyID1)

            End With
            theAssignment = theModelObject
        End While

        Finally
        If theReader IsNot Nothing Then theReader.Close()
        objConnection.Close()
        End Try
        ' Returned after the Finally; it is reached for zero rows or after the last row.
        Return theAssignment

    End Function

End Class
