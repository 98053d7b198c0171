' Keeps one shared local and one shared server OLE DB connection for the whole process. Each
' getter creates its connection on first use, opens it if it is not already open, and returns the
' same object every time, so callers must not dispose it. CloseConnections closes whichever
' connections are open but keeps the objects, so a later getter call reopens them.
Imports BELMETEC.CALMEVIO.BELMETEC
Public Class TheDataBaseConnection

    Inherits DataAccess

    Private Shared theLocalConnection As OleDb.OleDbConnection
    Private Shared theServerConnection As OleDb.OleDbConnection

    Public Shared Function getLocalDatabaseConnection() As OleDb.OleDbConnection

        If (theLocalConnection Is Nothing) Then

            theLocalConnection = _
            New OleDb.OleDbConnection(ConnectionString("Local"))

        End If

        ' A connection in any other state, such as Closed after CloseConnections, falls through to
        ' Open below.
        If (theLocalConnection.State = ConnectionState.Open) Then

            Return theLocalConnection

        End If

        theLocalConnection.Open()

        Return theLocalConnection

    End Function

    Public Shared Function getServerDatabaseConnection() As OleDb.OleDbConnection

        If (theServerConnection Is Nothing) Then

            theServerConnection = _
            New OleDb.OleDbConnection(ConnectionString("Server"))

        End If

        If (theServerConnection.State = ConnectionState.Open) Then

            Return theServerConnection

        End If

        theServerConnection.Open()

        Return theServerConnection

    End Function

    Public Shared Sub CloseConnections()
        If Not (theLocalConnection Is Nothing) Then
            If theLocalConnection.State = ConnectionState.Open Then
                theLocalConnection.Close()
            End If
        End If

        If Not (theServerConnection Is Nothing) Then
            If theServerConnection.State = ConnectionState.Open Then
                theServerConnection.Close()
            End If
        End If
    End Sub

End Class
