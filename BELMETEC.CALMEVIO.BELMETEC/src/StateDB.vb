' Reads state rows from the local database through saved OLE DB queries and maps them onto State
' objects, skipping DBNull columns. Each method opens its own connection from
' ConnectionString("Local") and closes it in Finally. The two lookups that return an ID share one
' rule: a found ID is kept only when it lies from 1 to 59; otherwise 60 is returned.
Imports System.Data.OleDb
Public Class StateDB
	Inherits DataAccess
#Region "State Table Functions"

#Region "Get State"
	''' <summary>
	''' Returns the first row for StateID, or a blank State with ID 0 when none matches.
	''' </summary>
	Public Shared Function getState(ByVal StateID As Integer) As State
		Dim Conn As New OleDbConnection(ConnectionString("Local"))
		Conn.Open()
		Dim TheState As New State
		Try
		Dim Cmd As New OleDbCommand("qryGetTheState", Conn)
		Cmd.CommandType = CommandType.StoredProcedure
		Dim P_StateID As New OleDbParameter
		P_StateID.ParameterName = "StateID"
		P_StateID.Value = StateID
		Cmd.Parameters.Add(P_StateID)
		Dim Read As OleDbDataReader = Cmd.ExecuteReader
		If Read.Read() Then
			With TheState
				If (Not IsDBNull(Read("StateID"))) Then .StateID = Read("StateID")
				If (Not IsDBNull(Read("StateAbb"))) Then .StateAbb = Read("StateAbb")
				If (Not IsDBNull(Read("State"))) Then .State = Read("State")
			End With
		End If
		Read.Close()
		Finally
		Conn.Close()
		End Try
		Return TheState
	End Function
#End Region

#Region "Get States"
	Public Shared Function getStates() As ArrayList
		Dim States As New ArrayList
		Dim Conn As New OleDbConnection(ConnectionString("Local"))
		Conn.Open()
		Try
		Dim Cmd As New OleDbCommand("qryGetAllStates", Conn)
		' With TableDirect, CommandText is taken as a table name, so qryGetAllStates is opened
		' whole, with no parameters, and rows come back in its order.
		Cmd.CommandType = CommandType.TableDirect
		Dim Read As OleDbDataReader = Cmd.ExecuteReader
		Dim TheStates As New State
		While Read.Read
			TheStates = New State
			With TheStates
				If (Not IsDBNull(Read("StateID"))) Then .StateID = Read("StateID")
				If (Not IsDBNull(Read("StateAbb"))) Then .StateAbb = Read("StateAbb")
				If (Not IsDBNull(Read("State"))) Then .State = Read("State")
			End With
			States.add(TheStates)
		End While
		Read.Close()
		Finally
		Conn.Close()
		End Try
		Return States
	End Function
#End Region

#Region "Get State ID - Returns state ID based on state name"
	''' <summary>
	''' Looks up a state by the given name and returns only its ID.
	''' </summary>
	Public Shared Function getState_Name(ByVal State As String) As String
		Dim Conn As New OleDbConnection(ConnectionString("Local"))
		Conn.Open()
		Dim TheState As New State
		Try
		Dim Cmd As New OleDbCommand("qryGetState_Name", Conn)
		Cmd.CommandType = CommandType.StoredProcedure
		Dim P_State As New OleDbParameter
		P_State.ParameterName = "State"
		P_State.Value = State
		Cmd.Parameters.Add(P_State)
		Dim Read As OleDbDataReader = Cmd.ExecuteReader
		If Read.Read() Then
			With TheState
				If (Not IsDBNull(Read("StateID"))) Then .StateID = Read("StateID")
				If (Not IsDBNull(Read("StateAbb"))) Then .StateAbb = Read("StateAbb")
				If (Not IsDBNull(Read("State"))) Then .State = Read("State")
			End With
		End If
		Read.Close()
		Finally
		Conn.Close()
		End Try

		Dim StateID As Integer = TheState.StateID
		' Examples: no matching row leaves StateID at 0, which gives 60; a found ID of 12 is
		' returned as 12; 75 also becomes 60.
		If StateID < 1 Or StateID > 59 Then StateID = 60
		Return StateID
	End Function
#End Region

#Region "Get State Abb - Returns state ID"
	''' <summary>
	''' Works the same way as getState_Name but runs qryGetState_Abb, passing the text as its State
	''' parameter.
	''' </summary>
	Public Shared Function getState_Abb(ByVal State As String) As String
		Dim Conn As New OleDbConnection(ConnectionString("Local"))
		Conn.Open()
		Dim TheState As New State
		Try
		Dim Cmd As New OleDbCommand("qryGetState_Abb", Conn)
		Cmd.CommandType = CommandType.StoredProcedure
		Dim P_State As New OleDbParameter
		P_State.ParameterName = "State"
		P_State.Value = State
		Cmd.Parameters.Add(P_State)
		Dim Read As OleDbDataReader = Cmd.ExecuteReader
		If Read.Read() Then
			With TheState
				If (Not IsDBNull(Read("StateID"))) Then .StateID = Read("StateID")
				If (Not IsDBNull(Read("StateAbb"))) Then .StateAbb = Read("StateAbb")
				If (Not IsDBNull(Read("State"))) Then .State = Read("State")
			End With
		End If
		Read.Close()
		Finally
		Conn.Close()
		End Try

		' Same rule as in getState_Name: 0, or any value above 59, returns 60.
		Dim StateID As Integer = TheState.StateID
		If StateID < 1 Or StateID > 59 Then StateID = 60
		Return StateID
	End Function
#End Region

#End Region

End Class
