''' <summary>
''' Inserts, reads and updates inspector records through named stored queries over OleDb. The insert
''' and the read each come as a local and a server pair that differ only in where the connection
''' comes from; the update goes to the local database only. Parameters are added in the order each
''' query expects, because OleDb binds them by position, not by name. Each method closes the
''' connection it uses in a Finally block, and all but the local read build that connection
''' themselves from ConnectionString. Reads copy at most the first matching row into a new
''' Inspector.
''' </summary>
Public Class InspectorDB
    Inherits DataAccess

#Region " Save Methods "

    ''' <summary>
    ''' Runs qryAddInspector on the local database with InspectorID, AssessmentID, InspectorName and
    ''' InspectorPhone in that order; moving any Add call would put values in the wrong columns even
    ''' though each parameter is named.
    ''' </summary>
    Public Shared Sub insertInspector(ByVal theInspector As Inspector)

        Dim conn As OleDb.OleDbConnection
        conn = New OleDb.OleDbConnection(ConnectionString("Local"))
        conn.Open()
        ' If Open throws there is nothing to close; from here on the Finally closes the connection
        ' even when the command throws.
        Try

        Dim cmd As New OleDb.OleDbCommand("qryAddInspector", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim InspectorID As New OleDb.OleDbParameter            'SAVE
        InspectorID.ParameterName = "InspectorID"
        InspectorID.Value = theInspector.InspectorID
        cmd.Parameters.Add(InspectorID)

        Dim AssessmentID As New OleDb.OleDbParameter
        AssessmentID.ParameterName = "AssessmentID"
        AssessmentID.Value = theInspector.AssessmentID
        cmd.Parameters.Add(AssessmentID)

        Dim InspectorName As New OleDb.OleDbParameter
        InspectorName.ParameterName = "InspectorName"
        InspectorName.Value = theInspector.InspectorName
        ' A Nothing name is sent as an empty string rather than Null, so an inspector without a
        ' name is stored with "".
        If InspectorName.Value Is Nothing Then
            InspectorName.Value = ""
        End If
        cmd.Parameters.Add(InspectorName)

        Dim InspectorPhone As New OleDb.OleDbParameter
        InspectorPhone.ParameterName = "InspectorPhone"
        InspectorPhone.Value = theInspector.InspectorPhoneNumber
        ' The same substitution applies to the phone, which is read from InspectorPhoneNumber but
        ' sent under the name InspectorPhone.
        If InspectorPhone.Value Is Nothing Then
            InspectorPhone.Value = ""
        End If
        cmd.Parameters.Add(InspectorPhone)


        ' ExecuteReader only runs the insert; no rows are read, and the reader is closed before
        ' the Finally closes the connection.
        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader
        reader.Close()

        Finally
            conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Same steps as insertInspector but against the Server connection string, so qryAddInspector
    ''' there must take the same parameters in the same order.
    ''' </summary>
    Public Shared Sub insertInspectorServer(ByVal theInspector As Inspector)
        Dim conn As OleDb.OleDbConnection
        conn = New OleDb.OleDbConnection(ConnectionString("Server"))
        conn.Open()
        Try

        Dim cmd As New OleDb.OleDbCommand("qryAddInspector", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim InspectorID As New OleDb.OleDbParameter            'SAVE
        InspectorID.ParameterName = "InspectorID"
        InspectorID.Value = theInspector.InspectorID
        cmd.Parameters.Add(InspectorID)

        Dim AssessmentID As New OleDb.OleDbParameter
        AssessmentID.ParameterName = "AssessmentID"
        AssessmentID.Value = theInspector.AssessmentID
        cmd.Parameters.Add(AssessmentID)

        Dim InspectorName As New OleDb.OleDbParameter
        InspectorName.ParameterName = "InspectorName"
        InspectorName.Value = theInspector.InspectorName
        If InspectorName.Value Is Nothing Then
            InspectorName.Value = ""
        End If
        cmd.Parameters.Add(InspectorName)

        Dim InspectorPhone As New OleDb.OleDbParameter
        InspectorPhone.ParameterName = "InspectorPhone"
        InspectorPhone.Value = theInspector.InspectorPhoneNumber
        If InspectorPhone.Value Is Nothing Then
            InspectorPhone.Value = ""
        End If
        cmd.Parameters.Add(InspectorPhone)


        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader
        reader.Close()

        Finally
            conn.Close()
        End Try
    End Sub

#End Region

#Region " Get By Methods "

    ''' <summary>
    ''' The connection comes from TheDataBaseConnection.getLocalDatabaseConnection rather than
    ''' ConnectionString, and this method does not call Open on it before executing.
    ''' </summary>
    Public Shared Function getInspector_AssessmentID(ByVal AssessmentID As String) As Inspector
        Dim conn As New OleDb.OleDbConnection
        conn = TheDataBaseConnection.getLocalDatabaseConnection()

        Dim cmd As New OleDb.OleDbCommand("qryGetInspector_AssessmentID", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim annid As New OleDb.OleDbParameter
        annid.ParameterName = "AssessmentID"
        annid.Value = AssessmentID
        cmd.Parameters.Add(annid)

        Dim reader As OleDb.OleDbDataReader = Nothing
        Try
        reader = cmd.ExecuteReader

        ' A new Inspector is returned even when no row matches, so a caller gets an object with
        ' default values, never Nothing, and cannot detect "not found" with a null check.
        Dim theInspector As New Inspector

        ' Only the first row is copied; any further rows for the same assessment are ignored.
        If reader.Read Then
            With theInspector
                ' Each column is copied only when it is not DBNull, so a Null in the database
                ' leaves that property at the Inspector's default.
                If Not IsDBNull(reader.Item("InspectorID")) Then
                    .InspectorID = reader.Item("InspectorID")
                End If
                If Not IsDBNull(reader.Item("AssessmentID")) Then
                    .AssessmentID = reader.Item("AssessmentID")
                End If
                If Not IsDBNull(reader.Item("InspectorName")) Then
                    .InspectorName = reader.Item("InspectorName")
                End If
                If Not IsDBNull(reader.Item("InspectorPhone")) Then
                    .InspectorPhoneNumber = reader.Item("InspectorPhone")
                End If

            End With
        End If

        ' Returning inside the Try still runs the Finally, which closes the reader first and then
        ' the connection.
        Return theInspector
        Finally
            If reader IsNot Nothing Then reader.Close()
            conn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Server counterpart of getInspector_AssessmentID: it builds and opens its own connection from
    ''' the Server string, then reads the first row the same way.
    ''' </summary>
    Public Shared Function getInspector_AssessmentIDFromServer(ByVal AssessmentID As String) As Inspector
        Dim conn As OleDb.OleDbConnection
        conn = New OleDb.OleDbConnection(ConnectionString("Server"))
        conn.Open()

        Dim cmd As New OleDb.OleDbCommand("qryGetInspector_AssessmentID", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim annid As New OleDb.OleDbParameter
        annid.ParameterName = "AssessmentID"
        annid.Value = AssessmentID
        cmd.Parameters.Add(annid)

        Dim reader As OleDb.OleDbDataReader = Nothing
        Try
        reader = cmd.ExecuteReader

        Dim theInspector As New Inspector

        If reader.Read Then
            With theInspector
                If Not IsDBNull(reader.Item("InspectorID")) Then
                    .InspectorID = reader.Item("InspectorID")
                End If
                If Not IsDBNull(reader.Item("AssessmentID")) Then
                    .AssessmentID = reader.Item("AssessmentID")
                End If
                If Not IsDBNull(reader.Item("InspectorName")) Then
                    .InspectorName = reader.Item("InspectorName")
                End If
                If Not IsDBNull(reader.Item("InspectorPhone")) Then
                    .InspectorPhoneNumber = reader.Item("InspectorPhone")
                End If

            End With
        End If

        Return theInspector
        Finally
            If reader IsNot Nothing Then reader.Close()
            conn.Close()
        End Try
    End Function


#End Region

#Region " Update Methods "

    ''' <summary>
    ''' Runs qryUpdInspector on the local database. InspectorID is added last, so under positional
    ''' binding it must be the query's last parameter; reordering these Add calls without changing
    ''' the query would mix up the name, phone and key.
    ''' </summary>
    Public Shared Function UpdateInspector(ByVal theInspector As Inspector)

        Dim conn As OleDb.OleDbConnection
        conn = New OleDb.OleDbConnection(ConnectionString("Local"))
        conn.Open()
        Try

        Dim cmd As New OleDb.OleDbCommand("qryUpdInspector", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim InspectorName As New OleDb.OleDbParameter
        InspectorName.ParameterName = "InspectorName"
        InspectorName.Value = theInspector.InspectorName
        If InspectorName.Value Is Nothing Then
            InspectorName.Value = ""
        End If
        cmd.Parameters.Add(InspectorName)

        Dim InspectorPhoneNumber As New OleDb.OleDbParameter
        ' Here the phone parameter is named InspectorPhoneNumber while the insert calls it
        ' InspectorPhone; with positional binding only its place in the list matters.
        InspectorPhoneNumber.ParameterName = "InspectorPhoneNumber"
        InspectorPhoneNumber.Value = theInspector.InspectorPhoneNumber
        If InspectorPhoneNumber.Value Is Nothing Then
            InspectorPhoneNumber.Value = ""
        End If
        cmd.Parameters.Add(InspectorPhoneNumber)

        Dim InspectorID As New OleDb.OleDbParameter
        InspectorID.ParameterName = "InspectorID"
        InspectorID.Value = theInspector.InspectorID
        cmd.Parameters.Add(InspectorID)

        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader

        ' The Inspector returned is newly created and not filled from the database, so it carries
        ' none of the values just written.
        Dim newInspector As New Inspector

        reader.Close()

        Return newInspector
        Finally
            conn.Close()
        End Try

    End Function

#End Region

End Class 'This class contains the Database modification, and saving methods for the specified object
