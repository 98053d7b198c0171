' Builds the OleDb connection strings that data-access classes inherit, for a Jet database.
' Derived classes ask ConnectionString for "Local" or "Server". "Local" points at the database
' file under Utilities.getDataPath(), and "Server" takes its data source from DataBaseInfo.
Imports System.Data.OleDb

Public MustInherit Class DataAccess
    Private m_ConnectionString As String
    Private m_ServerConnectionString As String

    Protected Shared ReadOnly Property ConnectionString(ByVal theType As String) As String
        Get
            If theType = "MyServer" Then
                MsgBox("My Server Error")
            End If
            ' Any key other than "Server", including unknown ones, resolves to the local database
            ' file.
            Select Case theType
                Case "Local"
                    Return getConnectionString()
                Case "Server"
                    Return getServerConnectionString()
                Case Else
                    Return getConnectionString()
            End Select
        End Get
    End Property

    Public Shared Function getConnectionString() As String
        getConnectionString = "Provider=Microsoft.Jet.OleDb.4.0;Data Source=" & _
          Utilities.getDataPath() & "\dbSubstantialDamageEstimator.mdb"
    End Function

    Public Shared Function getServerConnectionString() As String
        Dim theDataBaseInfo As New DataBaseInfo
        theDataBaseInfo = DataBaseInfo.getDataBaseType()
        ' When DataBaseInfo.getDataBaseType returns Nothing, the server path is looked up through
        ' DataBaseInfoDB instead.
        If theDataBaseInfo Is Nothing Then
            theDataBaseInfo = DataBaseInfoDB.getDataBaseType()
        End If
        getServerConnectionString = "Provider=Microsoft.Jet.OleDb.4.0;Data Source=" & theDataBaseInfo.ServerConnectionString
    End Function


End Class
