''' <summary>
''' Reads superstructure records from the local database into SuperStructure objects. Each method
''' opens its own connection from the "Local" connection string and runs a named query. It copies
''' each non-null column into an object and closes the connection in a Finally block, so no
''' connection is shared between calls or handed to callers.
''' </summary>
Public Class SuperStructureDB

    Inherits DataAccess

    ''' <summary>
    ''' Returns one SuperStructure per row, in reader order. An empty result gives an empty list,
    ''' and a null column leaves that property at its default.
    ''' </summary>
    Shared Function getAllSuperStructures() As ArrayList

        Dim oSuperStructures As New ArrayList
        Dim oCmd As OleDb.OleDbCommand
        Dim oDBConnection As New OleDb.OleDbConnection(ConnectionString("Local"))
        ' Open runs before the Try, so if opening fails there is nothing for the Finally to close
        ' and the exception goes straight to the caller.
        oDBConnection.Open()
        Try
        oCmd = New OleDb.OleDbCommand("qryGetAllSuperStructures", oDBConnection)
        oCmd.CommandType = CommandType.TableDirect
        Dim oDataReader As OleDb.OleDbDataReader
        oDataReader = oCmd.ExecuteReader()

        Dim oSuperStructure As New SuperStructure

        While oDataReader.Read

            ' A fresh object is needed for each row; reusing one would make every list entry the
            ' same instance, holding the last row.
            oSuperStructure = New SuperStructure
            With oSuperStructure
                If (IsDBNull(oDataReader.Item("SuperStructureID")) <> True) Then .SuperStructureID = CInt(oDataReader.Item("SuperStructureID"))
                If (IsDBNull(oDataReader.Item("SuperStructureType")) <> True) Then .SuperStructureType = CStr(oDataReader.Item("SuperStructureType"))
            End With
            oSuperStructures.Add(oSuperStructure)
        End While

        oDataReader.Close()
        Finally
        oDBConnection.Close()
        End Try

        Return oSuperStructures

    End Function

    ''' <summary>
    ''' Looks up a single superstructure by ID. If the query returns no rows, the result is a new
    ''' SuperStructure with default fields. If it returns several rows, each one overwrites the same
    ''' object, so the last row wins.
    ''' </summary>
    Shared Function GetSuperstructureType(ByVal SuperstructureID As Integer) As SuperStructure

        ' IDs 0 and 1 are both queried as 2. For example, an argument of 1 returns the row for ID
        ' 2, and the result's SuperStructureID is 2, not 1.
        If SuperstructureID = 0 Or SuperstructureID = 1 Then
            SuperstructureID = 2
        End If

        Dim oSuperstructure As New SuperStructure
        Dim oCmd As OleDb.OleDbCommand
        Dim oDBConnection As New OleDb.OleDbConnection(ConnectionString("Local"))
        oDBConnection.Open()
        Try
        oCmd = New OleDb.OleDbCommand("qryGetSuperstructureType", oDBConnection)
        oCmd.CommandType = CommandType.StoredProcedure

        Dim oParam1 As New OleDb.OleDbParameter
        oParam1.ParameterName = "SuperstructureID"
        oParam1.Value = SuperstructureID
        oCmd.Parameters.Add(oParam1)

        Dim oDataReader As OleDb.OleDbDataReader
        oDataReader = oCmd.ExecuteReader()

        While oDataReader.Read

            With oSuperstructure
                If (IsDBNull(oDataReader.Item("SuperStructureID")) <> True) Then .SuperStructureID = CInt(oDataReader.Item("SuperStructureID"))
                If (IsDBNull(oDataReader.Item("SuperstructureType")) <> True) Then .SuperStructureType = CStr(oDataReader.Item("SuperStructureType"))
            End With

        End While

        oDataReader.Close()
        Finally
        oDBConnection.Close()
        End Try

        Return oSuperstructure

    End Function

End Class
