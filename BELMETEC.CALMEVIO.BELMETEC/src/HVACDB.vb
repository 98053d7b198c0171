' Loads HVAC rows from the local OLE DB source, either all of them as an ArrayList or a single one
' by ID. Each method opens its own connection and runs a named query. It copies non-null columns
' onto HVAC objects and closes the connection in a Finally block.
Imports System
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Data
Imports System.Data.OleDb


Public Class HVACDB
    Inherits DataAccess


    Public Shared Function getAllHVACs() As ArrayList
        Dim HVACsList As New ArrayList()
        Dim conn As New OleDbConnection(ConnectionString("Local"))
        Dim cmd As OleDbCommand

        conn.Open()
        Try
        cmd = New OleDbCommand("qryGetAllHVACs", conn)
        ' TableDirect opens the named object as a whole rowset, with no parameters.
        cmd.CommandType = CommandType.TableDirect

        Dim reader As OleDbDataReader
        reader = cmd.ExecuteReader()

        Dim HVAC As New HVAC()

        While reader.Read()

            HVAC = New HVAC()
            With HVAC
                If Not IsDbNull(reader("HVACID")) Then .HVACID = CType(reader("HVACID"), Integer)
                If Not IsDbNull(reader("HVACType")) Then .HVACType = CType(reader("HVACType"), String)
            End With

            HVACsList.Add(HVAC)
        End While
        reader.Close()
        Finally
        conn.Close()
        End Try

        Return HVACsList
    End Function

    Public Shared Function GetHVACType(ByVal HVACID As Integer) As HVAC

        ' IDs 0 and 1 are both looked up as 2. For example, HVACID 1 returns the row with ID 2, so
        ' callers see 2 in HVACID.
        If HVACID = 0 Or HVACID = 1 Then HVACID = 2
        Dim HVAC As New HVAC
        Dim conn As New OleDbConnection(ConnectionString("Local"))
        Dim cmd As OleDbCommand

        conn.Open()
        Try

        cmd = New OleDbCommand("qryGetHVACType", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim param As OleDbParameter

        param = New OleDbParameter()
        param.ParameterName = "HVACID"
        param.Value = HVACID
        cmd.Parameters.Add(param)

        Dim reader As OleDbDataReader
        reader = cmd.ExecuteReader()
        ' One HVAC is filled across all rows, so the last row's non-null values win. With no
        ' matching row, the result keeps ID 0 and a Nothing type.
        While reader.Read()

            With HVAC
                If Not IsDbNull(reader("HVACID")) Then .HVACID = CType(reader("HVACID"), Integer)
                If Not IsDbNull(reader("HVACType")) Then .HVACType = CType(reader("HVACType"), String)
            End With

        End While
        reader.Close()
        Finally
        conn.Close()
        End Try

        Return HVAC
    End Function

End Class
