''' <summary>
''' Reads the groups that match a stories ID and a structure use ID from the local database. The
''' method opens its own connection and runs qryGetGroupByStoriesIDAndUseID with the two IDs. It
''' builds one TheGroup per row and closes the connection in Finally before returning the list,
''' which is empty when nothing matches.
''' </summary>
Public Class TheGroupDB

    Inherits DataAccess

    Shared Function getGroupByStoriesIDAndUseID(ByVal StoriesID As Integer, ByVal StructureUseID As Integer) As ArrayList

        Dim oGroups As New ArrayList
        Dim oCmd As OleDb.OleDbCommand
        Dim oDBConnection As New OleDb.OleDbConnection(ConnectionString("Local"))
        oDBConnection.Open()
        Try
        oCmd = New OleDb.OleDbCommand("qryGetGroupByStoriesIDAndUseID", oDBConnection)
        oCmd.CommandType = CommandType.StoredProcedure

        ' OLE DB matches these parameters by position, so StoriesID must stay first and
        ' StructureUseID second.
        Dim oParam1 As New OleDb.OleDbParameter
        oParam1.ParameterName = "StoriesID"
        oParam1.Value = StoriesID
        oCmd.Parameters.Add(oParam1)

        Dim oParam2 As New OleDb.OleDbParameter
        oParam2.ParameterName = "StructureUseID"
        oParam2.Value = StructureUseID
        oCmd.Parameters.Add(oParam2)

        Dim oDataReader As OleDb.OleDbDataReader
        oDataReader = oCmd.ExecuteReader()

        Dim oGroup As New TheGroup

        While oDataReader.Read

            ' A new object per row keeps the list entries distinct; a null GroupID or GroupName
            ' leaves 0 or Nothing.
            oGroup = New TheGroup
            With oGroup
                If (IsDBNull(oDataReader.Item("GroupID")) <> True) Then .GroupID = CInt(oDataReader.Item("GroupID"))
                If (IsDBNull(oDataReader.Item("GroupName")) <> True) Then .GroupName = CStr(oDataReader.Item("GroupName"))
            End With

            oGroups.Add(oGroup)

        End While

        oDataReader.Close()
        Finally
        oDBConnection.Close()
        End Try

        Return oGroups

    End Function

End Class
