' Runs the qryGetFoundationFactors query with a foundation ID and a selectedResType value, and
' turns each returned row into a FoundationFactor in a FoundationFactorCollection. The connection
' is opened before the Try, so a failure in Open propagates without a Close. Any later failure
' still reaches the Finally that closes the connection.
Imports System
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Data
Imports System.Data.OleDb


Public Class FoundationFactorDB
    Inherits DataAccess

    Public Shared Function getFoundationFactors(ByVal FoundationID As Integer, ByVal selectedResType As Integer) As FoundationFactorCollection
        Dim FoundationFactorsList As New FoundationFactorCollection()
        Dim conn As New OleDbConnection(ConnectionString("Local"))
        Dim cmd As OleDbCommand

        conn.Open()
        Try
        cmd = New OleDbCommand("qryGetFoundationFactors", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim param As OleDbParameter

        param = New OleDbParameter()
        param.ParameterName = "FoundationID"
        param.Value = FoundationID
        cmd.Parameters.Add(param)

        ' OleDb binds parameters by position, so this one must stay second, after FoundationID, to
        ' match the query.
        param = New OleDbParameter()
        param.ParameterName = "selectedResType"
        param.Value = selectedResType
        cmd.Parameters.Add(param)

        Dim reader As OleDbDataReader
        reader = cmd.ExecuteReader()


        While reader.Read()
            Dim FoundationFactor As New FoundationFactor()
            With FoundationFactor
                If Not IsDbNull(reader("FoundationID")) Then .FoundationID = CType(reader("FoundationID"), Integer)
                ' CDbl accepts any numeric column type here. A null Percentage leaves the field at
                ' 0.
                If Not IsDbNull(reader("Percentage")) Then .Percentage = CDbl(reader("Percentage"))
                If Not IsDbNull(reader("DamageID")) Then .DamageID = CType(reader("DamageID"), Integer)
                If Not IsDbNull(reader("Damage")) Then .Damage = CType(reader("Damage"), String)
            End With
            FoundationFactorsList.add(FoundationFactor)
        End While
        reader.Close()
        Finally
        conn.Close()
        End Try

        Return FoundationFactorsList

    End Function
End Class
