' Runs the stored query qryGetSprinklerFactors on the local OLE DB database and builds a
' SprinklerFactorCollection directly, with one new SprinklerFactor per row. The sprinkler ID and
' the style ID are bound as two parameters. The reader and connection are closed explicitly and
' again when their Using blocks end.
Imports System.Data.OleDb

Public Class SprinklerFactorDB
    Inherits DataAccess

    Public Shared Function getSprinklerFactors(ByVal SprinklerID As Integer, ByVal StyleID As Integer) As SprinklerFactorCollection
        Dim itemList As New SprinklerFactorCollection()

        Using conn As New OleDbConnection(ConnectionString("Local"))
        conn.Open()
        Dim cmd As New OleDbCommand("qryGetSprinklerFactors", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim param As New OleDbParameter()
        param.ParameterName = "SprinklerID"
        param.Value = SprinklerID
        cmd.Parameters.Add(param)

        Dim param2 As New OleDbParameter()
        ' The style ID is sent under the name GroupID; because OLE DB binds by position, this must
        ' stay the second parameter added, after SprinklerID.
        param2.ParameterName = "GroupID"
        param2.Value = StyleID
        cmd.Parameters.Add(param2)


        Using reader As OleDbDataReader = cmd.ExecuteReader()
        While reader.Read()
            ' Declared As Object, so the property sets below are late-bound and each reader value
            ' is converted at run time; a value that can't convert to the property's type throws
            ' there.
            Dim item As Object = New SprinklerFactor()
            With item
                If Not IsDBNull(reader("SprinklerID")) Then .SprinklerID = reader("SprinklerID")
                If Not IsDBNull(reader("Percentage")) Then .Percentage = reader("Percentage")
                If Not IsDBNull(reader("DamageID")) Then .DamageID = reader("DamageID")
                If Not IsDBNull(reader("Damage")) Then .Damage = reader("Damage")
            End With

            itemList.add(item)
        End While
        reader.Close()
        End Using
        conn.Close()
        End Using

        Return itemList
    End Function

End Class
