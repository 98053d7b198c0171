' Reads and writes square shape rows through saved OLE DB queries. Each method pairs a query with
' a connection, fills parameters and maps reader rows onto SquareShape objects. Every method
' except AddSquareShapeToAssignmentServer takes TheType and picks the "_Property" query only when
' it equals "Property"; any other text, including Nothing, selects the "_Assessment" query.
' Single-row get, add, update and delete use ConnectionString("Local"). The two list readers
' gather shapes by a SquareFoot's SquareFootID, one locally and one on ConnectionString("Server").
' Columns that come back as DBNull are skipped, so those SquareShape properties keep their
' defaults.
Imports System.Data.OleDb

Public Class SquareShapeDB
	Inherits DataAccess

#Region "SquareShape Table Functions"

#Region "Get SquareShape"
	''' <summary>
	''' Returns a new SquareShape filled from the first row the query returns for SquareShapeID.
	''' When no row matches, the caller still gets an object rather than Nothing, with every
	''' property at its default.
	''' </summary>
	Public Shared Function getSquareShape(ByVal SquareShapeID As String, ByVal TheType As String) As SquareShape
		Dim Conn As New OleDbConnection(ConnectionString("Local"))
		Dim Cmd As OleDbCommand
		Dim P_ID As OleDbParameter
		Dim TheSquareShape As New SquareShape
		' The connection is opened before Try, so a failure to open raises without reaching
		' Finally. Once it is open, Finally closes it whether the query succeeds or throws.
		Conn.Open()
		Try

		Cmd = New OleDbCommand
		If TheType = "Property" Then
			Cmd.CommandText = "qryGetSquareShape_Property"
			Cmd.Connection = Conn
		Else
			Cmd.CommandText = "qryGetSquareShape_Assessment"
			Cmd.Connection = Conn
		End If
		Cmd.CommandType = CommandType.StoredProcedure

		' The OLE DB provider binds parameters by position, not by ParameterName, so each Add must
		' follow the order in which the saved query declares its parameters.
		P_ID = New OleDbParameter
		P_ID.ParameterName = "SquareShapeID"
		P_ID.Value = SquareShapeID
		Cmd.Parameters.Add(P_ID)

		Dim Read As OleDbDataReader = Cmd.ExecuteReader
		' Only the first row is read; any further rows for the same ID are ignored.
		If Read.Read() Then
			With TheSquareShape
				' Read(...) returns Object, so each assignment relies on implicit conversion to
				' the property's type; a column value that cannot convert raises
				' InvalidCastException.
				If (Not IsDBNull(Read("SquareShapeID"))) Then .SquareShapeID = Read("SquareShapeID")
				If (Not IsDBNull(Read("SquareFootID"))) Then .SquareFootID = Read("SquareFootID")
				If (Not IsDBNull(Read("Length"))) Then .Length = Read("Length")
				If (Not IsDBNull(Read("Width"))) Then .Width = Read("Width")
				If (Not IsDBNull(Read("Stories"))) Then .Stories = Read("Stories")
				If (Not IsDBNull(Read("Description"))) Then .Description = Read("Description")
			End With
		End If

		Read.Close()
		Finally
			Conn.Close()
		End Try
		getSquareShape = TheSquareShape
	End Function
#End Region

#Region "Add SquareShape"
	''' <summary>
	''' Inserts item through the add query chosen by TheType. The key is sent from
	''' item.SquareShapeID along with the other five values.
	''' </summary>
	Public Shared Sub addSquareShape(ByVal item As SquareShape, ByVal TheType As String)
		Dim Conn As New OleDbConnection(ConnectionString("Local"))
		Dim Cmd As OleDbCommand
		Dim P_ID As OleDbParameter
		Dim P_Footing As OleDbParameter
		Dim P_Length As OleDbParameter
		Dim P_Width As OleDbParameter
		Dim P_Stories As OleDbParameter
		Dim P_Description As OleDbParameter

		Conn.Open()
		Try

		Cmd = New OleDbCommand
		If TheType = "Property" Then
			Cmd.CommandText = "qryAddSquareShape_Property"
			Cmd.Connection = Conn
		Else
			Cmd.CommandText = "qryAddSquareShape_Assessment"
			Cmd.Connection = Conn
		End If
		Cmd.CommandType = CommandType.StoredProcedure

		' Six parameters go in the order SquareShapeID, SquareFootID, Length, Width, Stories,
		' Description. Because binding is positional, reordering these Adds would put values into
		' the wrong query parameters.
		P_ID = New OleDbParameter
		P_ID.ParameterName = "SquareShapeID"
		P_ID.Value = item.SquareShapeID
		Cmd.Parameters.Add(P_ID)

		P_Footing = New OleDbParameter
		P_Footing.ParameterName = "SquareFootID"
		P_Footing.Value = item.SquareFootID
		Cmd.Parameters.Add(P_Footing)

		P_Length = New OleDbParameter
		P_Length.ParameterName = "Length"
		P_Length.Value = item.Length
		Cmd.Parameters.Add(P_Length)

		P_Width = New OleDbParameter
		P_Width.ParameterName = "Width"
		P_Width.Value = item.Width
		Cmd.Parameters.Add(P_Width)

		P_Stories = New OleDbParameter
		P_Stories.ParameterName = "Stories"
		P_Stories.Value = item.Stories
		Cmd.Parameters.Add(P_Stories)

		P_Description = New OleDbParameter
		P_Description.ParameterName = "Description"
		P_Description.Value = item.Description
		Cmd.Parameters.Add(P_Description)

		'Execute the reader and exit the sub
		Dim Read As OleDbDataReader = Cmd.ExecuteReader
		' The reader exists only to execute the insert, and it is closed before Finally closes its
		' connection.
		Read.Close()
		Finally
			Conn.Close()
		End Try
		Exit Sub
	End Sub
#End Region

#Region "Update SquareShape"
	''' <summary>
	''' Updates the measurements and description of one shape by its ID. SquareFootID is not passed,
	''' so an update cannot move a shape to another footing.
	''' </summary>
	Public Shared Sub updSquareShape(ByVal SquareShapeID As String, ByVal Length As Double, ByVal Width As Double, ByVal Stories As Double, ByVal Description As String, ByVal TheType As String)
		Dim Conn As New OleDbConnection(ConnectionString("Local"))
		Dim Cmd As OleDbCommand
		Dim P_Length As OleDbParameter
		Dim P_Width As OleDbParameter
		Dim P_Stories As OleDbParameter
		Dim P_Description As OleDbParameter
		Dim P_ID As OleDbParameter

		Conn.Open()
		Try

		Cmd = New OleDbCommand
		If TheType = "Property" Then
			Cmd.CommandText = "qryUpdSquareShape_Property"
			Cmd.Connection = Conn
		Else
			Cmd.CommandText = "qryUpdSquareShape_Assessment"
			Cmd.Connection = Conn
		End If
		Cmd.CommandType = CommandType.StoredProcedure

		' Value parameters are added first and SquareShapeID last; since binding is positional,
		' this order must match the update query's parameter order.
		P_Length = New OleDbParameter
		P_Length.ParameterName = "Length"
		P_Length.Value = Length
		Cmd.Parameters.Add(P_Length)

		P_Width = New OleDbParameter
		P_Width.ParameterName = "Width"
		P_Width.Value = Width
		Cmd.Parameters.Add(P_Width)

		P_Stories = New OleDbParameter
		P_Stories.ParameterName = "Stories"
		P_Stories.Value = Stories
		Cmd.Parameters.Add(P_Stories)

		P_Description = New OleDbParameter
		P_Description.ParameterName = "Description"
		P_Description.Value = Description
		Cmd.Parameters.Add(P_Description)

		P_ID = New OleDbParameter
		P_ID.ParameterName = "SquareShapeID"
		P_ID.Value = SquareShapeID
		Cmd.Parameters.Add(P_ID)

		'Execute the reader and exit the sub
		Dim Read As OleDbDataReader = Cmd.ExecuteReader
		Read.Close()
		Finally
			Conn.Close()
		End Try
		Exit Sub
	End Sub
#End Region

#Region "Delete SquareShape"
	''' <summary>
	''' Deletes the shape with SquareShapeID through the delete query chosen by TheType. A missing
	''' ID raises nothing here, since nothing checks how many rows were affected.
	''' </summary>
	Public Shared Sub delSquareShape(ByVal SquareShapeID As String, ByVal TheType As String)
		Dim P_ID As OleDbParameter
		Dim Conn As New OleDbConnection(ConnectionString("Local"))
		Conn.Open()
		Dim Read As OleDbDataReader
		Try
		Dim Cmd = New OleDbCommand

		If TheType = "Property" Then
			Cmd.CommandText = "qryDelSquareShape_Property"
			Cmd.Connection = Conn
		Else
			Cmd.CommandText = "qryDelSquareShape_Assessment"
			Cmd.Connection = Conn
		End If
		Cmd.CommandType = CommandType.StoredProcedure
		P_ID = New OleDbParameter
		P_ID.ParameterName = "SquareShapeID"
		P_ID.Value = SquareShapeID
		Cmd.Parameters.Add(P_ID)
		' ExecuteReader runs the delete; the reader returns no rows and is kept only so that
		' Finally can close it.
		Read = Cmd.ExecuteReader
		Finally
			Conn.Close()
			If Read IsNot Nothing Then Read.Close()
		End Try
	End Sub
#End Region

#Region "Get All SquareShapes For Footing"

	''' <summary>
	''' Lists every shape whose SquareFootID equals the given SquareFoot's ID, creating one new
	''' SquareShape per row in the order the query returns them; an empty result gives an empty
	''' collection, not Nothing. SquareFoot must not be Nothing, because its ID is read before the
	''' query runs.
	''' </summary>
	Public Shared Function getAllSquareShapes(ByVal SquareFoot As SquareFoot, ByVal TheType As String) As SquareShapeCollection
		Dim TheSquareShapes As New SquareShapeCollection
		Dim P_SquareFootID As OleDbParameter
		Dim Conn As New OleDbConnection
		Dim Cmd As OleDbCommand
		Dim TheSquareShape As SquareShape
		Dim Read As OleDbDataReader

		' The connection comes from TheDataBaseConnection.getLocalDatabaseConnection and is
		' neither opened nor closed in this method; only the reader is closed, in Finally.
		Conn = TheDataBaseConnection.getLocalDatabaseConnection

		Cmd = New OleDbCommand
		If TheType = "Property" Then
			Cmd.CommandText = "qryGetAllSquareShapes_Property"
			Cmd.Connection = Conn
		Else
			Cmd.CommandText = "qryGetAllSquareShapes_Assessment"
			Cmd.Connection = Conn
		End If
		Cmd.CommandType = CommandType.StoredProcedure

		P_SquareFootID = New OleDbParameter
		P_SquareFootID.ParameterName = "SquareFootID"
		P_SquareFootID.Value = SquareFoot.SquareFootID
		Cmd.Parameters.Add(P_SquareFootID)

		Read = Cmd.ExecuteReader
		Try
		While Read.Read
			' A fresh object is needed for each row; reusing one instance would leave the
			' collection holding many references to the last row's values.
			TheSquareShape = New SquareShape
			With TheSquareShape
				If (Not IsDBNull(Read("SquareShapeID"))) Then .SquareShapeID = Read("SquareShapeID")
				If (Not IsDBNull(Read("SquareFootID"))) Then .SquareFootID = Read("SquareFootID")
				If (Not IsDBNull(Read("Length"))) Then .Length = Read("Length")
				If (Not IsDBNull(Read("Width"))) Then .Width = Read("Width")
				If (Not IsDBNull(Read("Stories"))) Then .Stories = Read("Stories")
				If (Not IsDBNull(Read("Description"))) Then .Description = Read("Description")
			End With
			TheSquareShapes.add(TheSquareShape)
		End While
		Finally
			Read.Close()
		End Try
		Return TheSquareShapes
	End Function
#End Region

#Region "Get All SquareShapes From Server"

	''' <summary>
	''' Uses the same query choice and row mapping as getAllSquareShapes, but against
	''' ConnectionString("Server"), with a connection this method opens and closes itself.
	''' </summary>
	Public Shared Function getAllSquareShapesFromServer(ByVal SquareFoot As SquareFoot, ByVal TheType As String) As SquareShapeCollection
		Dim TheSquareShapes As New SquareShapeCollection
		Dim P_SquareFootID As OleDbParameter
		Dim Conn As New OleDbConnection(ConnectionString("Server"))
		Dim Cmd As OleDbCommand
		Dim TheSquareShape As SquareShape
		Dim Read As OleDbDataReader

		Conn.Open()
		Try

		Cmd = New OleDbCommand
		If TheType = "Property" Then
			Cmd.CommandText = "qryGetAllSquareShapes_Property"
			Cmd.Connection = Conn
		Else
			Cmd.CommandText = "qryGetAllSquareShapes_Assessment"
			Cmd.Connection = Conn
		End If
		Cmd.CommandType = CommandType.StoredProcedure

		P_SquareFootID = New OleDbParameter
		P_SquareFootID.ParameterName = "SquareFootID"
		P_SquareFootID.Value = SquareFoot.SquareFootID
		Cmd.Parameters.Add(P_SquareFootID)

		Read = Cmd.ExecuteReader
		While Read.Read
			TheSquareShape = New SquareShape
			With TheSquareShape
				If (Not IsDBNull(Read("SquareShapeID"))) Then .SquareShapeID = Read("SquareShapeID")
				If (Not IsDBNull(Read("SquareFootID"))) Then .SquareFootID = Read("SquareFootID")
				If (Not IsDBNull(Read("Length"))) Then .Length = Read("Length")
				If (Not IsDBNull(Read("Width"))) Then .Width = Read("Width")
				If (Not IsDBNull(Read("Stories"))) Then .Stories = Read("Stories")
				If (Not IsDBNull(Read("Description"))) Then .Description = Read("Description")
			End With
			TheSquareShapes.add(TheSquareShape)
		End While
		Read.Close()
		Finally
			Conn.Close()
		End Try
		Return TheSquareShapes
	End Function
#End Region

	''' <summary>
	''' Inserts item into the server database using only the property add query, with no TheType
	''' choice; its parameter order is the same as in addSquareShape.
	''' </summary>
	Public Shared Sub AddSquareShapeToAssignmentServer(ByVal item As SquareShape)
		Dim Conn As New OleDbConnection(ConnectionString("Server"))
		Dim Cmd As OleDbCommand
		Dim P_ID As OleDbParameter
		Dim P_Footing As OleDbParameter
		Dim P_Length As OleDbParameter
		Dim P_Width As OleDbParameter
		Dim P_Stories As OleDbParameter
		Dim P_Description As OleDbParameter
		Conn.Open()
		Try

		Cmd = New OleDbCommand
		Cmd.CommandText = "qryAddSquareShape_Property"
		Cmd.Connection = Conn
		Cmd.CommandType = CommandType.StoredProcedure

		P_ID = New OleDbParameter
		P_ID.ParameterName = "SquareShapeID"
		P_ID.Value = item.SquareShapeID
		Cmd.Parameters.Add(P_ID)

		P_Footing = New OleDbParameter
		P_Footing.ParameterName = "SquareFootID"
		P_Footing.Value = item.SquareFootID
		Cmd.Parameters.Add(P_Footing)

		P_Length = New OleDbParameter
		P_Length.ParameterName = "Length"
		P_Length.Value = item.Length
		Cmd.Parameters.Add(P_Length)

		P_Width = New OleDbParameter
		P_Width.ParameterName = "Width"
		P_Width.Value = item.Width
		Cmd.Parameters.Add(P_Width)

		P_Stories = New OleDbParameter
		P_Stories.ParameterName = "Stories"
		P_Stories.Value = item.Stories
		Cmd.Parameters.Add(P_Stories)

		P_Description = New OleDbParameter
		P_Description.ParameterName = "Description"
		P_Description.Value = item.Description
		Cmd.Parameters.Add(P_Description)

		'Execute the reader and exit the sub
		Dim Read As OleDbDataReader = Cmd.ExecuteReader
		Read.Close()
		Finally
			Conn.Close()
		End Try
		Exit Sub
	End Sub

#End Region

End Class
