' Holds one database identity record (ID, type, name and server connection string) and moves it
' between OLE DB stored queries and the rest of the program. DataBaseInfo is the value object, and
' its shared methods only forward to DataBaseInfoDB. DataBaseInfoDB runs a named stored query for
' each operation. Reads go through qryGetDataBaseInfo and build the result from the first row
' only; writes run a query, discard its reader, and SetDataBaseInfo then reads again so the caller
' gets the stored state. Each DataBaseInfoDB method that opens its own connection closes it in a
' Finally block, and DataBaseTypeCollection is an ArrayList-backed typed list of these objects.
Option Strict On

Imports System
Imports System.Data
Imports System.Data.SqlClient

''' <summary>
''' Plain holder: all four fields start as Nothing and change only through a property setter, the
''' copy constructor or the reader constructor.
''' </summary>
Public Class DataBaseInfo


    Private m_DataBaseID As String
    Private m_DataBaseType As String
    Private m_DataBaseName As String
    ''' <summary>
    ''' Nothing means no server connection string; the reader constructor turns an empty string into
    ''' Nothing, so callers need only one check.
    ''' </summary>
    Private m_ServerConnectionString As String

    Public Property DataBaseID() As String
        Get
            Return m_DataBaseID
        End Get
        Set(ByVal newValue As String)
            m_DataBaseID = newValue
        End Set
    End Property

    Public Property DataBaseType() As String
        Get
            Return m_DataBaseType
        End Get
        Set(ByVal newValue As String)
            m_DataBaseType = newValue
        End Set
    End Property

    Public Property DataBaseName() As String
        Get
            Return m_DataBaseName
        End Get
        Set(ByVal newValue As String)
            m_DataBaseName = newValue
        End Set
    End Property

    Public Property ServerConnectionString() As String
        Get
            Return m_ServerConnectionString
        End Get
        Set(ByVal newValue As String)
            m_ServerConnectionString = newValue
        End Set
    End Property

    '***********************************************************************************************
    '* Creates a DataBaseInfo object.  Use the properties to get/set the values
    Public Sub New()


    End Sub

    '* Creates a DataBaseInfo object.
    Public Sub New(ByVal DataBaseInfo As DataBaseInfo)

        ' Copies field by field, so later property changes on the source do not reach this object;
        ' passing Nothing throws NullReferenceException as soon as the first property is read.
        With DataBaseInfo

            m_DataBaseID = .DataBaseID
            m_DataBaseType = .DataBaseType
            m_DataBaseName = .DataBaseName
            m_ServerConnectionString = .ServerConnectionString

        End With

    End Sub

    '*  Creates a DataBaseInfo object from a DataReader.
    Public Sub New(ByVal reader As OleDb.OleDbDataReader)

        Dim tempDataBaseInfo As New DataBaseInfo()

        With tempDataBaseInfo

            ' Can see that we're not throwing exceptions for missing data.

            If Not IsDBNull(reader("DataBaseID")) Then m_DataBaseID = CStr(reader("DataBaseID"))

            ' Each column is looked up by name on the current row, so the reader must already be
            ' positioned by Read and expose all four names, or the indexer throws. A DBNull column
            ' leaves its field at Nothing, and CStr turns non-string column types into text.
            If Not IsDBNull(reader("DataBaseType")) Then m_DataBaseType = CStr(reader("DataBaseType"))

            If Not IsDBNull(reader("DataBaseName")) Then m_DataBaseName = CStr(reader("DataBaseName"))

            If Not IsDBNull(reader("ServerConnectionString")) Then m_ServerConnectionString = CStr(reader("ServerConnectionString"))
            Try
                ' If the ServerConnectionString column was DBNull the field is still Nothing and
                ' .Length throws; the Catch then leaves it Nothing. An empty string is also turned
                ' into Nothing, so "" becomes Nothing while "x" is kept.
                If m_ServerConnectionString.Length < 1 Then
                    m_ServerConnectionString = Nothing
                End If
            Catch ex As Exception
                m_ServerConnectionString = Nothing
            End Try
        End With

    End Sub

    ''' <summary>
    ''' DataBaseInfoDB.getDataBaseType never returns Nothing, so this copy never throws; when the
    ''' query yields no row the copy has every field Nothing.
    ''' </summary>
    Public Shared Function getDataBaseType() As DataBaseInfo

        getDataBaseType = New DataBaseInfo(DataBaseInfoDB.getDataBaseType)

    End Function


    ''' <summary>
    ''' Writes ID, type and name through qrySetDataBaseType and returns the record as read back
    ''' afterwards, not the values passed in.
    ''' </summary>
    Public Shared Function SetDataBaseInfo(ByVal theID As String, ByVal theType As String, ByVal DataBaseName As String) As DataBaseInfo

        ' Returns the DataBaseInfo table from database

        SetDataBaseInfo = DataBaseInfoDB.SetDataBaseInfo(theID, theType, DataBaseName)

    End Function

    ''' <summary>
    ''' Sends the same three values through qryUpdateDataBaseType but returns nothing, so a caller
    ''' that needs the stored record must call getDataBaseType afterwards.
    ''' </summary>
    Public Shared Sub updateDataBaseInfo(ByVal theID As String, ByVal theType As String, ByVal DataBaseName As String)

        DataBaseInfoDB.updateDataBaseInfo(theID, theType, DataBaseName)

    End Sub

