Imports System.IO
Imports BELMETEC.CALMEVIO.BELMETEC
Imports Xunit

''' <summary>
''' Test classes on the program's database join this collection: they share the exe-folder database
''' and the program's shared connection, so they run one at a time.
''' </summary>
<CollectionDefinition("Database")>
Public Class DatabaseCollection
End Class

''' <summary>
''' Class fixture: the program's database in its exe folder (Utilities.getDataPath;
''' My.Application.Info.DirectoryPath is the folder of the 001 assembly, which xunit may shadow-copy)
''' is made a fresh copy of the built one, a "Server" that is its own server, and is put back on Dispose.
''' Folder is a temp folder for other files.
''' </summary>
Public Class TestDatabase
    Implements IDisposable

    Public Const DbName As String = "dbSubstantialDamageEstimator.mdb"
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "zn" & Guid.NewGuid().ToString("N"))
    Private ReadOnly built As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, DbName)
    Private ReadOnly exeDb As String = Path.Combine(Path.GetDirectoryName(GetType(DataAccess).Assembly.Location), DbName)

    Public ReadOnly Property DataFile As String
        Get
            Return exeDb
        End Get
    End Property

    Public Sub New()
        Directory.CreateDirectory(Folder)
        If Not File.Exists(exeDb) Then File.Copy(built, exeDb)
        File.Copy(exeDb, Path.Combine(Folder, "exe.bak"))
        If Path.GetFullPath(built) <> Path.GetFullPath(exeDb) Then File.Copy(built, exeDb, True)
        Try
            Run(exeDb, "DELETE FROM tblDatabaseInfo; INSERT INTO tblDatabaseInfo (DataBaseID, DataBaseType, DataBaseName, ServerConnectionString) VALUES ('test', 'Server', 'Test', ?)", exeDb)
            Repoint()
        Catch
            Dispose()
            Throw
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Copy(Path.Combine(Folder, "exe.bak"), exeDb, True)
        Repoint()
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>The program keeps one shared local connection: close it and point it at the current data folder.</summary>
    Private Shared Sub Repoint()
        Dim cn = TheDataBaseConnection.getLocalDatabaseConnection()
        TheDataBaseConnection.CloseConnections()
        cn.ConnectionString = DataAccess.getConnectionString()
    End Sub

    ''' <summary>Runs SQL with `?` values on a database file and returns its rows.</summary>
    Public Shared Function Run(ByVal file As String, ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Using cn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & file)
            cn.Open()
            Dim cmd As New OleDbCommand(sql, cn)
            For Each v In values
                cmd.Parameters.AddWithValue("?", v)
            Next
            Dim dt As New DataTable()
            dt.Load(cmd.ExecuteReader())
            Return dt
        End Using
    End Function

End Class
