''' <summary>
''' Loads the longitude and latitude range for one state from the local database; LongLatCollection
''' is a typed list of LongLat over CollectionBase.
''' </summary>
Public Class LongLatCollection
    Inherits CollectionBase

    Public Function item(ByVal index As Integer) As LongLat
        Return CType(InnerList(index), LongLat)
    End Function

    Public Function add(ByVal item As LongLat) As Integer
        Return InnerList.Add(item)
    End Function

End Class
Public Class LongLatDB
    Inherits DataAccess


#Region " Get Methods "

    ''' <summary>
    ''' Runs qryGetLongLats with StateID and copies the first row into a new LongLat. When no row
    ''' matches, the LongLat comes back with every value at 0, not as Nothing.
    ''' </summary>
    Public Shared Function getLongLats(ByVal StateID As Integer) As LongLat

        Dim conn As New OleDb.OleDbConnection(ConnectionString("Local"))
        Dim reader As OleDb.OleDbDataReader = Nothing
        ' Open sits inside the Try, so a failed open still reaches the Finally, where the reader
        ' is still Nothing and only the connection is closed.
        Try
        conn.Open()

        Dim cmd As New OleDb.OleDbCommand("qryGetLongLats", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim State_ID As New OleDb.OleDbParameter
        State_ID.ParameterName = "StateID"
        State_ID.Value = StateID


        cmd.Parameters.Add(State_ID)
        reader = cmd.ExecuteReader
        Dim LongLat As New LongLat
        If reader.Read Then
            With LongLat
                ' A Null column leaves that bound at 0.
                If Not IsDBNull(reader.Item("LongMax")) Then .LongMax = reader.Item("LongMax")
                If Not IsDBNull(reader.Item("LongMin")) Then .LongMin = reader.Item("LongMin")
                If Not IsDBNull(reader.Item("LatMax")) Then .LatMax = reader.Item("LatMax")
                If Not IsDBNull(reader.Item("LatMin")) Then .LatMin = reader.Item("LatMin")
            End With
        End If
        Return LongLat
        Finally
            If reader IsNot Nothing Then reader.Close()
            conn.Close()
        End Try

    End Function

#End Region

End Class