End Class

' Typed collection for my DataBaseInfo objects.
Public Class DataBaseTypeCollection
    Inherits CollectionBase

    '* Creates a new collection.
    Public Sub New()

    End Sub

    '* Retrieves an item from the collection by index
    '* 
    Public Function item(ByVal index As Int32) As DataBaseInfo

        ' Index is zero-based, and an index out of range throws ArgumentOutOfRangeException from
        ' the inner ArrayList.
        Return CType(Me.InnerList.Item(index), DataBaseInfo)

    End Function

    '* Adds a new item to the collection
    '* 
    Public Function add(ByVal item As DataBaseInfo) As Int32

        ' Returns the zero-based position of the new item; duplicates and Nothing are stored as
        ' given.
        Return Me.InnerList.Add(item)

    End Function

End Class 'DataBaseTypeCollection

'* Static class, used for all DataBaseInfo-related database activivity
Public Class DataBaseInfoDB
    Inherits DataAccess

    ''' <summary>
    ''' Only the first row is read and any further rows are ignored. ExecuteReader needs an open
    ''' connection, so this relies on getLocalDatabaseConnection returning one already open.
    ''' </summary>
    Public Shared Function getDataBaseType() As DataBaseInfo

        Dim cmdGetDataBase As OleDb.OleDbCommand
        Dim cnn As OleDb.OleDbConnection = New OleDb.OleDbConnection()

        cnn = TheDataBaseConnection.getLocalDatabaseConnection()
        Dim readerGetDataBaseInfo As OleDb.OleDbDataReader
        Try


        cmdGetDataBase = New OleDb.OleDbCommand("qryGetDataBaseInfo", cnn)
        cmdGetDataBase.CommandType = CommandType.StoredProcedure

        Dim DataBaseInfoList As DataBaseInfo = New DataBaseInfo
        readerGetDataBaseInfo = cmdGetDataBase.ExecuteReader()

        ' Starts as an empty object so that a query with no rows still returns a non-Nothing
        ' result.
        Dim DataBaseType = New DataBaseInfo

        If readerGetDataBaseInfo.Read() Then
            DataBaseType = New DataBaseInfo(readerGetDataBaseInfo)
            DataBaseInfoList = DataBaseType
        End If

        Return DataBaseType
        Finally
        ' The reader is checked for Nothing because ExecuteReader may throw before it is assigned.
        If readerGetDataBaseInfo IsNot Nothing Then readerGetDataBaseInfo.Close()
        End Try

    End Function
    Public Shared Function SetDataBaseInfo(ByVal theID As String, ByVal theType As String, ByVal DataBaseName As String) As DataBaseInfo

        Dim cnn As OleDb.OleDbConnection
        ' Open runs before Try, so a failed Open throws straight to the caller without reaching
        ' the Finally.
        cnn = New OleDb.OleDbConnection(ConnectionString("Local"))
        cnn.Open()
        Try

        Dim cmdSetDataBaseInfo As OleDb.OleDbCommand

        cmdSetDataBaseInfo = New OleDb.OleDbCommand("qrySetDataBaseType", cnn)
        cmdSetDataBaseInfo.CommandType = CommandType.StoredProcedure

        ' OLE DB binds stored-query parameters by position, not by ParameterName, so these Add
        ' calls must follow the query's own order: theID, theType, DataBaseName.
        Dim paramtheID As New OleDb.OleDbParameter()
        paramtheID.ParameterName = "theID"
        paramtheID.Value = theID
        cmdSetDataBaseInfo.Parameters.Add(paramtheID)

        Dim paramTheType As New OleDb.OleDbParameter()
        paramTheType.ParameterName = "theType"
        paramTheType.Value = theType
        cmdSetDataBaseInfo.Parameters.Add(paramTheType)

        Dim paramTheDataBaseName As New OleDb.OleDbParameter()
        paramTheDataBaseName.ParameterName = "DataBaseName"
        paramTheDataBaseName.Value = DataBaseName
        cmdSetDataBaseInfo.Parameters.Add(paramTheDataBaseName)

        ' The returned rows are never read; closing the reader ends the command before the
        ' connection is closed.
        Dim SetreaderDataBaseInfo As OleDb.OleDbDataReader = cmdSetDataBaseInfo.ExecuteReader()

        SetreaderDataBaseInfo.Close()
        Finally
        cnn.Close()
        End Try
        ' Runs only after this connection has been closed and reads through
        ' getLocalDatabaseConnection, so the result is whatever qryGetDataBaseInfo returns there.
        Return getDataBaseType()
    End Function

    Public Shared Sub updateDataBaseInfo(ByVal theID As String, ByVal theType As String, ByVal DataBaseName As String)

        Dim cnn As OleDb.OleDbConnection
        cnn = New OleDb.OleDbConnection(ConnectionString("Local"))
        cnn.Open()
        Try

        Dim cmdUpdateDataBaseInfo As OleDb.OleDbCommand

        cmdUpdateDataBaseInfo = New OleDb.OleDbCommand("qryUpdateDataBaseType", cnn)
        cmdUpdateDataBaseInfo.CommandType = CommandType.StoredProcedure

        ' The order here is theType, DataBaseName, theID, unlike SetDataBaseInfo; because binding
        ' is positional it must match qryUpdateDataBaseType's parameter order.
        Dim paramTheType As New OleDb.OleDbParameter()
        paramTheType.ParameterName = "theType"
        paramTheType.Value = theType
        cmdUpdateDataBaseInfo.Parameters.Add(paramTheType)

        Dim paramTheDataBaseName As New OleDb.OleDbParameter()
        paramTheDataBaseName.ParameterName = "DataBaseName"
        paramTheDataBaseName.Value = DataBaseName
        cmdUpdateDataBaseInfo.Parameters.Add(paramTheDataBaseName)

        Dim paramtheID As New OleDb.OleDbParameter()
        paramtheID.ParameterName = "theID"
        paramtheID.Value = theID
        cmdUpdateDataBaseInfo.Parameters.Add(paramtheID)

        Dim updateDataBaseInfo As OleDb.OleDbDataReader = cmdUpdateDataBaseInfo.ExecuteReader()

        updateDataBaseInfo.Close()
        Finally
        cnn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only when qryGetDataBaseInfo on the "Server" connection yields a first row
    ''' whose DataBaseID is not DBNull. No row gives False. A failure to open or to run the query
    ''' throws instead of returning False.
    ''' </summary>
    Public Shared Function verifiyServerDB() As Boolean

        verifiyServerDB = True
        Dim cnn As OleDb.OleDbConnection

        cnn = New OleDb.OleDbConnection(ConnectionString("Server"))
        cnn.Open()
        Dim readerGetDataBaseInfo As OleDb.OleDbDataReader
        Dim DataBaseType = New DataBaseInfo
        Try

        Dim cmdGetDataBase As OleDb.OleDbCommand


        cmdGetDataBase = New OleDb.OleDbCommand("qryGetDataBaseInfo", cnn)
        cmdGetDataBase.CommandType = CommandType.StoredProcedure


        readerGetDataBaseInfo = cmdGetDataBase.ExecuteReader()

        ' Fills only ID, type and name; the server connection string is not read on this path.
        If readerGetDataBaseInfo.Read() Then
            With DataBaseType
                If Not IsDBNull(readerGetDataBaseInfo("DataBaseID")) Then .DataBaseID = CStr(readerGetDataBaseInfo("DataBaseID"))

                If Not IsDBNull(readerGetDataBaseInfo("DataBaseType")) Then .DataBaseType = CStr(readerGetDataBaseInfo("DataBaseType"))

                If Not IsDBNull(readerGetDataBaseInfo("DataBaseName")) Then .DataBaseName = CStr(readerGetDataBaseInfo("DataBaseName"))
            End With
        End If

        Finally
        If readerGetDataBaseInfo IsNot Nothing Then readerGetDataBaseInfo.Close()
        cnn.Close()
        End Try

        ' A row whose DataBaseID is DBNull leaves the property Nothing, so the result becomes
        ' False, just as when no row came back.
        If DataBaseType.DataBaseID Is Nothing Then
            verifiyServerDB = False
        End If

    End Function
    ''' <summary>
    ''' Stores theDBInfo's ServerConnectionString against its DataBaseID in the local database via
    ''' qrySetServerPath. Positional binding means ServerConnectionString must stay first and
    ''' DataBaseID second. A Nothing theDBInfo throws NullReferenceException.
    ''' </summary>
    Public Shared Sub setSeverPath(ByVal theDBInfo As DataBaseInfo)

        Dim cnnupdate As OleDb.OleDbConnection

        cnnupdate = New OleDb.OleDbConnection(ConnectionString("Local"))
        cnnupdate.Open()
        Try

        Dim cmdSetServerPath As OleDb.OleDbCommand

        cmdSetServerPath = New OleDb.OleDbCommand("qrySetServerPath", cnnupdate)
        cmdSetServerPath.CommandType = CommandType.StoredProcedure

        Dim paramDataBaseID As New OleDb.OleDbParameter()
        paramDataBaseID.ParameterName = "ServerConnectionString"
        paramDataBaseID.Value = theDBInfo.ServerConnectionString
        cmdSetServerPath.Parameters.Add(paramDataBaseID)


        Dim paramDBID As New OleDb.OleDbParameter()
        paramDBID.ParameterName = "DataBaseID"
        paramDBID.Value = theDBInfo.DataBaseID
        cmdSetServerPath.Parameters.Add(paramDBID)

        Dim readerSetServerPath As OleDb.OleDbDataReader = cmdSetServerPath.ExecuteReader()

        readerSetServerPath.Close()
        Finally
        cnnupdate.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Targets the database file at thePath instead of a configured connection string, and writes
    ''' theDBInfo's DataBaseID with the fixed type value "Server" through qrySetServerInfo.
    ''' </summary>
    Public Shared Sub setServerInfo(ByVal theDBInfo As DataBaseInfo, ByVal thePath As String)


        Dim cnnupdate As OleDb.OleDbConnection
        ' The provider is fixed in code, so thePath must name a file that this provider can open.
        cnnupdate = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OleDb.4.0;" & _
                            "Data Source=" & thePath)
        cnnupdate.Open()
        Try

        Dim cmdSetServerInfo As OleDb.OleDbCommand

        cmdSetServerInfo = New OleDb.OleDbCommand("qrySetServerInfo", cnnupdate)
        cmdSetServerInfo.CommandType = CommandType.StoredProcedure

        Dim paramDataBaseID As New OleDb.OleDbParameter()
        paramDataBaseID.ParameterName = "DataBaseID"
        paramDataBaseID.Value = theDBInfo.DataBaseID
        cmdSetServerInfo.Parameters.Add(paramDataBaseID)

        Dim paramDataBaseType As New OleDb.OleDbParameter()
        paramDataBaseType.ParameterName = "DataBaseType"
        paramDataBaseType.Value = "Server"
        cmdSetServerInfo.Parameters.Add(paramDataBaseType)

        Dim readerSetServerInfo As OleDb.OleDbDataReader = cmdSetServerInfo.ExecuteReader()

        readerSetServerInfo.Close()
        Finally
        cnnupdate.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Runs qryDeleteServerInfo on the file at thePath with no parameters, so which rows are
    ''' removed is decided entirely by that stored query.
    ''' </summary>
    Public Shared Sub deleteServerInfo(ByVal thePath As String)

        Dim cnnupdate As OleDb.OleDbConnection
        cnnupdate = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OleDb.4.0;" & _
               "Data Source=" & thePath)
        cnnupdate.Open()
        Try

        Dim cmddeleteServerInfo As OleDb.OleDbCommand

        cmddeleteServerInfo = New OleDb.OleDbCommand("qryDeleteServerInfo", cnnupdate)
        cmddeleteServerInfo.CommandType = CommandType.StoredProcedure


        Dim readerdeleteServerInfo As OleDb.OleDbDataReader = cmddeleteServerInfo.ExecuteReader()

        readerdeleteServerInfo.Close()
        Finally
        cnnupdate.Close()
        End Try
    End Sub
End Class
