' Reads and writes refinement records by running named stored queries over OleDb. Each Shared
' method opens its own connection, runs one query and closes the connection in a Finally block.
' Most methods use the connection string keyed "Local". getRefinements_AssessmentIDFromServer and
' insertRefinementOnServer run the same queries against the "Server" key. Reader rows are mapped
' into Refinement objects through late-bound With blocks, and only non-null columns are copied.
' The class keeps no fields between calls.
Imports System.data.OleDb
Imports ICSharpCode.SharpZipLib.Zip


''' <summary>
''' Holds no instance state; every member is Shared and takes its connection strings from the
''' inherited ConnectionString lookup.
''' </summary>
Public Class RefinementDB
    Inherits DataAccess

    ''' <summary>
    ''' Returns every row the query yields for TypeID, filling only RefinementID, Refinement and
    ''' Units, so Quantity and UnitCost keep the Refinement defaults. An empty result gives an empty
    ''' collection, not Nothing.
    ''' </summary>
    Public Shared Function getRefinementsByTypeID(ByVal TypeID As Integer) As RefinementCollection
        Dim returnValue As New RefinementCollection
        Dim conn As OleDbConnection = New OleDbConnection(ConnectionString("Local"))
        ' Open comes before Try, so if it throws, the exception propagates and no Close is
        ' attempted. Once it succeeds, Finally closes the connection even when the query or a
        ' late-bound assignment throws.
        conn.Open()
        Try
        Dim myCommand As OleDbCommand = New OleDbCommand("qryAllGetRefinements", conn)
        myCommand.CommandType = CommandType.StoredProcedure
        Dim parameter2 As OleDbParameter = New OleDbParameter()
        parameter2.ParameterName = "TypeID"
        parameter2.Value = TypeID
        myCommand.Parameters.Add(parameter2)
        Dim myReader As OleDbDataReader = myCommand.ExecuteReader()
        While myReader.Read()
            ' Declared As Object, so the assignments in the With block are late bound: reader
            ' values are converted to the property types at run time, and a value that cannot
            ' convert throws there.
            Dim newRefinement As Object = New Refinement
            With newRefinement
                ' Each column is copied only when it is non-null, so a null leaves the property at
                ' whatever the Refinement constructor set.
                If Not IsDBNull(myReader("RefinementID")) Then .RefinementID = myReader("RefinementID")
                If Not IsDBNull(myReader("Refinement")) Then .Refinement = myReader("Refinement")
                If Not IsDBNull(myReader("Units")) Then .Units = myReader("Units")
            End With
            returnValue.add(newRefinement)
        End While
        myReader.Close()
        Finally
            conn.Close()
        End Try
        Return returnValue
    End Function

    ''' <summary>
    ''' Scans every row and keeps the last non-null TheRefinementID. Rows holding 4 then 7 give 7, a
    ''' null row leaves the earlier value in place, and no rows leave the initial 0.
    ''' </summary>
    Public Shared Function getRefinementID(ByVal RefinementName As String) As Integer
        Dim returnValue As Integer = 0
        Dim conn As OleDbConnection = New OleDbConnection(ConnectionString("Local"))
        conn.Open()
        Try
        Dim myCommand As OleDbCommand = New OleDbCommand("qryGetRefinementID", conn)
        myCommand.CommandType = CommandType.StoredProcedure
        Dim parameter2 As OleDbParameter = New OleDbParameter()
        parameter2.ParameterName = "RefinementName"
        parameter2.Value = RefinementName
        myCommand.Parameters.Add(parameter2)
        Dim myReader As OleDbDataReader = myCommand.ExecuteReader()
        While myReader.Read()
            If Not IsDBNull(myReader("TheRefinementID")) Then returnValue = CInt(myReader("TheRefinementID"))
        End While
        myReader.Close()
        Finally
            conn.Close()
        End Try
        Return returnValue
    End Function

    ''' <summary>
    ''' Runs qryAddAssessment_Refinement with the four values passed in; insertRefinementOnServer
    ''' sends the same parameter list to the same query on the Server connection.
    ''' </summary>
    Public Shared Sub updAssessment_Refinement(ByVal AssessmentID As String, ByVal RefinementID As Integer, ByVal Quantity As Double, ByVal Cost As Double)
        Dim conn As OleDbConnection = New OleDbConnection(ConnectionString("Local"))
        conn.Open()
        Try
        Dim myCommand As OleDbCommand = New OleDbCommand("qryAddAssessment_Refinement", conn)
        myCommand.CommandType = CommandType.StoredProcedure
            
        ' The OleDb provider matches parameters by position rather than by ParameterName, so these
        ' Add calls must stay in the order the stored query declares its parameters.
        Dim parameter1 As OleDbParameter = New OleDbParameter()
        parameter1.ParameterName = "AssessmentID"
        parameter1.Value = AssessmentID
        myCommand.Parameters.Add(parameter1)

        Dim parameter2 As OleDbParameter = New OleDbParameter()
        parameter2.ParameterName = "RefinementID"
        parameter2.Value = RefinementID
        myCommand.Parameters.Add(parameter2)

        Dim parameter3 As OleDbParameter = New OleDbParameter()
        parameter3.ParameterName = "Quantity"
        parameter3.Value = Quantity
        myCommand.Parameters.Add(parameter3)

        Dim parameter4 As OleDbParameter = New OleDbParameter()
        parameter4.ParameterName = "Cost"
        parameter4.Value = Cost
        myCommand.Parameters.Add(parameter4)

        ' ExecuteReader only runs the query here; nothing is read back, so the reader is closed at
        ' once.
        Dim myReader As OleDbDataReader = myCommand.ExecuteReader()
        myReader.Close()
        Finally
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same last-non-null-wins scan as getRefinementID, but through
    ''' qryGetRefinementID_RefinementName. A result of 0 means no row gave an ID.
    ''' </summary>
    Public Shared Function getRefinementID_RefinementName(ByVal RefinementName As String) As Integer
        Dim returnValue As Integer = 0
        Dim conn As OleDbConnection = New OleDbConnection(ConnectionString("Local"))
        conn.Open()
        Try
        Dim myCommand As OleDbCommand = New OleDbCommand("qryGetRefinementID_RefinementName", conn)
        myCommand.CommandType = CommandType.StoredProcedure

        Dim parameter1 As OleDbParameter = New OleDbParameter()
        parameter1.ParameterName = "RefinementName"
        parameter1.Value = RefinementName
        myCommand.Parameters.Add(parameter1)

        Dim myReader As OleDbDataReader = myCommand.ExecuteReader()
        While myReader.Read()
            If Not IsDBNull(myReader("TheRefinementID")) Then returnValue = CInt(myReader("TheRefinementID"))
        End While
        myReader.Close()
        Finally
            conn.Close()
        End Try
        Return returnValue
    End Function

    ''' <summary>
    ''' Returns a Refinement whose only values from the database are Quantity and UnitCost for the
    ''' RecordID and RefinementID pair. When no row matches, the freshly constructed Refinement
    ''' comes back rather than Nothing.
    ''' </summary>
    Public Shared Function getRefinement(ByVal RecordID As Integer, ByVal RefinementID As Integer) As Refinement
        Dim conn As OleDbConnection = New OleDbConnection(ConnectionString("Local"))
        conn.Open()
        Try
        Dim myCommand As OleDbCommand = New OleDbCommand("qryGetRefinementValues", conn)
        myCommand.CommandType = CommandType.StoredProcedure

        Dim parameter1 As OleDbParameter = New OleDbParameter()
        parameter1.ParameterName = "RecordID"
        parameter1.Value = RecordID
        myCommand.Parameters.Add(parameter1)

        Dim parameter2 As OleDbParameter = New OleDbParameter()
        parameter2.ParameterName = "RefinementID"
        parameter2.Value = RefinementID
        myCommand.Parameters.Add(parameter2)

        Dim myReader As OleDbDataReader = myCommand.ExecuteReader()
        Dim returnValue As New Refinement
        ' Only the first row is read; any further rows are dropped when the reader is closed.
        If myReader.Read() Then
            With returnValue
                If Not IsDBNull(myReader("Quantity")) Then .Quantity = CDbl(myReader("Quantity"))
                If Not IsDBNull(myReader("UnitCost")) Then .UnitCost = CDbl(myReader("UnitCost"))
            End With
        End If
        myReader.Close()
        ' Returning from inside Try still runs the Finally block, so the connection is closed
        ' after the value is taken.
        Return returnValue
        Finally
            conn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Runs qryDelAssessment_Refinement for one AssessmentID; which rows it removes is decided by
    ''' the stored query.
    ''' </summary>
    Public Shared Sub deleteAessment_Refinement(ByVal AssessmentID As String)
        Dim conn As OleDbConnection = New OleDbConnection(ConnectionString("Local"))
        conn.Open()
        Try
        Dim myCommand As OleDbCommand = New OleDbCommand("qryDelAssessment_Refinement", conn)
        myCommand.CommandType = CommandType.StoredProcedure
        Dim parameter2 As OleDbParameter = New OleDbParameter()
        parameter2.ParameterName = "AssessmentID"
        parameter2.Value = AssessmentID
        myCommand.Parameters.Add(parameter2)
        Dim myReader As OleDbDataReader = myCommand.ExecuteReader()
        myReader.Close()
        Finally
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same mapping as getRefinementsByTypeID, but keyed by GroupID through
    ''' qryGetRefinementsByGroupID.
    ''' </summary>
    Public Shared Function getRefinementsByGroupID(ByVal GroupID As Integer) As RefinementCollection
        Dim returnValue As New RefinementCollection

        Dim conn As OleDbConnection = New OleDbConnection(ConnectionString("Local"))
        conn.Open()
        Try
        Dim myCommand As OleDbCommand = New OleDbCommand("qryGetRefinementsByGroupID", conn)
        myCommand.CommandType = CommandType.StoredProcedure

        Dim parameter1 As OleDbParameter = New OleDbParameter()
        parameter1.ParameterName = "GroupID"
        parameter1.Value = GroupID
        myCommand.Parameters.Add(parameter1)

        Dim myReader As OleDbDataReader = myCommand.ExecuteReader()
        While myReader.Read()
            Dim newRefinement As Object = New Refinement
            With newRefinement
                If Not IsDBNull(myReader("RefinementID")) Then .RefinementID = myReader("RefinementID")
                If Not IsDBNull(myReader("Refinement")) Then .Refinement = myReader("Refinement")
                If Not IsDBNull(myReader("Units")) Then .Units = myReader("Units")
            End With
            returnValue.add(newRefinement)
        End While
        myReader.Close()
        Finally
            conn.Close()
        End Try

        Return returnValue
    End Function

    ''' <summary>
    ''' Runs the same stored query as getRefinementID_RefinementName but maps RefinementID,
    ''' Refinement and Units into an object instead of reading TheRefinementID.
    ''' </summary>
    Public Shared Function getRefinementID_RefinementNameOBJ(ByVal RefinementName As String) As Refinement
        Dim returnValue As New Refinement
        Dim conn As OleDbConnection = New OleDbConnection(ConnectionString("Local"))
        conn.Open()
        Try
        Dim myCommand As OleDbCommand = New OleDbCommand("qryGetRefinementID_RefinementName", conn)
        myCommand.CommandType = CommandType.StoredProcedure

        Dim parameter1 As OleDbParameter = New OleDbParameter()
        parameter1.ParameterName = "RefinementName"
        parameter1.Value = RefinementName
        myCommand.Parameters.Add(parameter1)

        Dim myReader As OleDbDataReader = myCommand.ExecuteReader()
        While myReader.Read()
            Dim newRefinement As Object = New Refinement
            With newRefinement
                If Not IsDBNull(myReader("RefinementID")) Then .RefinementID = myReader("RefinementID")
                If Not IsDBNull(myReader("Refinement")) Then .Refinement = myReader("Refinement")
                If Not IsDBNull(myReader("Units")) Then .Units = myReader("Units")
            End With
            ' The first row wins. The reader is closed here because Return leaves the loop and
            ' skips the close below.
            myReader.Close()
            Return newRefinement
        End While

        myReader.Close()
        Finally
            conn.Close()
        End Try


        ' Reached only when the query returned no rows, giving the empty Refinement created at the
        ' start.
        Return returnValue
    End Function

    ''' <summary>
    ''' Unlike the type and group readers, this also copies UnitCost and Quantity. It returns a
    ''' plain ArrayList whose items are Refinement objects held as Object, so callers must cast
    ''' them.
    ''' </summary>
    Public Shared Function getRefinements_AssessmentID(ByVal AssessmentID As String) As ArrayList
        Dim returnValue As New ArrayList

        Dim conn As OleDbConnection = New OleDbConnection(ConnectionString("Local"))
        conn.Open()
        Try
        Dim myCommand As OleDbCommand = New OleDbCommand("qryGetRefinements_AssessmentID", conn)
        myCommand.CommandType = CommandType.StoredProcedure

        Dim parameter1 As OleDbParameter = New OleDbParameter()
        parameter1.ParameterName = "AssessmentID"
        parameter1.Value = AssessmentID
        myCommand.Parameters.Add(parameter1)

        Dim myReader As OleDbDataReader = myCommand.ExecuteReader()
        While myReader.Read()
            Dim newRefinement As Object = New Refinement
            With newRefinement
                If Not IsDBNull(myReader("RefinementID")) Then .RefinementID = myReader("RefinementID")
                If Not IsDBNull(myReader("Refinement")) Then .Refinement = myReader("Refinement")
                If Not IsDBNull(myReader("Units")) Then .Units = myReader("Units")
                If Not IsDBNull(myReader("UnitCost")) Then .UnitCost = myReader("UnitCost")
                If Not IsDBNull(myReader("Quantity")) Then .Quantity = myReader("Quantity")
            End With
            returnValue.Add(newRefinement)
        End While
        myReader.Close()
        Finally
            conn.Close()
        End Try


        Return returnValue
    End Function

    ''' <summary>
    ''' Runs the same query and mapping as getRefinements_AssessmentID, but on the Server connection
    ''' string, and returns a RefinementCollection instead of an ArrayList.
    ''' </summary>
    Public Shared Function getRefinements_AssessmentIDFromServer( _
        ByVal AssessmentID As String) As RefinementCollection
        Dim returnValue As New RefinementCollection

        Dim conn As OleDbConnection = New OleDbConnection(ConnectionString("Server"))
        conn.Open()
        Try
        Dim myCommand As OleDbCommand = New OleDbCommand("qryGetRefinements_AssessmentID", conn)
        myCommand.CommandType = CommandType.StoredProcedure

        Dim parameter1 As OleDbParameter = New OleDbParameter()
        parameter1.ParameterName = "AssessmentID"
        parameter1.Value = AssessmentID
        myCommand.Parameters.Add(parameter1)

        Dim myReader As OleDbDataReader = myCommand.ExecuteReader()
        While myReader.Read()
            Dim newRefinement As Object = New Refinement
            With newRefinement
                If Not IsDBNull(myReader("RefinementID")) Then .RefinementID = myReader("RefinementID")
                If Not IsDBNull(myReader("Refinement")) Then .Refinement = myReader("Refinement")
                If Not IsDBNull(myReader("Units")) Then .Units = myReader("Units")
                If Not IsDBNull(myReader("UnitCost")) Then .UnitCost = myReader("UnitCost")
                If Not IsDBNull(myReader("Quantity")) Then .Quantity = myReader("Quantity")
            End With
            returnValue.add(newRefinement)
        End While
        myReader.Close()
        Finally
            conn.Close()
        End Try

        Return returnValue
    End Function

    ''' <summary>
    ''' Writes one assessment refinement on the Server connection from a Refinement object. A
    ''' Refinement read by either getRefinements_AssessmentID method carries RefinementID, Quantity
    ''' and UnitCost, which are all this method needs.
    ''' </summary>
    Public Shared Sub insertRefinementOnServer( _
        ByVal theRefinement As Refinement, _
        ByVal AssessmentID As String)
        Dim conn As OleDbConnection = New OleDbConnection(ConnectionString("Server"))
        conn.Open()
        Try
        Dim myCommand As OleDbCommand = New OleDbCommand("qryAddAssessment_Refinement", conn)
        myCommand.CommandType = CommandType.StoredProcedure

        ' Parameter order must match updAssessment_Refinement's order, since both feed the same
        ' stored query by position.
        Dim parameter1 As OleDbParameter = New OleDbParameter()
        parameter1.ParameterName = "AssessmentID"
        parameter1.Value = AssessmentID
        myCommand.Parameters.Add(parameter1)

        Dim parameter2 As OleDbParameter = New OleDbParameter()
        parameter2.ParameterName = "RefinementID"
        parameter2.Value = theRefinement.RefinementID
        myCommand.Parameters.Add(parameter2)

        Dim parameter3 As OleDbParameter = New OleDbParameter()
        parameter3.ParameterName = "Quantity"
        parameter3.Value = theRefinement.Quantity
        myCommand.Parameters.Add(parameter3)

        Dim parameter4 As OleDbParameter = New OleDbParameter()
        parameter4.ParameterName = "Cost"
        ' The Refinement's UnitCost is what the query receives as its Cost value.
        parameter4.Value = theRefinement.UnitCost
        myCommand.Parameters.Add(parameter4)

        Dim myReader As OleDbDataReader = myCommand.ExecuteReader()
        myReader.Close()
        Finally
            conn.Close()
        End Try
    End Sub
End Class
