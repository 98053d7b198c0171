' Reads flood-way rows from the local OLE DB source into FloodWayType objects, either all rows as
' an ArrayList or a single row chosen by ID. Each call opens its own connection from
' ConnectionString("Local") and runs a named query. It copies non-null columns onto fresh objects,
' then closes the reader and the connection in a Finally block.
Imports System
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Data
Imports System.Data.OleDb


Public Class FloodWayTypeDB
    Inherits DataAccess


    Public Shared Function getAllFloodWayTypes() As ArrayList
        Dim FloodWayTypesList As New ArrayList()
        Dim conn As New OleDbConnection(ConnectionString("Local"))
        Dim cmd As OleDbCommand

        conn.Open()
        cmd = New OleDbCommand("qryGetAllFloodWayTypes", conn)
        ' TableDirect opens the named object as a whole rowset, so no parameters are sent and
        ' every row comes back.
        cmd.CommandType = CommandType.TableDirect

        Dim reader As OleDbDataReader = Nothing
        Try
        reader = cmd.ExecuteReader()

        Dim FloodWayType As New FloodWayType()

        While reader.Read()

            FloodWayType = New FloodWayType()
            With FloodWayType
                ' A null column leaves the field at its default: 0 for the ID, Nothing for the
                ' text.
                If Not IsDbNull(reader("FloodWayID")) Then .FloodWayID = CType(reader("FloodWayID"), Integer)
                If Not IsDbNull(reader("FloodWay")) Then .FloodWay = CType(reader("FloodWay"), String)
            End With

            FloodWayTypesList.Add(FloodWayType)
        End While
        Finally
            If reader IsNot Nothing Then reader.Close()
            conn.Close()
        End Try

        Return FloodWayTypesList
    End Function

    Public Shared Function getFloodWayType(ByVal FloodWayTypeID As Integer) As FloodWayType
        Dim FloodWayType As New FloodWayType
        Dim conn As New OleDbConnection(ConnectionString("Local"))
        Dim cmd As OleDbCommand

        conn.Open()

        cmd = New OleDbCommand("qryGetFloodWayType", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim param As OleDbParameter

        param = New OleDbParameter()
        param.ParameterName = "FloodWayID"
        param.Value = FloodWayTypeID
        cmd.Parameters.Add(param)

        Dim reader As OleDbDataReader = Nothing
        Try
        reader = cmd.ExecuteReader()
        Dim FloodWayTypes As New FloodWayType()

        ' If several rows match, each replaces the previous one, so the final row wins. With no
        ' rows the method returns a FloodWayType with ID 0 and FloodWay set to Nothing.
        While reader.Read()
            FloodWayType = New FloodWayType()
            With FloodWayType
                If Not IsDbNull(reader("FloodWayID")) Then .FloodWayID = CType(reader("FloodWayID"), Integer)
                If Not IsDbNull(reader("FloodWay")) Then .FloodWay = CType(reader("FloodWay"), String)
            End With
        End While
        Finally
            If reader IsNot Nothing Then reader.Close()
            conn.Close()
        End Try
        Return FloodWayType

    End Function

End Class
