' Runs qryGetHVACFactors with an HVAC ID and a selectedResType value, and maps each row to an
' HVACFactor in an HVACFactorCollection. Nested Try blocks close the reader first and then the
' connection, on success or failure. A failure in Open happens before either Try and propagates
' directly.
Imports System
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Data
Imports System.Data.OleDb


Public Class HVACFactorDB
    Inherits DataAccess

    Public Shared Function getHVACFactors(ByVal HVACID As Integer, ByVal selectedResType As Integer) As HVACFactorCollection
        Dim HVACFactorsList As New HVACFactorCollection()
        Dim conn As New OleDbConnection(ConnectionString("Local"))
        Dim cmd As OleDbCommand

        conn.Open()
        Try
        cmd = New OleDbCommand("qryGetHVACFactors", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim param As OleDbParameter

        param = New OleDbParameter()
        param.ParameterName = "HVACID"
        param.Value = HVACID
        cmd.Parameters.Add(param)

        ' OleDb binds parameters by position, so selectedResType must stay after HVACID to match
        ' the query.
        param = New OleDbParameter()
        param.ParameterName = "selectedResType"
        param.Value = selectedResType
        cmd.Parameters.Add(param)

        Dim reader As OleDbDataReader
        reader = cmd.ExecuteReader()
        Try


        While reader.Read()
            Dim HVACFactor As New HVACFactor()
            With HVACFactor
                ' Any null column leaves its field at the default: 0, 0.0 or Nothing.
                If Not IsDbNull(reader("HVACID")) Then .HVACID = CType(reader("HVACID"), Integer)
                If Not IsDbNull(reader("Percentage")) Then .Percentage = CDbl(reader("Percentage"))
                If Not IsDbNull(reader("DamageID")) Then .DamageID = CType(reader("DamageID"), Integer)
                If Not IsDbNull(reader("Damage")) Then .Damage = CType(reader("Damage"), String)
            End With
            HVACFactorsList.add(HVACFactor)
        End While
        Finally
            reader.Close()
        End Try
        Finally
            conn.Close()
        End Try

        Return HVACFactorsList

    End Function
End Class
