' Saves and loads Depreciation records through named stored queries over OleDb. Each method builds
' its own connection, runs one command and closes the connection in a Finally block, so an
' exception after opening doesn't leave it open. The connection comes from the inherited
' ConnectionString lookup with the "Local" or "Server" key, or from TheDataBaseConnection's local
' helper. Writes add parameters in a fixed order and run the command through ExecuteReader,
' discarding the reader. Reads copy at most the first row onto a new Depreciation, skipping null
' columns, and return that object with its default values when no row matches.
Option Strict Off
Option Explicit On


''' <summary>
''' Every member is Shared and the class holds no fields, so callers need no instance and the calls
''' don't depend on one another's order.
''' </summary>
Public Class DepreciationDB
    Inherits DataAccess

    ''' <summary>
    ''' Writes a new record to the local store; the caller's DepreciationID is sent as a value along
    ''' with the other six fields.
    ''' </summary>
    Public Shared Sub insertDepreciation(ByVal workDepreciation As Depreciation)

        ' This function adds a workDepreciation
        Dim theConnection As OleDb.OleDbConnection
        theConnection = New OleDb.OleDbConnection(ConnectionString("Local"))
        Dim theCommand As OleDb.OleDbCommand
        Dim theParameter As OleDb.OleDbParameter
        ' Open sits outside the Try: if it fails there is nothing to close, and the exception goes
        ' straight to the caller.
        theConnection.Open()
        Try

        ' OleDb binds parameters by position, not by ParameterName, so the seven Add calls below
        ' must stay in the order that qryAddDepreciation declares its parameters.
        theCommand = New OleDb.OleDbCommand("qryAddDepreciation", theConnection)
        theCommand.CommandType = CommandType.StoredProcedure

        theParameter = New OleDb.OleDbParameter
        theParameter.ParameterName = "DepreciationID"
        theParameter.Value = workDepreciation.DepreciationID
        theCommand.Parameters.Add(theParameter)

        theParameter = New OleDb.OleDbParameter
        theParameter.ParameterName = "AssessmentID"
        theParameter.Value = workDepreciation.AssessmentID
        theCommand.Parameters.Add(theParameter)

        theParameter = New OleDb.OleDbParameter
        theParameter.ParameterName = "DepreciationValueID"
        theParameter.Value = workDepreciation.DepreciationValueID
        theCommand.Parameters.Add(theParameter)

        theParameter = New OleDb.OleDbParameter
        theParameter.ParameterName = "ReferenceDocument"
        theParameter.Value = workDepreciation.ReferenceDocument
        ' A Nothing value would leave the parameter with no value to send, so an empty string is
        ' substituted; the same guard is repeated for each of the three parameters after this one.
        If theParameter.Value Is Nothing Then theParameter.Value = ""
        theCommand.Parameters.Add(theParameter)

        theParameter = New OleDb.OleDbParameter
        theParameter.ParameterName = "PublicationDate"
        theParameter.Value = workDepreciation.PublicationDate
        If theParameter.Value Is Nothing Then theParameter.Value = ""
        theCommand.Parameters.Add(theParameter)

        theParameter = New OleDb.OleDbParameter
        theParameter.ParameterName = "Explanation"
        theParameter.Value = workDepreciation.Explanation
        If theParameter.Value Is Nothing Then theParameter.Value = ""
        theCommand.Parameters.Add(theParameter)

        theParameter = New OleDb.OleDbParameter
        theParameter.ParameterName = "DepreciationValue"
        theParameter.Value = workDepreciation.DepreciationValue
        If theParameter.Value Is Nothing Then theParameter.Value = ""
        theCommand.Parameters.Add(theParameter)

        ' ExecuteReader runs the insert; the returned reader is closed at once so the connection
        ' can then be closed in the Finally block.
        Dim theReader As OleDb.OleDbDataReader = theCommand.ExecuteReader()
        theReader.Close()

        Finally
        theConnection.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Same query and the same seven parameters in the same order as insertDepreciation, but
    ''' written through the "Server" connection string.
    ''' </summary>
    Public Shared Sub insertDepreciationServer(ByVal workDepreciation As Depreciation)

        ' This function adds a workDepreciation
        Dim theConnection As OleDb.OleDbConnection
        theConnection = New OleDb.OleDbConnection(ConnectionString("Server"))
        Dim theCommand As OleDb.OleDbCommand
        Dim theParameter As OleDb.OleDbParameter
        theConnection.Open()
        Try

        theCommand = New OleDb.OleDbCommand("qryAddDepreciation", theConnection)
        theCommand.CommandType = CommandType.StoredProcedure


        theParameter = New OleDb.OleDbParameter
        theParameter.ParameterName = "DepreciationID"
        theParameter.Value = workDepreciation.DepreciationID
        theCommand.Parameters.Add(theParameter)

        theParameter = New OleDb.OleDbParameter
        theParameter.ParameterName = "AssessmentID"
        theParameter.Value = workDepreciation.AssessmentID
        theCommand.Parameters.Add(theParameter)

        theParameter = New OleDb.OleDbParameter
        theParameter.ParameterName = "DepreciationValueID"
        theParameter.Value = workDepreciation.DepreciationValueID
        theCommand.Parameters.Add(theParameter)

        theParameter = New OleDb.OleDbParameter
        theParameter.ParameterName = "ReferenceDocument"
        theParameter.Value = workDepreciation.ReferenceDocument
        If theParameter.Value Is Nothing Then theParameter.Value = ""
        theCommand.Parameters.Add(theParameter)

        theParameter = New OleDb.OleDbParameter
        theParameter.ParameterName = "PublicationDate"
        theParameter.Value = workDepreciation.PublicationDate
        If theParameter.Value Is Nothing Then theParameter.Value = ""
        theCommand.Parameters.Add(theParameter)

        theParameter = New OleDb.OleDbParameter
        theParameter.ParameterName = "Explanation"
        theParameter.Value = workDepreciation.Explanation
        If theParameter.Value Is Nothing Then theParameter.Value = ""
        theCommand.Parameters.Add(theParameter)

        theParameter = New OleDb.OleDbParameter
        theParameter.ParameterName = "DepreciationValue"
        theParameter.Value = workDepreciation.DepreciationValue
        If theParameter.Value Is Nothing Then theParameter.Value = ""
        theCommand.Parameters.Add(theParameter)

        Dim theReader As OleDb.OleDbDataReader = theCommand.ExecuteReader()
        theReader.Close()

        Finally
        theConnection.Close()
        End Try

    End Sub

	''' <summary>
	''' Rewrites the editable fields of the local record matched by DepreciationID; AssessmentID is
	''' not sent, so this cannot move a record to another assessment.
	''' </summary>
	Public Shared Sub updDepreciation(ByVal theDepreciation As Depreciation)

        ' This functions updates the Depreciations table
        Dim theConnection As OleDb.OleDbConnection
        theConnection = New OleDb.OleDbConnection(ConnectionString("Local"))

        Dim theCommand As OleDb.OleDbCommand
        Dim theParameter As OleDb.OleDbParameter

        theConnection.Open()
        Try

        theCommand = New OleDb.OleDbCommand("qryUpdDepreciation", theConnection)
        theCommand.CommandType = CommandType.StoredProcedure


        ' Here DepreciationValueID comes first and DepreciationID last, unlike the inserts;
        ' because binding is positional, this order must match qryUpdDepreciation's parameter
        ' list, or values land in the wrong parameters.
        theParameter = New OleDb.OleDbParameter
        theParameter.ParameterName = "DepreciationValueID"
        theParameter.Value = theDepreciation.DepreciationValueID
        theCommand.Parameters.Add(theParameter)
		
		theParameter = New OleDb.OleDbParameter
        theParameter.ParameterName = "ReferenceDocument"
        theParameter.Value = theDepreciation.ReferenceDocument
		If theParameter.Value Is Nothing Then theParameter.Value = ""
		theCommand.Parameters.Add(theParameter)
		
		theParameter = New OleDb.OleDbParameter
        theParameter.ParameterName = "PublicationDate"
        theParameter.Value = theDepreciation.PublicationDate
		If theParameter.Value Is Nothing Then theParameter.Value = ""
		theCommand.Parameters.Add(theParameter)
		
		theParameter = New OleDb.OleDbParameter
        theParameter.ParameterName = "Explanation"
        theParameter.Value = theDepreciation.Explanation
		If theParameter.Value Is Nothing Then theParameter.Value = ""
		theCommand.Parameters.Add(theParameter)
		
		theParameter = New OleDb.OleDbParameter
        theParameter.ParameterName = "DepreciationValue"
        theParameter.Value = theDepreciation.DepreciationValue
		If theParameter.Value Is Nothing Then theParameter.Value = ""
		theCommand.Parameters.Add(theParameter)

        theParameter = New OleDb.OleDbParameter
        theParameter.ParameterName = "DepreciationID"
        theParameter.Value = theDepreciation.DepreciationID
        theCommand.Parameters.Add(theParameter)

		Dim theReader As OleDb.OleDbDataReader = theCommand.ExecuteReader()
		theReader.Close()

        Finally
        theConnection.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Only the first row the query returns is used; when there is none, the caller gets a new
    ''' Depreciation whose fields all keep their defaults.
    ''' </summary>
    Public Shared Function getDepreciation(ByVal DepreciationID As Integer) As Depreciation

        ' this function gets a depreciation row for a given depreciationID
        ' returns an empty depreciation if the depreciation doesn't exist
        Dim theConnection As OleDb.OleDbConnection
        theConnection = New OleDb.OleDbConnection(ConnectionString("Local"))

        Dim theCommand As OleDb.OleDbCommand
        theConnection.Open()
        Dim theReader As OleDb.OleDbDataReader = Nothing
        Try
        theCommand = New OleDb.OleDbCommand("qryAllFromDepreciation", theConnection)
        theCommand.CommandType = CommandType.StoredProcedure
        Dim theParameter As New OleDb.OleDbParameter
        theParameter.ParameterName = "DepreciationID"
        theParameter.Value = DepreciationID
        theCommand.Parameters.Add(theParameter)

        theReader = theCommand.ExecuteReader()
        Dim theDepreciation As New Depreciation() ' return an empty depreciation
        If theReader.Read Then

            With theDepreciation
                ' Taken from the argument rather than the row, and only when a row was found; an
                ' empty result leaves DepreciationID at its default.
                .DepreciationID = DepreciationID
                ' Each column is copied only if it isn't DBNull, so a null column keeps the
                ' default for that field; for example, a null DepreciationValue leaves the default
                ' instead of making CDbl throw on DBNull.
                If Not IsDBNull(theReader("DepreciationValueID")) Then .DepreciationValueID = CInt(theReader("DepreciationValueID"))
                If Not IsDBNull(theReader("AssessmentID")) Then .AssessmentID = CStr(theReader("AssessmentID"))
                If Not IsDBNull(theReader("ReferenceDocument")) Then .ReferenceDocument = CStr(theReader("ReferenceDocument"))
                If Not IsDBNull(theReader("PublicationDate")) Then .PublicationDate = CStr(theReader("PublicationDate"))
                If Not IsDBNull(theReader("Explanation")) Then .Explanation = CStr(theReader("Explanation"))
                If Not IsDBNull(theReader("DepreciationValue")) Then .DepreciationValue = CDbl(theReader("DepreciationValue"))
            End With
        End If

        getDepreciation = theDepreciation
        Finally
        ' If anything fails before ExecuteReader returns, theReader is still Nothing, so this
        ' guard avoids a NullReferenceException that would hide the original error.
        If theReader IsNot Nothing Then theReader.Close()
        theConnection.Close()
        End Try

    End Function

    ''' <summary>
    ''' Removes the local record with this DepreciationID; nothing here checks how many rows were
    ''' removed, so an unknown ID passes without notice.
    ''' </summary>
    Public Shared Sub deleteDepreciation(ByVal DepreciationID As Integer)

        Dim theConnection As OleDb.OleDbConnection
        theConnection = New OleDb.OleDbConnection(ConnectionString("Local"))

        Dim theCommand As OleDb.OleDbCommand
        theConnection.Open()
        Try

        theCommand = New OleDb.OleDbCommand("qryDeleteDepreciation", theConnection)
        theCommand.CommandType = CommandType.StoredProcedure

        Dim theParameter As New OleDb.OleDbParameter
        theParameter.ParameterName = "DepreciationID"
        theParameter.Value = DepreciationID
        theCommand.Parameters.Add(theParameter)

        Dim theReader As OleDb.OleDbDataReader = theCommand.ExecuteReader()

        theReader.Close()
        Finally
        theConnection.Close()
        End Try

    End Sub

	''' <summary>
	''' Looks up by AssessmentID instead of DepreciationID; like getDepreciation, it maps only the
	''' first matching row and returns a default Depreciation when nothing matches.
	''' </summary>
	Public Shared Function getDepreciation_AssessmentID(ByVal AssessmentID As String) As Depreciation


		'   this function gets the Depreciation for a given AssessmentID
		' returns an empty Depreciation if the Depreciation doesn't exist
		Dim theConnection As OleDb.OleDbConnection
		theConnection = New OleDb.OleDbConnection
        ' The connection comes from the shared helper and is not opened here, so ExecuteReader
        ' works only if the helper hands it back already open; the Finally block closes it
        ' afterwards.
        theConnection = TheDataBaseConnection.getLocalDatabaseConnection
        Dim theReader As OleDb.OleDbDataReader
        Try

        Dim theCommand As OleDb.OleDbCommand

        theCommand = New OleDb.OleDbCommand("qryGetDepreciation_AssessmentID", theConnection)
        theCommand.CommandType = CommandType.StoredProcedure
        Dim theParameter As OleDb.OleDbParameter

		theParameter = New OleDb.OleDbParameter
        theParameter.ParameterName = "AssessmentID"
        theParameter.Value = AssessmentID
		theCommand.Parameters.Add(theParameter)

        theReader = theCommand.ExecuteReader()
        Dim theDepreciation As New Depreciation() ' return an empty depreciation
        If theReader.Read Then

            With theDepreciation
                ' DepreciationID is read from the row here, since only AssessmentID was supplied;
                ' under Option Strict Off the CStr result is converted implicitly to the
                ' property's type on assignment.
                If Not IsDBNull(theReader("DepreciationID")) Then .DepreciationID = CStr(theReader("DepreciationID"))
                If Not IsDBNull(theReader("AssessmentID")) Then .AssessmentID = CStr(theReader("AssessmentID"))


                If Not IsDBNull(theReader("DepreciationValueID")) Then .DepreciationValueID = CInt(theReader("DepreciationValueID"))
                If Not IsDBNull(theReader("ReferenceDocument")) Then .ReferenceDocument = CStr(theReader("ReferenceDocument"))
                If Not IsDBNull(theReader("PublicationDate")) Then .PublicationDate = CStr(theReader("PublicationDate"))

                If Not IsDBNull(theReader("Explanation")) Then .Explanation = CStr(theReader("Explanation"))
                If Not IsDBNull(theReader("DepreciationValue")) Then .DepreciationValue = CDbl(theReader("DepreciationValue"))
            End With
        End If

        getDepreciation_AssessmentID = theDepreciation
        Finally
        If theReader IsNot Nothing Then theReader.Close()
        theConnection.Close()
        End Try


    End Function
	
	''' <summary>
	''' Same query and row mapping as getDepreciation_AssessmentID, but through a connection built
	''' from the "Server" connection string and opened directly here.
	''' </summary>
	Public Shared Function getDepreciation_AssessmentIDFromServer(ByVal AssessmentID As String) As Depreciation
		Dim theConnection As OleDb.OleDbConnection
		theConnection = New OleDb.OleDbConnection(ConnectionString("Server"))
		
		Dim theCommand As OleDb.OleDbCommand
		theConnection.Open()
		Dim theReader As OleDb.OleDbDataReader
		Try
		
		theCommand = New OleDb.OleDbCommand("qryGetDepreciation_AssessmentID", theConnection)
		theCommand.CommandType = CommandType.StoredProcedure
		Dim theParameter As New OleDb.OleDbParameter
		
		theParameter = New OleDb.OleDbParameter
        theParameter.ParameterName = "AssessmentID"
        theParameter.Value = AssessmentID
		theCommand.Parameters.Add(theParameter)

        theReader = theCommand.ExecuteReader()
        Dim theDepreciation As New Depreciation() ' return an empty depreciation
		If theReader.Read Then
			
			With theDepreciation
                If Not IsDBNull(theReader("DepreciationID")) Then .DepreciationID = CStr(theReader("DepreciationID"))
                If Not IsDBNull(theReader("AssessmentID")) Then .AssessmentID = CStr(theReader("AssessmentID"))


                If Not IsDBNull(theReader("DepreciationValueID")) Then .DepreciationValueID = CInt(theReader("DepreciationValueID"))
                If Not IsDBNull(theReader("ReferenceDocument")) Then .ReferenceDocument = CStr(theReader("ReferenceDocument"))
                If Not IsDBNull(theReader("PublicationDate")) Then .PublicationDate = CStr(theReader("PublicationDate"))

                If Not IsDBNull(theReader("Explanation")) Then .Explanation = CStr(theReader("Explanation"))
                If Not IsDBNull(theReader("DepreciationValue")) Then .DepreciationValue = CDbl(theReader("DepreciationValue"))
            End With
        End If

        getDepreciation_AssessmentIDFromServer = theDepreciation
		Finally
		If theReader IsNot Nothing Then theReader.Close()
		theConnection.Close()
		End Try



    End Function

End Class
