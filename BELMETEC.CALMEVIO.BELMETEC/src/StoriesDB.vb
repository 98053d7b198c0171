' Reads stories rows from the local database into Stories objects through saved OLE DB queries,
' skipping DBNull columns. Each method opens its own connection from ConnectionString("Local")
' inside a Using block, so the connection is disposed even when a read throws.
Imports System.Data.OleDB
Public Class StoriesDB
	Inherits DataAccess
#Region "Get All Storiess"
	Public Shared Function getStories() As ArrayList
		Dim storiess As New ArrayList
		Using Conn As New OleDbConnection(ConnectionString("Local"))
		Conn.Open()
		Dim Cmd As New OleDbCommand("qryGetAllStories", Conn)
		' TableDirect makes CommandText a table name, so the whole qryGetAllStories source is read
		' without parameters.
		Cmd.CommandType = CommandType.TableDirect
		Using Read As OleDbDataReader = Cmd.ExecuteReader
		Dim Stories As New Stories
		While Read.Read
			' A new object per row keeps each list entry distinct instead of many references to
			' one object.
			Stories = New Stories
			With Stories
				If (Not IsDBNull(Read("StoriesID"))) Then .StoriesID = Read("StoriesID")
				If (Not IsDBNull(Read("StoriesType"))) Then .StoriesType = Read("StoriesType")
			End With
			storiess.add(Stories)
		End While
		Read.Close()
		End Using
		Conn.Close()
		End Using
		Return storiess
	End Function
#End Region

#Region "Get Storiess"
	Public Shared Function getStories(ByVal StoriesID As Integer) As Stories
		Dim Stories As New Stories
		Using Conn As New OleDbConnection(ConnectionString("Local"))
		Conn.Open()
		Dim Cmd As New OleDbCommand("qryGetStories", Conn)
		Cmd.CommandType = CommandType.StoredProcedure
		Dim P_StoriesID As New OleDbParameter
		P_StoriesID.ParameterName = "StoriesID"
		P_StoriesID.Value = StoriesID
		Cmd.Parameters.Add(P_StoriesID)
		Dim Read As OleDbDataReader = Cmd.ExecuteReader
		' This is a While loop, not an If: every returned row overwrites the same object, so the
		' last row wins; with no rows, the ID stays 0.
		While Read.Read
			With Stories
				If (Not IsDBNull(Read("StoriesID"))) Then .StoriesID = Read("StoriesID")
				If (Not IsDBNull(Read("StoriesType"))) Then .StoriesType = Read("StoriesType")
			End With
		End While
		Read.Close()
		Conn.Close()
		End Using
		Return Stories
	End Function
#End Region

#Region "Get Stories DB Value from Stories Name"
	Public Shared Function getStories_Name(ByVal Stories As String) As Integer
		Using Conn As New OleDbConnection(ConnectionString("Local"))
		Conn.Open()
		Dim Cmd As New OleDbCommand("qryGetStories_Name", Conn)
		Cmd.CommandType = CommandType.StoredProcedure
		Dim P_stories As New OleDbParameter
		P_stories.ParameterName = "Stories"
		P_stories.Value = Stories
		Cmd.Parameters.Add(P_stories)
		Dim Read As OleDbDataReader = Cmd.ExecuteReader
		Dim theStories As New Stories
		If Read.Read() Then
			With theStories
				If (Not IsDBNull(Read("StoriesID"))) Then .StoriesID = Read("StoriesID")
				If (Not IsDBNull(Read("StoriesType"))) Then .StoriesType = Read("StoriesType")
			End With
		End If
		Read.Close()
		Conn.Close()
		Dim StoriesID As Integer = theStories.StoriesID
		' Only IDs 1 to 3 pass through; anything else, including 0 from a name with no match,
		' returns 6. For example, 2 gives 2, 0 gives 6 and 4 gives 6.
		If StoriesID < 1 Or StoriesID > 3 Then StoriesID = 6
		' Returning inside Using still disposes the connection.
		Return StoriesID
		End Using
	End Function
#End Region

End Class
