Option Strict Off
Option Explicit On


''' <summary>
''' Reads and writes the default property values in the local Access database through stored
''' queries. The SQL lives in the database, so a renamed query or a changed parameter list there
''' breaks these methods at run time, not at compile time.
''' </summary>
Public Class DefaultValuesDB
       Inherits DataAccess
	
	''' <summary>
	''' Returns every row of qryGetAllPropertyDefaultValues as DefaultValues objects. With no
	''' rows the result is an empty collection, never Nothing, so callers can loop over it
	''' without a check.
	''' </summary>
	Public Shared Function getPropertyDefaultValues() As DefaultValuesCollection
           Dim aDefaultValuesCollection As New DefaultValuesCollection
		
		Dim aCommand As OleDb.OleDbCommand
		Dim aConnection As New OleDb.OleDbConnection
           aConnection = TheDataBaseConnection.getLocalDatabaseConnection()

           aCommand = New OleDb.OleDbCommand("qryGetAllPropertyDefaultValues", aConnection)
		aCommand.CommandType = CommandType.StoredProcedure
		

		' ExecuteReader needs an open connection, and this method never calls Open. It relies
		' on getLocalDatabaseConnection returning a connection that is already open.
		Dim theDataReader As OleDb.OleDbDataReader = aCommand.ExecuteReader()
           Dim theDefaultValuesColl As DefaultValuesCollection = New DefaultValuesCollection

           If theDataReader.HasRows = True Then
               While theDataReader.Read()
                   ' The reader is forward-only, so each DefaultValues has to take what it needs
                   ' from the current row before the next Read moves on.
                   Dim aDefaultValues As DefaultValues = New DefaultValues(theDataReader, "Local")
                   theDefaultValuesColl.add(aDefaultValues)
               End While
		End If
		theDataReader.Close()
           Return theDefaultValuesColl
	End Function
       ''' <summary>
       ''' Same shape as getPropertyDefaultValues but runs qryGetAllDefaultValues. The two differ
       ''' only in the query name, so a change to how rows are mapped belongs in both.
       ''' </summary>
       Public Shared Function getAllDefaultValues() As DefaultValuesCollection
           Dim aDefaultValuesCollection As New DefaultValuesCollection

           Dim aCommand As OleDb.OleDbCommand
           Dim aConnection As New OleDb.OleDbConnection
           aConnection = TheDataBaseConnection.getLocalDatabaseConnection()

           aCommand = New OleDb.OleDbCommand("qryGetAllDefaultValues", aConnection)
           aCommand.CommandType = CommandType.StoredProcedure


           ' As above, this relies on getLocalDatabaseConnection returning an open connection,
           ' since Open is never called here.
           Dim theDataReader As OleDb.OleDbDataReader = aCommand.ExecuteReader()
           Dim theDefaultValuesColl As DefaultValuesCollection = New DefaultValuesCollection

           If theDataReader.HasRows = True Then
               While theDataReader.Read()
                   Dim aDefaultValues As DefaultValues = New DefaultValues(theDataReader, "Local")
                   theDefaultValuesColl.add(aDefaultValues)
               End While
           End If
           theDataReader.Close()
           Return theDefaultValuesColl
       End Function
	''' <summary>
	''' Inserts one set of defaults through qryAddDefaultValues. The connection is opened and
	''' closed inside this method, so the caller supplies none.
	''' </summary>
	Public Shared Sub AddDefaultValues(ByVal saveDefault As DefaultValues)
		Dim aConnection As OleDb.OleDbConnection
           aConnection = New OleDb.OleDbConnection(ConnectionString("Local"))
		Dim aCommand As OleDb.OleDbCommand
		Dim NewParameter As OleDb.OleDbParameter
		
		aConnection.Open()
		aCommand = New OleDb.OleDbCommand("qryAddDefaultValues", aConnection)
           aCommand.CommandType = CommandType.StoredProcedure
		
		' OleDb binds stored-query parameters by position, not by name. The 23 parameters
		' below, from City first to LocalMultiplier last, must be added in the same order that
		' qryAddDefaultValues declares them. Swapping two blocks writes each value into the
		' other's column, or fails on a type mismatch.
		NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "City"
           NewParameter.Value = saveDefault.City
           aCommand.Parameters.Add(NewParameter)
		'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		NewParameter = Nothing

           NewParameter = New OleDb.OleDbParameter
           ' This parameter is named State but carries StateID. Only its position decides which
           ' column it fills, so the name is just a label. The same holds for County and CountyID
           ' below.
           NewParameter.ParameterName = "State"
           NewParameter.Value = saveDefault.StateID
           aCommand.Parameters.Add(NewParameter)
           'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
           NewParameter = Nothing

           NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "County"
           NewParameter.Value = saveDefault.CountyID
           aCommand.Parameters.Add(NewParameter)
           'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
           NewParameter = Nothing

           NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "Zip"
           NewParameter.Value = saveDefault.Zip
           aCommand.Parameters.Add(NewParameter)
           'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
           NewParameter = Nothing

           NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "NFIPCommunityID"
           NewParameter.Value = saveDefault.NFIPCommunityID
           aCommand.Parameters.Add(NewParameter)
           'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
           NewParameter = Nothing

           NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "NFIPCommunityName"
           NewParameter.Value = saveDefault.NFIPCommunityName
           aCommand.Parameters.Add(NewParameter)
           'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
           NewParameter = Nothing

           NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "Datum"
           NewParameter.Value = saveDefault.Datum
           aCommand.Parameters.Add(NewParameter)
           'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
           NewParameter = Nothing

           NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "YearOfConstruction"
           NewParameter.Value = saveDefault.YearOfConstruction
           aCommand.Parameters.Add(NewParameter)
           'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
           NewParameter = Nothing

           NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "DateDamagedOccurred"
           NewParameter.Value = saveDefault.DateDamagedOccurred
           aCommand.Parameters.Add(NewParameter)
           'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
           NewParameter = Nothing


		NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "CauseOfDamage"
           NewParameter.Value = saveDefault.CauseOfDamage
		aCommand.Parameters.Add(NewParameter)
		'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		NewParameter = Nothing

		NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "DurationOfFlood"
           NewParameter.Value = saveDefault.DurationOfFlood
		aCommand.Parameters.Add(NewParameter)
		'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		NewParameter = Nothing

		NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "DurationOfFloodUnit"
           NewParameter.Value = saveDefault.DurationOfFloodUnit
		aCommand.Parameters.Add(NewParameter)
		'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		NewParameter = Nothing
		
		NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "RegulatoryFloodway"
           NewParameter.Value = saveDefault.RegulatoryFloodway
           aCommand.Parameters.Add(NewParameter)
           'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
           NewParameter = Nothing


		NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "InspectedBy"
           NewParameter.Value = saveDefault.InspectedBy
		aCommand.Parameters.Add(NewParameter)
		'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		NewParameter = Nothing

		NewParameter = New OleDb.OleDbParameter
           ' InspectedPhone takes the InspectorsPhone property. As with the others, its place in
           ' the list, not its name, ties it to the query.
           NewParameter.ParameterName = "InspectedPhone"
           NewParameter.Value = saveDefault.InspectorsPhone
		aCommand.Parameters.Add(NewParameter)
		'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		NewParameter = Nothing

           NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "DateOfInspection"
           NewParameter.Value = saveDefault.DateOfInspection
           aCommand.Parameters.Add(NewParameter)
           'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
           NewParameter = Nothing

           NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "FirmPanelNumber"
           NewParameter.Value = saveDefault.FirmPanelNumber
           aCommand.Parameters.Add(NewParameter)
           'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
           NewParameter = Nothing

           NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "Suffix"
           NewParameter.Value = saveDefault.Suffix
           aCommand.Parameters.Add(NewParameter)
           'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
           NewParameter = Nothing

           NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "DateOfFirmPanel"
           NewParameter.Value = saveDefault.DateOfFirmPanel
           aCommand.Parameters.Add(NewParameter)
           'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
           NewParameter = Nothing

           NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "FirmZone"
           NewParameter.Value = saveDefault.FirmZone
           aCommand.Parameters.Add(NewParameter)
           'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
           NewParameter = Nothing

           NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "BFE"
           NewParameter.Value = saveDefault.BFE
           aCommand.Parameters.Add(NewParameter)
           'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
           NewParameter = Nothing

           NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "CommunityUse"
           NewParameter.Value = saveDefault.CommunityUse
           aCommand.Parameters.Add(NewParameter)
           'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
           NewParameter = Nothing

           ' LocalMultiplier is the 23rd and last parameter. A new field has to be added here and
           ' in the query at the matching position.
           NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "LocalMultiplier"
           NewParameter.Value = saveDefault.LocalMultiplier
           aCommand.Parameters.Add(NewParameter)

		' qryAddDefaultValues returns no rows. The reader exists only to run the action query,
		' and it is closed before the connection because a connection with an open reader
		' can't be used for anything else.
		Try
			Dim aReader As OleDb.OleDbDataReader = aCommand.ExecuteReader()
			aReader.Close()
		Finally
			aConnection.Close()
		End Try
		
	End Sub
	
	''' <summary>
	''' Writes the defaults back through qryUpdateDefaultValues. No key is passed, so which rows
	''' change is decided entirely inside the query.
	''' </summary>
	Public Shared Sub updDefaultValues(ByVal saveDefault As DefaultValues)
		Dim aConnection As OleDb.OleDbConnection
           aConnection = New OleDb.OleDbConnection(ConnectionString("Local"))
		Dim aCommand As OleDb.OleDbCommand
		Dim NewParameter As OleDb.OleDbParameter
		
		aConnection.Open()
		aCommand = New OleDb.OleDbCommand("qryUpdateDefaultValues", aConnection)
           aCommand.CommandType = CommandType.StoredProcedure

           ' This list matches AddDefaultValues item for item. It must follow the order
           ' qryUpdateDefaultValues declares, because OleDb binds by position.
           NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "City"
           NewParameter.Value = saveDefault.City
           aCommand.Parameters.Add(NewParameter)
           'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
           NewParameter = Nothing

           NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "State"
           NewParameter.Value = saveDefault.StateID
           aCommand.Parameters.Add(NewParameter)
           'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
           NewParameter = Nothing

           NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "County"
           NewParameter.Value = saveDefault.CountyID
           aCommand.Parameters.Add(NewParameter)
           'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
           NewParameter = Nothing

           NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "Zip"
           NewParameter.Value = saveDefault.Zip
           aCommand.Parameters.Add(NewParameter)
           'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
           NewParameter = Nothing

           NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "NFIPCommunityID"
           NewParameter.Value = saveDefault.NFIPCommunityID
           aCommand.Parameters.Add(NewParameter)
           'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
           NewParameter = Nothing

           NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "NFIPCommunityName"
           NewParameter.Value = saveDefault.NFIPCommunityName
           aCommand.Parameters.Add(NewParameter)
           'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
           NewParameter = Nothing

           NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "Datum"
           NewParameter.Value = saveDefault.Datum
           aCommand.Parameters.Add(NewParameter)
           'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
           NewParameter = Nothing

           NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "YearOfConstruction"
           NewParameter.Value = saveDefault.YearOfConstruction
           aCommand.Parameters.Add(NewParameter)
           'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
           NewParameter = Nothing

           NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "DateDamagedOccurred"
           NewParameter.Value = saveDefault.DateDamagedOccurred
           aCommand.Parameters.Add(NewParameter)
           'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
           NewParameter = Nothing

           NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "CauseOfDamage"
           NewParameter.Value = saveDefault.CauseOfDamage
           aCommand.Parameters.Add(NewParameter)
           'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
           NewParameter = Nothing

           NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "DurationOfFlood"
           NewParameter.Value = saveDefault.DurationOfFlood
           aCommand.Parameters.Add(NewParameter)
           'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
           NewParameter = Nothing

           NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "DurationOfFloodUnit"
           NewParameter.Value = saveDefault.DurationOfFloodUnit
           aCommand.Parameters.Add(NewParameter)
           'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
           NewParameter = Nothing

           NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "RegulatoryFloodway"
           NewParameter.Value = saveDefault.RegulatoryFloodway
           aCommand.Parameters.Add(NewParameter)
           'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
           NewParameter = Nothing

           NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "InspectedBy"
           NewParameter.Value = saveDefault.InspectedBy
           aCommand.Parameters.Add(NewParameter)
           'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
           NewParameter = Nothing

           NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "InspectedPhone"
           NewParameter.Value = saveDefault.InspectorsPhone
           aCommand.Parameters.Add(NewParameter)
           'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
           NewParameter = Nothing

           NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "DateOfInspection"
           NewParameter.Value = saveDefault.DateOfInspection
           aCommand.Parameters.Add(NewParameter)
           'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
           NewParameter = Nothing

           NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "FirmPanelNumber"
           NewParameter.Value = saveDefault.FirmPanelNumber
           aCommand.Parameters.Add(NewParameter)
           'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
           NewParameter = Nothing

           NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "Suffix"
           NewParameter.Value = saveDefault.Suffix
           aCommand.Parameters.Add(NewParameter)
           'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
           NewParameter = Nothing

           NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "DateOfFirmPanel"
           NewParameter.Value = saveDefault.DateOfFirmPanel
           aCommand.Parameters.Add(NewParameter)
           'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
           NewParameter = Nothing

           NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "FirmZone"
           NewParameter.Value = saveDefault.FirmZone
           aCommand.Parameters.Add(NewParameter)
           'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
           NewParameter = Nothing

           NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "BFE"
           NewParameter.Value = saveDefault.BFE
           aCommand.Parameters.Add(NewParameter)
           'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
           NewParameter = Nothing

           NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "CommunityUse"
           NewParameter.Value = saveDefault.CommunityUse
           aCommand.Parameters.Add(NewParameter)
           'UPGRADE_NOTE: Object NewParameter may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
           NewParameter = Nothing

           ' LocalMultiplier stays last here too. Adding a field means changing this list, the
           ' one in AddDefaultValues, and both queries together.
           NewParameter = New OleDb.OleDbParameter
           NewParameter.ParameterName = "LocalMultiplier"
           NewParameter.Value = saveDefault.LocalMultiplier
           aCommand.Parameters.Add(NewParameter)

		' As in AddDefaultValues, the reader only executes the update and is closed before the
		' connection.
		Try
			Dim aReader As OleDb.OleDbDataReader = aCommand.ExecuteReader()
			aReader.Close()
		Finally
			aConnection.Close()
		End Try
		
	End Sub

       ''' <summary>
       ''' Runs qryDelDefaultValues with no parameters, so the rows removed are set by the query
       ''' alone. Nothing in this method narrows the delete to one record.
       ''' </summary>
       Public Shared Sub deleteDefaultValues()
           Dim aConnection As OleDb.OleDbConnection
           aConnection = New OleDb.OleDbConnection(ConnectionString("Local"))
           Dim aCommand As OleDb.OleDbCommand

           aConnection.Open()
           aCommand = New OleDb.OleDbCommand("qryDelDefaultValues", aConnection)
           aCommand.CommandType = CommandType.StoredProcedure
           Try
               Dim aReader As OleDb.OleDbDataReader = aCommand.ExecuteReader()

               aReader.Close()
           Finally
               aConnection.Close()
           End Try

       End Sub
   End Class
