' Loads foundation rows from the local OLE DB source, either all of them as an ArrayList of
' Foundation objects or a single one by ID. Both methods open a fresh connection from
' ConnectionString("Local"). Connection and reader sit in Using blocks, so both are disposed even
' when a read throws.
Imports System
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Data
Imports System.Data.OleDb


Public Class FoundationDB
    Inherits DataAccess

    Public Shared Function getAllFoundations() As ArrayList
        Dim FoundationsList As New ArrayList()
        Using conn As New OleDbConnection(ConnectionString("Local"))
        Dim cmd As OleDbCommand

        conn.Open()
        cmd = New OleDbCommand("qryGetAllFoundations", conn)
        cmd.CommandType = CommandType.TableDirect

        Using reader As OleDbDataReader = cmd.ExecuteReader()

        Dim Foundation As New Foundation()

        While reader.Read()

            Foundation = New Foundation()
            With Foundation
                If Not IsDbNull(reader("FoundationID")) Then .FoundationID = CType(reader("FoundationID"), Integer)
                If Not IsDbNull(reader("FoundationType")) Then .FoundationType = CType(reader("FoundationType"), String)
            End With

            FoundationsList.Add(Foundation)
        End While
        reader.Close()
        conn.Close()
        End Using
        End Using

        Return FoundationsList
    End Function

    Public Shared Function GetFoundationType(ByVal FoundationID As Integer) As Foundation

        ' An ID of 0 is looked up as 1. For example, passing 0 returns foundation 1, with
        ' FoundationID set to 1 from the row if that row exists.
        If FoundationID = 0 Then FoundationID = 1
        Dim Foundation As New Foundation
        Using conn As New OleDbConnection(ConnectionString("Local"))
        Dim cmd As OleDbCommand

        conn.Open()

        cmd = New OleDbCommand("qryGetFoundationType", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim param As OleDbParameter

        param = New OleDbParameter()
        param.ParameterName = "FoundationID"
        param.Value = FoundationID
        cmd.Parameters.Add(param)

        Using reader As OleDbDataReader = cmd.ExecuteReader()


        ' The same Foundation is filled on every row, so the last row's non-null values win and a
        ' null column keeps the earlier value. With no rows, the empty Foundation comes back.
        While reader.Read()

            With Foundation
                If Not IsDbNull(reader("FoundationID")) Then .FoundationID = CType(reader("FoundationID"), Integer)
                If Not IsDbNull(reader("FoundationType")) Then .FoundationType = CType(reader("FoundationType"), String)
            End With

        End While
        reader.Close()
        conn.Close()
        End Using
        End Using

        Return Foundation
    End Function

End Class
