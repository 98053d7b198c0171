' Runs the stored OleDb queries behind AssignmentStatus against the local or the server database,
' picked by the key given to DataAccess.ConnectionString. Each method opens its own connection
' just before its Try block and closes it in Finally, so no connection or reader outlives a call
' or is shared between calls. Reads turn each result row into an AssignmentStatus through that
' class's reader constructor. A status change takes two steps on one database:
' qrySetStatusInactive for the old status ID, then a separate Make method that runs
' qrySetStatusActive for the new one. Further methods collect local statuses to send to the
' server, insert historic statuses locally and delete synced ones on the server.
Imports System.Data.OleDb
Public Class AssignmentStatusDB
    Inherits DataAccess

    ''' <summary>
    ''' The value "Client" selects the Local connection, and any other value, including "Server" or
    ''' Nothing, selects Server. The result is a new collection that is empty when the query returns
    ''' no rows.
    ''' </summary>
    Public Shared Function getAllStatuses_Assignment(ByVal AssignmentID As String, ByVal theDBType As String) As AssignmentStatusCollection
        Dim myDB As New AssignmentStatusCollection
        Dim theParameter As OleDbParameter
        Dim myCMD As OleDbCommand
        Dim myConn As OleDbConnection
        Dim myReader As OleDbDataReader
        Dim theString As String = ""

        If theDBType = "Client" Then
            theString = DataAccess.ConnectionString("Local")
        Else
            theString = DataAccess.ConnectionString("Server")
        End If
        myConn = New OleDbConnection(theString)

        ' Open sits before the Try, so if it throws, Finally does not run and no close is
        ' attempted. From here on, Finally closes the connection whether the query succeeds, fails
        ' or returns early.
        myConn.Open()
        Try
        myCMD = New OleDbCommand("qryGetAllStatus_Assignment", myConn)
        myCMD.CommandType = CommandType.StoredProcedure

        theParameter = New OleDbParameter
        theParameter.ParameterName = "AssignmentID"
        theParameter.Value = AssignmentID
        ' OleDb binds parameters by position, not by ParameterName, so the order of the
        ' Parameters.Add calls must match the parameter order of the stored query. The same holds
        ' for every command in this file.
        myCMD.Parameters.Add(theParameter)

        myReader = myCMD.ExecuteReader
        Dim theColl As New AssignmentStatusCollection
        If myReader.HasRows = True Then
            While myReader.Read
                ' The reader constructor copies the row the reader is on, so each object has to be
                ' built between one Read and the next.
                Dim theObj As New AssignmentStatus(myReader)
                theColl.add(theObj)
            End While
        End If
        Return theColl
        Finally
        ' myReader is still Nothing if ExecuteReader threw, hence the check before Close. Finally
        ' also runs after the Return above, once the collection is fully built.
        If myReader IsNot Nothing Then myReader.Close()
        myConn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Reads the active status from the Server database. Only the first row is used. With no row,
    ''' the caller gets the blank AssignmentStatus made at the top (AssignmentID Nothing, status ID
    ''' 0, IsActive False) rather than Nothing, so callers must test its fields.
    ''' </summary>
    Public Shared Function getActiveStatusServer(ByVal AssignmentID As String) As AssignmentStatus
        Dim theStatus As New AssignmentStatus
        Dim theParameter As OleDbParameter
        Dim myCMD As OleDbCommand
        Dim myConn As New OleDbConnection(DataAccess.ConnectionString("Server"))
        Dim myReader As OleDbDataReader

        myConn.Open()
        Try
        myCMD = New OleDbCommand("qryGetActiveStatus_Assignment", myConn)
        myCMD.CommandType = CommandType.StoredProcedure

        theParameter = New OleDbParameter
        theParameter.ParameterName = "AssignmentID"
        theParameter.Value = AssignmentID
        myCMD.Parameters.Add(theParameter)

        Dim theobj As New AssignmentStatus
        myReader = myCMD.ExecuteReader
        If myReader.Read Then
            theobj = New AssignmentStatus(myReader)
            theStatus = theobj
        End If


        Finally
        If myReader IsNot Nothing Then myReader.Close()
        myConn.Close()
        End Try

        Return theStatus
    End Function

    ''' <summary>
    ''' Same query and result rules as getActiveStatusServer, but against the Local database.
    ''' </summary>
    Public Shared Function getActiveStatus(ByVal AssignmentID As String) As AssignmentStatus
        Dim theStatus As New AssignmentStatus
        Dim theParameter As OleDbParameter
        Dim myCMD As OleDbCommand
        Dim myConn As New OleDbConnection(DataAccess.ConnectionString("Local"))
        Dim myReader As OleDbDataReader

        myConn.Open()
        Try
        myCMD = New OleDbCommand("qryGetActiveStatus_Assignment", myConn)
        myCMD.CommandType = CommandType.StoredProcedure

        theParameter = New OleDbParameter
        theParameter.ParameterName = "AssignmentID"
        theParameter.Value = AssignmentID
        myCMD.Parameters.Add(theParameter)

        Dim theobj As New AssignmentStatus
        myReader = myCMD.ExecuteReader
        If myReader.Read Then
            theobj = New AssignmentStatus(myReader)
            theStatus = theobj
        End If


        Finally
        If myReader IsNot Nothing Then myReader.Close()
        myConn.Close()
        End Try

        Return theStatus
    End Function

    ''' <summary>
    ''' Changes the active status on the Local database. It first runs qrySetStatusInactive with the
    ''' assignment and oldStatusID, and then MakeUpdate runs qrySetStatusActive with newStatusID and
    ''' theDate. For example, moving from status 2 to 3 runs the inactive query with 2 and then the
    ''' active query with 3. Each step opens and closes its own connection with no shared
    ''' transaction, so if MakeUpdate throws, the deactivation already done stays in place.
    ''' </summary>
    Public Shared Sub updateStatus(ByVal AssignmentID As String, _
                                         ByVal newStatusID As Integer, _
                                         ByVal oldStatusID As Integer, _
                                         ByVal theDate As Date, ByVal Active As Boolean)

        Dim theParameter As OleDbParameter
        Dim myCMD As OleDbCommand
        Dim myConn As OleDbConnection
        Dim myReader As OleDbDataReader

        myConn = New OleDbConnection(DataAccess.ConnectionString("Local"))
        myConn.Open()
        Try
        myCMD = New OleDbCommand("qrySetStatusInactive", myConn)
        myCMD.CommandType = CommandType.StoredProcedure


        theParameter = New OleDbParameter
        theParameter.ParameterName = "AssignmentID"
        theParameter.Value = AssignmentID
        myCMD.Parameters.Add(theParameter)

        theParameter = New OleDbParameter
        theParameter.ParameterName = "StatusID"
        theParameter.Value = oldStatusID
        myCMD.Parameters.Add(theParameter)


        ' Nothing is read from this reader: ExecuteReader only executes the query, and the reader
        ' is closed at once.
        myReader = myCMD.ExecuteReader
        myReader.Close()
        Finally
        myConn.Close()
        End Try
        ' Called after Finally, so the deactivation connection is already closed before MakeUpdate
        ' opens its own.
        AssignmentStatusDB.MakeUpdate(AssignmentID, newStatusID, oldStatusID, theDate, Active)


    End Sub

    ''' <summary>
    ''' Second step of updateStatus on the Local database; called alone, it runs only the activation
    ''' query. Parameters go in the order AssignmentID, StatusID, theDate to fill
    ''' qrySetStatusActive's positional slots.
    ''' </summary>
    Public Shared Sub MakeUpdate(ByVal AssignmentID As String, _
                                         ByVal newStatusID As Integer, _
                                         ByVal oldStatusID As Integer, _
                                         ByVal theDate As Date, ByVal Active As Boolean)
        Dim theParameter As OleDbParameter
        Dim myCMD As OleDbCommand
        Dim myConn As OleDbConnection
        Dim myReader As OleDbDataReader


        myConn = New OleDbConnection(DataAccess.ConnectionString("Local"))
        myConn.Open()
        Try
        myCMD = New OleDbCommand("qrySetStatusActive", myConn)
        myCMD.CommandType = CommandType.StoredProcedure

        theParameter = New OleDbParameter
        theParameter.ParameterName = "AssignmentID"
        theParameter.Value = AssignmentID
        myCMD.Parameters.Add(theParameter)

        theParameter = New OleDbParameter
        theParameter.ParameterName = "StatusID"
        theParameter.Value = newStatusID
        myCMD.Parameters.Add(theParameter)

        ' The date sent is the caller's theDate, passed as a Date value rather than as text.
        theParameter = New OleDbParameter
        theParameter.ParameterName = "theDate"
        theParameter.Value = theDate
        myCMD.Parameters.Add(theParameter)

        myReader = myCMD.ExecuteReader
        myReader.Close()
        Finally
        myConn.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Inserts a whole AssignmentStatus into the Local database through qryAddHistoricStatus,
    ''' passing AssignmentID, StatusID, StatusDate and Active in that order. Objects built by the
    ''' AssignmentStatus reader constructor carry IsActive False unless the caller sets it, and that
    ''' value is what fills the Active slot.
    ''' </summary>
    Public Shared Sub AddSynStatuses(ByVal theStatus As AssignmentStatus)

        Dim theParameter As OleDbParameter
        Dim myCMD As OleDbCommand
        Dim myConn As OleDbConnection
        Dim myReader As OleDbDataReader

        myConn = New OleDbConnection(DataAccess.ConnectionString("Local"))
        myConn.Open()
        Try
        myCMD = New OleDbCommand("qryAddHistoricStatus", myConn)
        myCMD.CommandType = CommandType.StoredProcedure

        theParameter = New OleDbParameter
        theParameter.ParameterName = "AssignmentID"
        theParameter.Value = theStatus.AssignmentID
        myCMD.Parameters.Add(theParameter)

        theParameter = New OleDbParameter
        theParameter.ParameterName = "StatusID"
        theParameter.Value = theStatus.AssignmentStatusID
        myCMD.Parameters.Add(theParameter)

        theParameter = New OleDbParameter
        theParameter.ParameterName = "StatusDate"
        theParameter.Value = theStatus.StatusDate
        myCMD.Parameters.Add(theParameter)

        theParameter = New OleDbParameter
        theParameter.ParameterName = "Active"
        theParameter.Value = theStatus.isActive
        myCMD.Parameters.Add(theParameter)


        myReader = myCMD.ExecuteReader
        myReader.Close()
        Finally
        myConn.Close()
        End Try

    End Sub


    ''' <summary>
    ''' Runs the same two steps as updateStatus, also on the Local connection, with the activation
    ''' done by MakeUpdateToLocal. As there, a failure in the second step leaves the first in place.
    ''' </summary>
    Public Shared Sub updateStatusToLocal(ByVal AssignmentID As String, _
                                         ByVal newStatusID As Integer, _
                                         ByVal oldStatusID As Integer, _
                                         ByVal theDate As Date, ByVal Active As Boolean)

        Dim theParameter As OleDbParameter
        Dim myCMD As OleDbCommand
        Dim myConn As OleDbConnection
        Dim myReader As OleDbDataReader

        myConn = New OleDbConnection(DataAccess.ConnectionString("Local"))
        myConn.Open()
        Try
        myCMD = New OleDbCommand("qrySetStatusInactive", myConn)
        myCMD.CommandType = CommandType.StoredProcedure


        theParameter = New OleDbParameter
        theParameter.ParameterName = "AssignmentID"
        theParameter.Value = AssignmentID
        myCMD.Parameters.Add(theParameter)

        theParameter = New OleDbParameter
        theParameter.ParameterName = "StatusID"
        theParameter.Value = oldStatusID
        myCMD.Parameters.Add(theParameter)


        myReader = myCMD.ExecuteReader
        myReader.Close()
        Finally
        myConn.Close()
        End Try
        AssignmentStatusDB.MakeUpdateToLocal(AssignmentID, newStatusID, oldStatusID, theDate, Active)


    End Sub

    ''' <summary>
    ''' Local activation step for updateStatusToLocal. It stamps the caller's theDate.
    ''' </summary>
    Public Shared Sub MakeUpdateToLocal(ByVal AssignmentID As String, _
                                         ByVal newStatusID As Integer, _
                                         ByVal oldStatusID As Integer, _
                                         ByVal theDate As Date, ByVal Active As Boolean)
        Dim theParameter As OleDbParameter
        Dim myCMD As OleDbCommand
        Dim myConn As OleDbConnection
        Dim myReader As OleDbDataReader


        ' Same database, query and parameter order as MakeUpdate, so both have the same effect for
        ' the same arguments.
        myConn = New OleDbConnection(DataAccess.ConnectionString("Local"))
        myConn.Open()
        Try
        myCMD = New OleDbCommand("qrySetStatusActive", myConn)
        myCMD.CommandType = CommandType.StoredProcedure

        theParameter = New OleDbParameter
        theParameter.ParameterName = "AssignmentID"
        theParameter.Value = AssignmentID
        myCMD.Parameters.Add(theParameter)

        theParameter = New OleDbParameter
        theParameter.ParameterName = "StatusID"
        theParameter.Value = newStatusID
        myCMD.Parameters.Add(theParameter)

        theParameter = New OleDbParameter
        theParameter.ParameterName = "theDate"
        theParameter.Value = theDate
        myCMD.Parameters.Add(theParameter)

        myReader = myCMD.ExecuteReader
        myReader.Close()
        Finally
        myConn.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Fixed to the Server database; otherwise the same as getAllStatuses_Assignment called with
    ''' any theDBType other than "Client".
    ''' </summary>
    Public Shared Function getAllStatuses_AssignmentFromServer(ByVal AssignmentID As String) As AssignmentStatusCollection
        Dim myDB As New AssignmentStatusCollection
        Dim theParameter As OleDbParameter
        Dim myCMD As OleDbCommand
        Dim myConn As New OleDbConnection(DataAccess.ConnectionString("Server"))
        Dim myReader As OleDbDataReader

        myConn.Open()
        Try
        myCMD = New OleDbCommand("qryGetAllStatus_Assignment", myConn)
        myCMD.CommandType = CommandType.StoredProcedure

        theParameter = New OleDbParameter
        theParameter.ParameterName = "AssignmentID"
        theParameter.Value = AssignmentID
        myCMD.Parameters.Add(theParameter)

        myReader = myCMD.ExecuteReader
        Dim theColl As New AssignmentStatusCollection
        If myReader.HasRows = True Then
            While myReader.Read
                Dim theObj As New AssignmentStatus(myReader)
                theColl.add(theObj)
            End While
        End If
        Return theColl
        Finally
        If myReader IsNot Nothing Then myReader.Close()
        myConn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Server counterpart of updateStatus. It deactivates oldStatusID and then calls
    ''' MakeUpdateToMyServer to activate newStatusID with theDate, each step on its own Server
    ''' connection, so the Local database is not touched.
    ''' </summary>
    Public Shared Sub updateStatusToMyServer(ByVal AssignmentID As String, _
                                        ByVal newStatusID As Integer, _
                                        ByVal oldStatusID As Integer, _
                                        ByVal theDate As Date, ByVal Active As Boolean)

        Dim theParameter As OleDbParameter
        Dim myCMD As OleDbCommand
        Dim myConn As OleDbConnection
        Dim myReader As OleDbDataReader

        myConn = New OleDbConnection(DataAccess.ConnectionString("Server"))
        myConn.Open()
        Try
        myCMD = New OleDbCommand("qrySetStatusInactive", myConn)
        myCMD.CommandType = CommandType.StoredProcedure


        theParameter = New OleDbParameter
        theParameter.ParameterName = "AssignmentID"
        theParameter.Value = AssignmentID
        myCMD.Parameters.Add(theParameter)

        theParameter = New OleDbParameter
        theParameter.ParameterName = "StatusID"
        theParameter.Value = oldStatusID
        myCMD.Parameters.Add(theParameter)


        myReader = myCMD.ExecuteReader
        myReader.Close()
        Finally
        myConn.Close()
        End Try
        AssignmentStatusDB.MakeUpdateToMyServer(AssignmentID, newStatusID, oldStatusID, theDate, Active)


    End Sub

    ''' <summary>
    ''' Server activation step. The date is the caller's theDate.
    ''' </summary>
    Public Shared Sub MakeUpdateToMyServer(ByVal AssignmentID As String, _
                                         ByVal newStatusID As Integer, _
                                         ByVal oldStatusID As Integer, _
                                         ByVal theDate As Date, ByVal Active As Boolean)
        Dim theParameter As OleDbParameter
        Dim myCMD As OleDbCommand
        Dim myConn As OleDbConnection
        Dim myReader As OleDbDataReader


        myConn = New OleDbConnection(DataAccess.ConnectionString("Server"))
        myConn.Open()
        Try
        myCMD = New OleDbCommand("qrySetStatusActive", myConn)
        myCMD.CommandType = CommandType.StoredProcedure

        theParameter = New OleDbParameter
        theParameter.ParameterName = "AssignmentID"
        theParameter.Value = AssignmentID
        myCMD.Parameters.Add(theParameter)

        theParameter = New OleDbParameter
        theParameter.ParameterName = "StatusID"
        theParameter.Value = newStatusID
        myCMD.Parameters.Add(theParameter)

        theParameter = New OleDbParameter
        theParameter.ParameterName = "theDate"
        theParameter.Value = theDate
        myCMD.Parameters.Add(theParameter)

        myReader = myCMD.ExecuteReader
        myReader.Close()
        Finally
        myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Takes no parameters: qryGetAllLocalStatusesToSendToServer itself decides which local rows
    ''' count as ready to send. Returns a new, possibly empty collection.
    ''' </summary>
    Public Shared Function getAllLocalStatusesToSendToServer() As AssignmentStatusCollection
        Dim myCollection As New AssignmentStatusCollection
        Dim myCMD As OleDbCommand
        Dim myConn As New OleDbConnection(DataAccess.ConnectionString("Local"))
        Dim myReader As OleDbDataReader

        myConn.Open()
        Try
        myCMD = New OleDbCommand("qryGetAllLocalStatusesToSendToServer", myConn)
        myCMD.CommandType = System.Data.CommandType.StoredProcedure
        myReader = myCMD.ExecuteReader
        Dim theColl As New AssignmentStatusCollection
        If myReader.HasRows = True Then
            While myReader.Read
                Dim theObj As New AssignmentStatus(myReader)
                theColl.add(theObj)

            End While
        End If
        Return theColl
        Finally
        If myReader IsNot Nothing Then myReader.Close()
        myConn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Runs qryDeleteSynStatus on the Server database for one assignment; the query decides which
    ''' rows it removes. As in the update steps, ExecuteReader only executes the command.
    ''' </summary>
    Public Shared Sub DeleteSynStatusFromMyServer(ByVal AssignmentID As String)
        Dim theParameter As OleDbParameter
        Dim myCMD As OleDbCommand
        Dim myConn As New OleDbConnection(DataAccess.ConnectionString("Server"))
        Dim myReader As OleDbDataReader


        myConn.Open()
        Try
        myCMD = New OleDbCommand("qryDeleteSynStatus", myConn)
        myCMD.CommandType = CommandType.StoredProcedure

        theParameter = New OleDbParameter
        theParameter.ParameterName = "AssignmentID"
        theParameter.Value = AssignmentID
        myCMD.Parameters.Add(theParameter)


        myReader = myCMD.ExecuteReader
        myReader.Close()
        Finally
        myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same as getActiveStatusServer: Server database, first row only, and a blank object when no
    ''' row matches.
    ''' </summary>
    Public Shared Function getActiveStatusFromServer(ByVal AssignmentID As String) As AssignmentStatus
        Dim theStatus As New AssignmentStatus
        Dim theParameter As OleDbParameter
        Dim myCMD As OleDbCommand
        Dim myConn As New OleDbConnection(DataAccess.ConnectionString("Server"))
        Dim myReader As OleDbDataReader

        myConn.Open()
        Try
        myCMD = New OleDbCommand("qryGetActiveStatus_Assignment", myConn)
        myCMD.CommandType = CommandType.StoredProcedure

        theParameter = New OleDbParameter
        theParameter.ParameterName = "AssignmentID"
        theParameter.Value = AssignmentID
        myCMD.Parameters.Add(theParameter)

        Dim theobj As New AssignmentStatus
        myReader = myCMD.ExecuteReader
        If myReader.Read Then
            theobj = New AssignmentStatus(myReader)
            theStatus = theobj
        End If


        Finally
        If myReader IsNot Nothing Then myReader.Close()
        myConn.Close()
        End Try

        Return theStatus
    End Function

    ''' <summary>
    ''' theDB goes straight to DataAccess.ConnectionString, so "Local" or "Server", the keys used
    ''' elsewhere in this file, pick those databases. Result rules match getActiveStatus: first row
    ''' only, and a blank object when there is none.
    ''' </summary>
    Public Shared Function getActiveStatusDefineDB(ByVal AssignmentID As String, ByVal theDB As String) As AssignmentStatus
        Dim theStatus As New AssignmentStatus
        Dim theParameter As OleDbParameter
        Dim myCMD As OleDbCommand
        Dim myConn As New OleDbConnection(DataAccess.ConnectionString(theDB))
        Dim myReader As OleDbDataReader

        myConn.Open()
        Try
        myCMD = New OleDbCommand("qryGetActiveStatus_Assignment", myConn)
        myCMD.CommandType = CommandType.StoredProcedure

        theParameter = New OleDbParameter
        theParameter.ParameterName = "AssignmentID"
        theParameter.Value = AssignmentID
        myCMD.Parameters.Add(theParameter)

        Dim theobj As New AssignmentStatus
        myReader = myCMD.ExecuteReader
        If myReader.Read Then
            theobj = New AssignmentStatus(myReader)
            theStatus = theobj
        End If


        Finally
        If myReader IsNot Nothing Then myReader.Close()
        myConn.Close()
        End Try

        Return theStatus
    End Function

End Class
