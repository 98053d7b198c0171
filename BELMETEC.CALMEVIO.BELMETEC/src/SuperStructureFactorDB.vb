''' <summary>
''' Loads the factor rows for one superstructure ID and one selected type from the local database
''' into a SuperStructureFactorCollection. It opens its own connection and passes both values as
''' parameters of the qryGetSuperStructureFactors procedure. The connection is closed in Finally
''' after the Return value is computed, so the caller gets fully read objects and no open
''' connection.
''' </summary>
Public Class SuperStructureFactorDB

    Inherits DataAccess

    Shared Function getSuperStructureFactors(ByVal SuperStructureID As Integer, ByVal selectedResType As Integer) As SuperStructureFactorCollection

        Dim oCmd As OleDb.OleDbCommand
        Dim oDBConnection As New OleDb.OleDbConnection(ConnectionString("Local"))
        oDBConnection.Open()
        Try
        oCmd = New OleDb.OleDbCommand("qryGetSuperStructureFactors", oDBConnection)
        oCmd.CommandType = CommandType.StoredProcedure

        ' OLE DB matches procedure parameters by position, not by name, so SuperStructureID must
        ' be added before selectedResType.
        Dim oParam1 As New OleDb.OleDbParameter
        oParam1.ParameterName = "SuperStructureID"
        oParam1.Value = SuperStructureID
        oCmd.Parameters.Add(oParam1)

        Dim oParam2 As New OleDb.OleDbParameter
        oParam2.ParameterName = "selectedResType"
        oParam2.Value = selectedResType
        oCmd.Parameters.Add(oParam2)

        Dim oDataReader As OleDb.OleDbDataReader
        oDataReader = oCmd.ExecuteReader()

        ' Declared as Object, so the property assignments below are late-bound and each column
        ' value is converted to the property's type at run time; a value that cannot convert
        ' raises an exception there.
        Dim oSuperStructureFactor As Object

        Dim oSuperStructureFactors As New SuperStructureFactorCollection

        While oDataReader.Read

            oSuperStructureFactor = New SuperStructureFactor
            With oSuperStructureFactor
                ' A null column leaves the property at its default: 0 for the numbers, Nothing for
                ' Damage.
                If (IsDBNull(oDataReader.Item("SuperStructureID")) <> True) Then .SuperStructureID = oDataReader.Item("SuperStructureID")
                If (IsDBNull(oDataReader.Item("Percentage")) <> True) Then .Percentage = oDataReader.Item("Percentage")
                If (IsDBNull(oDataReader.Item("DamageID")) <> True) Then .DamageID = oDataReader.Item("DamageID")
                If (IsDBNull(oDataReader.Item("Damage")) <> True) Then .Damage = oDataReader.Item("Damage")
            End With
            oSuperStructureFactors.add(oSuperStructureFactor)

        End While

        oDataReader.Close()

        Return oSuperStructureFactors
        Finally
        oDBConnection.Close()
        End Try

    End Function

End Class
