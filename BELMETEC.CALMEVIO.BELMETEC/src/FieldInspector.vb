' Holds one field inspector record and moves it between in-memory objects and OLE DB databases,
' reached either through DataAccess.ConnectionString with the keys "Local" and "Server" or through
' a Jet file path. FieldInspector carries six values, and each of its shared methods forwards in
' one line to the FieldInspectorDB method of the same name, so callers never handle connections.
' FieldInspectorDB opens a fresh connection per call and runs one saved query. For reads it hands
' each row to the FieldInspector reader constructor and gathers lists into a
' FieldInspectorCollection. No state is kept between calls, and each DB method closes its
' connection in a Finally block, so calls can be made in any order.
Imports System.Data.OleDb
Public Class FieldInspector


#Region "Variables"
    ''' <summary>
    ''' Backing fields stay Nothing, or False for m_Active, until set. The reader constructor leaves
    ''' a field at that default whenever its column is DBNull.
    ''' </summary>
    Private m_FieldInspectorID As String
    ''' <summary>
    ''' Passed on insert by addInspector and addInspectorLocal; none of the update methods in
    ''' FieldInspectorDB add it to their commands.
    ''' </summary>
    Private m_DataBaseID As String
    Private m_FieldInspectorName As String
    ''' <summary>
    ''' Kept and sent as a plain String; no insert or update method swaps a Nothing password for an
    ''' empty string, unlike PhoneNumber.
    ''' </summary>
    Private m_Password As String
    Private m_PhoneNumber As String
    ''' <summary>
    ''' Defaults to False, so a row whose Active column is DBNull produces an inspector that reads
    ''' as inactive.
    ''' </summary>
    Private m_Active As Boolean
#End Region 'variables

#Region "Properties"
    Public Property FieldInspectorID() As String
        Get
            Return m_FieldInspectorID
        End Get
        Set(ByVal Value As String)
            m_FieldInspectorID = Value
        End Set
    End Property

    Public Property DataBaseID() As String
        Get
            Return m_DataBaseID
        End Get
        Set(ByVal Value As String)
            m_DataBaseID = Value
        End Set
    End Property

    Public Property FieldInspectorName() As String
        Get
            Return m_FieldInspectorName
        End Get
        Set(ByVal Value As String)
            m_FieldInspectorName = Value
        End Set
    End Property

    Public Property Password() As String
        Get
            Return m_Password
        End Get
        Set(ByVal Value As String)
            m_Password = Value
        End Set
    End Property

    Public Property PhoneNumber() As String
        Get
            Return m_PhoneNumber
        End Get
        Set(ByVal Value As String)
            m_PhoneNumber = Value
        End Set
    End Property

    Public Property Active() As Boolean
        Get
            Return m_Active
        End Get
        Set(ByVal Value As Boolean)
            m_Active = Value
        End Set
    End Property
#End Region 'properties

#Region "Constructors"
    ''' <summary>
    ''' Leaves every field at its default. The single-row lookups in FieldInspectorDB return such an
    ''' instance when no row matches, so callers get an object rather than Nothing.
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Copies all six values field by field; Strings are immutable, so later changes to either
    ''' object's properties do not show in the other. Passing Nothing throws at the first member
    ''' access.
    ''' </summary>
    Public Sub New(ByVal FieldInspector As FieldInspector)
        With FieldInspector
            m_FieldInspectorID = .FieldInspectorID
            m_FieldInspectorName = .FieldInspectorName
            m_Active = .Active
            m_PhoneNumber = .PhoneNumber
            m_DataBaseID = .DataBaseID
            m_Password = .Password
        End With
    End Sub
    ''' <summary>
    ''' Builds the instance from the reader's current row, so the caller must already have called
    ''' Read and got True. Columns are looked up by name, so the query must return FieldInspectorID,
    ''' FieldInspectorName, Active, PhoneNumber, DataBaseID and Password. Each non-null value is
    ''' assigned to this instance's own fields with an implicit conversion from Object.
    ''' </summary>
    Public Sub New(ByVal MyReader As OleDbDataReader)
        With New FieldInspector
            ' the empty constructor
            ' FieldInspectorID
            If Not IsDBNull(MyReader("FieldInspectorID")) Then m_FieldInspectorID = MyReader("FieldInspectorID")
            ' FieldInspectorName
            If Not IsDBNull(MyReader("FieldInspectorName")) Then m_FieldInspectorName = MyReader("FieldInspectorName")
            ' this boolean could have the null value
            If Not IsDBNull(MyReader("Active")) Then m_Active = MyReader("Active")
            ' PhoneNumber
            If Not IsDBNull(MyReader("PhoneNumber")) Then m_PhoneNumber = MyReader("PhoneNumber")
            ' DataBaseID
            If Not IsDBNull(MyReader("DataBaseID")) Then m_DataBaseID = MyReader("DataBaseID")
            ' Password
            If Not IsDBNull(MyReader("Password")) Then m_Password = MyReader("Password")
        End With
    End Sub
#End Region 'constructors

#Region "Functions"
    ''' <summary>
    ''' Looks up the "Local" database; a missing ID gives an empty FieldInspector, not Nothing.
    ''' </summary>
    Public Shared Function getFieldInspector(ByVal InspectorID As String) As FieldInspector
        Return FieldInspectorDB.getFieldInspector(InspectorID)
    End Function

    ''' <summary>
    ''' Same lookup as getFieldInspector, but against the "Server" connection.
    ''' </summary>
    Public Shared Function getFieldInspectorFromServer(ByVal InspectorID As String) As FieldInspector
        Return FieldInspectorDB.getFieldInspectorFromServer(InspectorID)
    End Function

    Public Shared Function getAllInspectors() As FieldInspectorCollection
        Return FieldInspectorDB.getAllInspectors
    End Function

    ''' <summary>
    ''' Returns the rows of the active-inspectors query on "Local", as
    ''' FieldInspectorDB.getAllInspectorsLocal shows.
    ''' </summary>
    Public Shared Function getAllInspectorsLocal() As FieldInspectorCollection
        Return FieldInspectorDB.getAllInspectorsLocal
    End Function
    Public Shared Function getAllInspectorsFromMyServer() As FieldInspectorCollection
        Return FieldInspectorDB.getAllInspectorsFromMyServer
    End Function
    ''' <summary>
    ''' Writes to "Server" only; addInspectorLocal does the same against "Local", so keeping both
    ''' stores in step takes two calls.
    ''' </summary>
    Public Shared Sub addInspector(ByVal InspectorID As String, ByVal InspectorName As String, ByVal Active As Boolean, ByVal PhoneNumber As String, ByVal DataBaseID As String, ByVal Password As String)
        FieldInspectorDB.addInspector(InspectorID, InspectorName, Active, PhoneNumber, DataBaseID, Password)
    End Sub
    Public Shared Sub addInspectorLocal(ByVal InspectorID As String, ByVal InspectorName As String, ByVal Active As Boolean, ByVal PhoneNumber As String, ByVal DataBaseID As String, ByVal Password As String)
        FieldInspectorDB.addInspectorLocal(InspectorID, InspectorName, Active, PhoneNumber, DataBaseID, Password)
    End Sub
    Public Shared Sub updateInspector(ByVal InspectorID As String, ByVal InspectorName As String, ByVal Active As Boolean, ByVal PhoneNumber As String, ByVal DataBaseID As String, ByVal Password As String)
        FieldInspectorDB.updateInspector(InspectorID, InspectorName, Active, PhoneNumber, DataBaseID, Password)
    End Sub
    Public Shared Sub updateInspectorLocal(ByVal InspectorID As String, ByVal InspectorName As String, ByVal Active As Boolean, ByVal PhoneNumber As String, ByVal DataBaseID As String, ByVal Password As String)
        FieldInspectorDB.updateInspectorLocal(InspectorID, InspectorName, Active, PhoneNumber, DataBaseID, Password)
    End Sub
    ''' <summary>
    ''' Reads from the database file named by thePath instead of a configured connection string.
    ''' </summary>
    Public Shared Function getFieldInspectorFromServerDataBase(ByVal InspectorID As String, ByVal thePath As String) As FieldInspector
        Return FieldInspectorDB.getFieldInspectorFromServerDataBase(InspectorID, thePath)
    End Function
    Public Shared Sub updateInspectorToServerDataBase(ByVal InspectorID As String, ByVal InspectorName As String, ByVal Active As Boolean, ByVal PhoneNumber As String, ByVal Password As String)
        FieldInspectorDB.updateInspectorToServerDataBase(InspectorID, InspectorName, Active, PhoneNumber, Password)
    End Sub
    ''' <summary>
    ''' Deletes from "Local" only; this call does not touch the server copy.
    ''' </summary>
    Public Shared Sub RemoveInspector(ByVal InspectorID As String)
        FieldInspectorDB.RemoveInspector(InspectorID)
    End Sub
    Public Shared Function getAllInspectorsFromServerDataBase() As FieldInspectorCollection
        Return FieldInspectorDB.getAllInspectorsFromServerDataBase
    End Function
    Public Shared Function getAllInspectorsFromServerForServer() As FieldInspectorCollection
        Return FieldInspectorDB.getAllInspectorsFromServerForServer
    End Function
    Public Shared Function getAllActiveInspectors() As FieldInspectorCollection
        Return FieldInspectorDB.getAllActiveInspectors()
    End Function

#End Region 'functions

End Class

''' <summary>
''' Typed wrapper over CollectionBase. item casts the stored Object back to FieldInspector, and an
''' index outside 0 to Count-1 throws ArgumentOutOfRangeException from the inner ArrayList.
''' </summary>
Public Class FieldInspectorCollection
    Inherits CollectionBase

#Region "Functions"
    'item
    Public Function item(ByVal index As Integer) As FieldInspector
        Return CType(InnerList(index), FieldInspector)
    End Function

    'functions
    Public Function add(ByVal item As FieldInspector) As Integer
        ' Returns the zero-based slot of the new item, e.g. 0 for the first add and 2 for the
        ' third.
        Return InnerList.Add(item)
    End Function
#End Region 'functions

End Class

''' <summary>
''' Each method builds an OleDbCommand of type StoredProcedure naming a saved query. Open is called
''' before Try, so if Open fails the exception goes straight to the caller and there is nothing to
''' close. Once Open succeeds, Finally closes the connection even when the query throws.
''' </summary>
Public Class FieldInspectorDB
    Inherits DataAccess

#Region "Functions"
    Public Shared Function getFieldInspector(ByVal InspectorID As String) As FieldInspector
        Dim inspector As New FieldInspector
        Dim MyConnection As New OleDbConnection(DataAccess.ConnectionString("Local"))
        MyConnection.Open()
        Try

        ' qryGetFieldInspector is shared with getFieldInspectorFromServer and
        ' getFieldInspectorFromServerDataBase, so a change to its columns affects all three and
        ' the reader constructor.
        Dim MyCommand As New OleDbCommand("qryGetFieldInspector", MyConnection)
        MyCommand.CommandType = CommandType.StoredProcedure

        'parameters
        Dim parameter As OleDbParameter
        'inspector ID
        parameter = New OleDbParameter
        parameter.ParameterName = "InspectorID"
        parameter.Value = InspectorID
        MyCommand.Parameters.Add(parameter)

        ' Starts as an empty instance and is replaced only when Read returns True, so an unknown
        ' ID yields default fields instead of Nothing.
        Dim fieldInspectorTmp As New FieldInspector
        Dim returnedFieldInspector As New FieldInspector
        ' Using closes the reader before Finally closes the connection, also when building the
        ' object throws.
        Using MyReader As OleDbDataReader = MyCommand.ExecuteReader()
        ' Only the first matching row is read; any further rows are ignored.
        If MyReader.Read() = True Then
            returnedFieldInspector = New FieldInspector(MyReader)
            fieldInspectorTmp = returnedFieldInspector
        End If
        End Using
        ' The return value is fixed before Finally runs, so closing the connection cannot affect
        ' the object returned.
        Return fieldInspectorTmp
        Finally
            MyConnection.Close()
        End Try
    End Function
    ''' <summary>
    ''' Same steps as getFieldInspector on the "Server" connection, with the reader closed by an
    ''' explicit call instead of Using.
    ''' </summary>
    Public Shared Function getFieldInspectorFromServer(ByVal InspectorID As String) As FieldInspector
        Dim inspector As New FieldInspector
        Dim MyConnection As New OleDbConnection(DataAccess.ConnectionString("Server"))
        MyConnection.Open()
        Try

        Dim MyCommand As New OleDbCommand("qryGetFieldInspector", MyConnection)
        MyCommand.CommandType = CommandType.StoredProcedure

        'parameters
        Dim parameter As OleDbParameter
        'InspectorID
        parameter = New OleDbParameter
        parameter.ParameterName = "InspectorID"
        parameter.Value = InspectorID
        MyCommand.Parameters.Add(parameter)

        Dim fieldInspectorTmp As New FieldInspector
        Dim returnedFieldInspector As New FieldInspector
        Dim MyReader As OleDbDataReader = MyCommand.ExecuteReader()
        ' Only the first row is read, as in getFieldInspector.
        If MyReader.Read() = True Then
            returnedFieldInspector = New FieldInspector(MyReader)
            fieldInspectorTmp = returnedFieldInspector
        End If
        MyReader.Close()
        Return fieldInspectorTmp
        Finally
            MyConnection.Close()
        End Try
    End Function

    ''' <summary>
    ''' Reads every row of qryGetAllFieldInspectors from "Server" into a new collection. With no
    ''' rows the collection comes back empty, never Nothing.
    ''' </summary>
    Public Shared Function getAllInspectors() As FieldInspectorCollection
        Dim inspectors As New FieldInspectorCollection
        Dim MyConnection As New OleDbConnection(DataAccess.ConnectionString("Server"))
        MyConnection.Open()
        Try

        Dim MyCommand As New OleDbCommand("qryGetAllFieldInspectors", MyConnection)
        MyCommand.CommandType = CommandType.StoredProcedure

        Dim inspector As FieldInspector
        Dim returnedInspector As OleDbDataReader = MyCommand.ExecuteReader()
        Dim tmpInspectorCollection As New FieldInspectorCollection
        ' HasRows only skips the loop early; Read alone would also return False at once on an
        ' empty result.
        If returnedInspector.HasRows = True Then
            While returnedInspector.Read()
                ' Each row becomes a separate FieldInspector, so items in the collection share no
                ' state.
                inspector = New FieldInspector(returnedInspector)
                tmpInspectorCollection.add(inspector)
            End While
        End If
        returnedInspector.Close()
        Return tmpInspectorCollection
        Finally
            MyConnection.Close()
        End Try
    End Function
    ''' <summary>
    ''' Runs qryGetAllActiveFieldInspectors against "Local", so the list holds whatever that query
    ''' selects. getAllActiveInspectors runs the same query against "Server".
    ''' </summary>
    Public Shared Function getAllInspectorsLocal() As FieldInspectorCollection
        Dim inspectors As New FieldInspectorCollection
        Dim MyConnection As New OleDbConnection(DataAccess.ConnectionString("Local"))
        MyConnection.Open()
        Try

        Dim MyCommand As New OleDbCommand("qryGetAllActiveFieldInspectors", MyConnection)
        MyCommand.CommandType = CommandType.StoredProcedure

        Dim inspector As FieldInspector
        Dim returnedInspector As OleDbDataReader = MyCommand.ExecuteReader()
        Dim tmpInspectorCollection As New FieldInspectorCollection
        If returnedInspector.HasRows = True Then
            While returnedInspector.Read()
                inspector = New FieldInspector(returnedInspector)
                tmpInspectorCollection.add(inspector)
            End While
        End If
        returnedInspector.Close()
        Return tmpInspectorCollection
        Finally
            MyConnection.Close()
        End Try
    End Function
    ''' <summary>
    ''' Same query and connection key as getAllInspectors, so both return the same rows.
    ''' </summary>
    Public Shared Function getAllInspectorsFromMyServer() As FieldInspectorCollection
        Dim inspectors As New FieldInspectorCollection
        Dim MyConnection As New OleDbConnection(DataAccess.ConnectionString("Server"))
        MyConnection.Open()
        Try

        Dim MyCommand As New OleDbCommand("qryGetAllFieldInspectors", MyConnection)
        MyCommand.CommandType = CommandType.StoredProcedure

        Dim inspector As FieldInspector
        Dim returnedInspector As OleDbDataReader = MyCommand.ExecuteReader()
        Dim tmpInspectorCollection As New FieldInspectorCollection
        If returnedInspector.HasRows = True Then
            While returnedInspector.Read()
                inspector = New FieldInspector(returnedInspector)
                tmpInspectorCollection.add(inspector)
            End While
        End If
        returnedInspector.Close()
        Return tmpInspectorCollection
        Finally
            MyConnection.Close()
        End Try
    End Function
    ''' <summary>
    ''' Inserts through qryAddFieldInspector on "Server". Parameters are added in the order
    ''' InspectorID, DataBaseID, InspectorName, Password, PhoneNumber. OLE DB binds them by position
    ''' rather than by ParameterName, so the Add order must match the query's parameter order.
    ''' </summary>
    Public Shared Sub addInspector(ByVal InspectorID As String, ByVal InspectorName As String, ByVal Active As Boolean, ByVal PhoneNumber As String, ByVal DataBaseID As String, ByVal Password As String)
        Dim MyConnection As New OleDbConnection(DataAccess.ConnectionString("Server"))
        MyConnection.Open()
        Try

        Dim MyCommand As New OleDbCommand("qryAddFieldInspector", MyConnection)
        MyCommand.CommandType = CommandType.StoredProcedure

        'Parameters
        Dim parameter As OleDbParameter
        'InspectorID
        parameter = New OleDbParameter
        parameter.ParameterName = "InspectorID"
        parameter.Value = InspectorID
        MyCommand.Parameters.Add(parameter)

        Dim OleDbParameter2 As OleDbParameter
        'database id
        OleDbParameter2 = New OleDbParameter
        OleDbParameter2.ParameterName = "DataBaseID"
        OleDbParameter2.Value = DataBaseID
        MyCommand.Parameters.Add(OleDbParameter2)

        Dim parameter1 As OleDbParameter
        'InspectorName
        parameter1 = New OleDbParameter
        parameter1.ParameterName = "InspectorName"
        parameter1.Value = InspectorName
        ' A Nothing name is sent as an empty string; InspectorID, DataBaseID and Password get no
        ' such substitution.
        If parameter1.Value Is Nothing Then parameter1.Value = ""
        MyCommand.Parameters.Add(parameter1)

        Dim OleDbParameter3 As OleDbParameter
        'Password
        OleDbParameter3 = New OleDbParameter
        OleDbParameter3.ParameterName = "Password"
        OleDbParameter3.Value = Password
        MyCommand.Parameters.Add(OleDbParameter3)

        Dim parameter0 As OleDbParameter
        'PhoneNumber
        parameter0 = New OleDbParameter
        parameter0.ParameterName = "PhoneNumber"
        parameter0.Value = PhoneNumber
        ' A Nothing phone number is sent as an empty string.
        If parameter0.Value Is Nothing Then parameter0.Value = ""
        MyCommand.Parameters.Add(parameter0)

        ' The action query runs through ExecuteReader and the reader is closed at once. Nothing is
        ' read back, so the caller is not told whether a row was inserted.
        Dim tmp As OleDbDataReader = MyCommand.ExecuteReader()
        tmp.Close()
        Finally
            MyConnection.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Same parameter order and Nothing handling as addInspector, against "Local".
    ''' </summary>
    Public Shared Sub addInspectorLocal(ByVal InspectorID As String, ByVal InspectorName As String, ByVal Active As Boolean, ByVal PhoneNumber As String, ByVal DataBaseID As String, ByVal Password As String)
        Dim MyConnection As New OleDbConnection(DataAccess.ConnectionString("Local"))
        MyConnection.Open()
        Try

        Dim MyCommand As New OleDbCommand("qryAddFieldInspector", MyConnection)
        MyCommand.CommandType = CommandType.StoredProcedure

        'Parameters
        Dim parameter As OleDbParameter
        'InspectorID
        parameter = New OleDbParameter
        parameter.ParameterName = "InspectorID"
        parameter.Value = InspectorID
        MyCommand.Parameters.Add(parameter)

        Dim OleDbParameter2 As OleDbParameter
        'database id
        OleDbParameter2 = New OleDbParameter
        OleDbParameter2.ParameterName = "DataBaseID"
        OleDbParameter2.Value = DataBaseID
        MyCommand.Parameters.Add(OleDbParameter2)

        Dim parameter1 As OleDbParameter
        'InspectorName
        parameter1 = New OleDbParameter
        parameter1.ParameterName = "InspectorName"
        parameter1.Value = InspectorName
        If parameter1.Value Is Nothing Then parameter1.Value = ""
        MyCommand.Parameters.Add(parameter1)

        Dim OleDbParameter3 As OleDbParameter
        'Password
        OleDbParameter3 = New OleDbParameter
        OleDbParameter3.ParameterName = "Password"
        OleDbParameter3.Value = Password
        MyCommand.Parameters.Add(OleDbParameter3)

        Dim parameter0 As OleDbParameter
        'PhoneNumber
        parameter0 = New OleDbParameter
        parameter0.ParameterName = "PhoneNumber"
        parameter0.Value = PhoneNumber
        If parameter0.Value Is Nothing Then parameter0.Value = ""
        MyCommand.Parameters.Add(parameter0)

        Dim tmp As OleDbDataReader = MyCommand.ExecuteReader()
        tmp.Close()
        Finally
            MyConnection.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Sends InspectorName, Active, PhoneNumber, Password and InspectorID in that positional order
    ''' to qryUpdateFieldInspector on "Server". DataBaseID is accepted but not added.
    ''' </summary>
    Public Shared Sub updateInspector(ByVal InspectorID As String, ByVal InspectorName As String, ByVal Active As Boolean, ByVal PhoneNumber As String, ByVal DataBaseID As String, ByVal Password As String)
        Dim MyConnection As New OleDbConnection(DataAccess.ConnectionString("Server"))
        MyConnection.Open()
        Try

        Dim MyCommand As New OleDbCommand("qryUpdateFieldInspector", MyConnection)
        MyCommand.CommandType = CommandType.StoredProcedure

        'parameters
        Dim parameter0 As OleDbParameter
        'InspectorName
        parameter0 = New OleDbParameter
        parameter0.ParameterName = "InspectorName"
        ' Unlike in addInspector, a Nothing name is passed through unchanged.
        parameter0.Value = InspectorName
        MyCommand.Parameters.Add(parameter0)

        Dim parameter1 As OleDbParameter
        'Active
        parameter1 = New OleDbParameter
        parameter1.ParameterName = "Active"
        parameter1.Value = Active
        MyCommand.Parameters.Add(parameter1)

        Dim parameter2 As OleDbParameter
        'PhoneNumber
        parameter2 = New OleDbParameter
        parameter2.ParameterName = "PhoneNumber"
        parameter2.Value = PhoneNumber
        ' Only the phone number is swapped for an empty string when Nothing.
        If parameter2.Value Is Nothing Then parameter2.Value = ""
        MyCommand.Parameters.Add(parameter2)

        Dim parameter3 As OleDbParameter
        'Password
        parameter3 = New OleDbParameter
        parameter3.ParameterName = "Password"
        parameter3.Value = Password
        MyCommand.Parameters.Add(parameter3)

        Dim parameter5 As OleDbParameter
        'InspectorID
        parameter5 = New OleDbParameter
        ' Added last; moving it earlier would shift every later value by one positional slot.
        parameter5.ParameterName = "InspectorID"
        parameter5.Value = InspectorID
        MyCommand.Parameters.Add(parameter5)


        Dim tmp As OleDbDataReader = MyCommand.ExecuteReader()
        tmp.Close()
        Finally
            MyConnection.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Updates the local database in the same positional order as updateInspector: InspectorName,
    ''' Active, PhoneNumber, Password, InspectorID. DataBaseID is not written.
    ''' </summary>
    Public Shared Sub updateInspectorLocal(ByVal InspectorID As String, ByVal InspectorName As String, ByVal Active As Boolean, ByVal PhoneNumber As String, ByVal DataBaseID As String, ByVal Password As String)
        ' Uses "Local" and the same saved update query as updateInspector.
        Dim MyConnection As New OleDbConnection(DataAccess.ConnectionString("Local"))
        MyConnection.Open()
        Try

        Dim MyCommand As New OleDbCommand("qryUpdateFieldInspector", MyConnection)
        MyCommand.CommandType = CommandType.StoredProcedure

        'parameters
        Dim parameter5 As OleDbParameter
        'InspectorID
        parameter5 = New OleDbParameter
        ' Parameters are created in one order here but added to the command in another further
        ' down; only the Add sequence decides binding.
        parameter5.ParameterName = "InspectorID"
        parameter5.Value = InspectorID

        Dim OleDbParameter2 As OleDbParameter
        'Active
        OleDbParameter2 = New OleDbParameter
        OleDbParameter2.ParameterName = "Active"
        OleDbParameter2.Value = Active

        Dim parameter0 As OleDbParameter
        'InspectorName
        parameter0 = New OleDbParameter
        parameter0.ParameterName = "InspectorName"
        parameter0.Value = InspectorName

        Dim parameter3 As OleDbParameter
        'Password
        parameter3 = New OleDbParameter
        parameter3.ParameterName = "Password"
        parameter3.Value = Password

        Dim parameter2 As OleDbParameter
        'PhoneNumber
        parameter2 = New OleDbParameter
        parameter2.ParameterName = "PhoneNumber"
        parameter2.Value = PhoneNumber
        ' As in updateInspector, only PhoneNumber is swapped for an empty string when Nothing.
        If parameter2.Value Is Nothing Then parameter2.Value = ""
        ' The declarations above can be reordered freely; these five Add calls alone set what each
        ' position receives.
        MyCommand.Parameters.Add(parameter0)
        MyCommand.Parameters.Add(OleDbParameter2)
        MyCommand.Parameters.Add(parameter2)
        MyCommand.Parameters.Add(parameter3)
        MyCommand.Parameters.Add(parameter5)

        Dim tmp As OleDbDataReader = MyCommand.ExecuteReader()
        tmp.Close()
        Finally
            MyConnection.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Opens the Jet 4.0 database file at thePath directly, bypassing DataAccess.ConnectionString,
    ''' so thePath must point to a file the Jet provider can open.
    ''' </summary>
    Public Shared Function getFieldInspectorFromServerDataBase(ByVal InspectorID As String, ByVal thePath As String) As FieldInspector
        Dim inspector As New FieldInspector
        Dim cnnStr As String = "Provider=Microsoft.Jet.OleDb.4.0;Data Source=" & thePath
        Dim cn As New OleDbConnection(cnnStr)
        cn.Open()
        Try

        Dim cmd As New OleDbCommand("qryGetFieldInspector", cn)
        cmd.CommandType = CommandType.StoredProcedure


        'InspectorID
        Dim prm As New OleDbParameter
        prm.ParameterName = "InspectorID"
        prm.Value = InspectorID
        cmd.Parameters.Add(prm)

        ' Declared As Object, so the With block below binds to the properties late, at run time;
        ' the value is cast back to FieldInspector on return.
        Dim fieldInspectorTmp As Object = New FieldInspector
        Dim rdr As OleDbDataReader = cmd.ExecuteReader
        ' Unlike getFieldInspector, this loops over every row into one object. With several
        ' matches the last row's non-null values win, and a field that is null in that row keeps
        ' the value from an earlier row.
        While rdr.Read
            With fieldInspectorTmp
                ' FieldInspectorID
                If Not IsDBNull(rdr("FieldInspectorID")) Then .FieldInspectorID = rdr("FieldInspectorID")
                ' FieldInspectorName
                If Not IsDBNull(rdr("FieldInspectorName")) Then .FieldInspectorName = rdr("FieldInspectorName")
                ' this boolean could have the null value
                If Not IsDBNull(rdr("Active")) Then .Active = rdr("Active")
                ' PhoneNumber
                If Not IsDBNull(rdr("PhoneNumber")) Then .PhoneNumber = rdr("PhoneNumber")
                ' DataBaseID
                If Not IsDBNull(rdr("DataBaseID")) Then .DataBaseID = rdr("DataBaseID")
                ' Password
                If Not IsDBNull(rdr("Password")) Then .Password = rdr("Password")
            End With

        End While
        rdr.Close()
        ' With no rows the caller gets the empty instance created above.
        Return CType(fieldInspectorTmp, FieldInspector)
        Finally
            cn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Sends the same five positional values as updateInspector on "Server". PhoneNumber is passed
    ''' through even when Nothing, without the empty-string swap.
    ''' </summary>
    Public Shared Sub updateInspectorToServerDataBase(ByVal InspectorID As String, ByVal InspectorName As String, ByVal Active As Boolean, ByVal PhoneNumber As String, ByVal Password As String)
        Dim MyConnection As New OleDbConnection(DataAccess.ConnectionString("Server"))
        MyConnection.Open()
        Try

        Dim MyCommand As New OleDbCommand("qryUpdateFieldInspector", MyConnection)
        MyCommand.CommandType = CommandType.StoredProcedure

        'parameters
        Dim parameter0 As OleDbParameter
        'InspectorName
        parameter0 = New OleDbParameter
        parameter0.ParameterName = "InspectorName"
        parameter0.Value = InspectorName
        MyCommand.Parameters.Add(parameter0)

        Dim parameter1 As OleDbParameter
        'Active
        parameter1 = New OleDbParameter
        parameter1.ParameterName = "Active"
        parameter1.Value = Active
        MyCommand.Parameters.Add(parameter1)

        Dim parameter2 As OleDbParameter
        'PhoneNumber
        parameter2 = New OleDbParameter
        parameter2.ParameterName = "PhoneNumber"
        parameter2.Value = PhoneNumber
        MyCommand.Parameters.Add(parameter2)

        Dim parameter3 As OleDbParameter
        'Password
        parameter3 = New OleDbParameter
        parameter3.ParameterName = "Password"
        parameter3.Value = Password
        MyCommand.Parameters.Add(parameter3)

        Dim parameter5 As OleDbParameter
        'InspectorID
        parameter5 = New OleDbParameter
        parameter5.ParameterName = "InspectorID"
        parameter5.Value = InspectorID
        MyCommand.Parameters.Add(parameter5)

        Dim tmp As OleDbDataReader = MyCommand.ExecuteReader()
        tmp.Close()
        Finally
            MyConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes by ID on "Local" through qryRemoveInspector. An ID with no match is not reported,
    ''' because the reader is closed without checking how many records were affected.
    ''' </summary>
    Public Shared Sub RemoveInspector(ByVal InspectorID As String)
        Dim MyConnection As New OleDbConnection(DataAccess.ConnectionString("Local"))
        MyConnection.Open()
        Try

        Dim MyCommand As New OleDbCommand("qryRemoveInspector", MyConnection)
        MyCommand.CommandType = CommandType.StoredProcedure

        'parameters
        Dim parameter As OleDbParameter
        'InspectorID
        parameter = New OleDbParameter
        parameter.ParameterName = "InspectorID"
        parameter.Value = InspectorID
        MyCommand.Parameters.Add(parameter)

        Dim tmp As OleDbDataReader = MyCommand.ExecuteReader()
        tmp.Close()
        Finally
            MyConnection.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Same query and connection key as getAllInspectors, so it returns the same rows.
    ''' </summary>
    Public Shared Function getAllInspectorsFromServerDataBase() As FieldInspectorCollection
        Dim inspectors As New FieldInspectorCollection
        Dim MyConnection As New OleDbConnection(DataAccess.ConnectionString("Server"))
        MyConnection.Open()
        Try

        Dim MyCommand As New OleDbCommand("qryGetAllFieldInspectors", MyConnection)
        MyCommand.CommandType = CommandType.StoredProcedure

        Dim inspector As FieldInspector
        Dim returnedInspector As OleDbDataReader = MyCommand.ExecuteReader()
        Dim tmpInspectorCollection As New FieldInspectorCollection
        If returnedInspector.HasRows = True Then
            While returnedInspector.Read()
                inspector = New FieldInspector(returnedInspector)
                tmpInspectorCollection.add(inspector)
            End While
        End If
        returnedInspector.Close()
        Return tmpInspectorCollection
        Finally
            MyConnection.Close()
        End Try
    End Function
    ''' <summary>
    ''' Same query and connection key as getAllInspectors, so it returns the same rows.
    ''' </summary>
    Public Shared Function getAllInspectorsFromServerForServer() As FieldInspectorCollection
        Dim inspectors As New FieldInspectorCollection
        Dim MyConnection As New OleDbConnection(DataAccess.ConnectionString("Server"))
        MyConnection.Open()
        Try

        Dim MyCommand As New OleDbCommand("qryGetAllFieldInspectors", MyConnection)
        MyCommand.CommandType = CommandType.StoredProcedure

        Dim inspector As FieldInspector
        Dim returnedInspector As OleDbDataReader = MyCommand.ExecuteReader()
        Dim tmpInspectorCollection As New FieldInspectorCollection
        If returnedInspector.HasRows = True Then
            While returnedInspector.Read()
                inspector = New FieldInspector(returnedInspector)
                tmpInspectorCollection.add(inspector)
            End While
        End If
        returnedInspector.Close()
        Return tmpInspectorCollection
        Finally
            MyConnection.Close()
        End Try
    End Function

    ''' <summary>
    ''' "Server" counterpart of getAllInspectorsLocal; both run qryGetAllActiveFieldInspectors.
    ''' </summary>
    Public Shared Function getAllActiveInspectors() As FieldInspectorCollection
        Dim inspectors As New FieldInspectorCollection
        Dim MyConnection As New OleDbConnection(DataAccess.ConnectionString("Server"))
        MyConnection.Open()
        Try

        Dim MyCommand As New OleDbCommand("qryGetAllActiveFieldInspectors", MyConnection)
        MyCommand.CommandType = CommandType.StoredProcedure

        Dim inspector As FieldInspector
        Dim returnedInspector As OleDbDataReader = MyCommand.ExecuteReader()
        Dim tmpInspectorCollection As New FieldInspectorCollection
        If returnedInspector.HasRows = True Then
            While returnedInspector.Read()
                inspector = New FieldInspector(returnedInspector)
                tmpInspectorCollection.add(inspector)
            End While
        End If
        returnedInspector.Close()
        Return tmpInspectorCollection
        Finally
            MyConnection.Close()
        End Try
    End Function
#End Region 'functions

End Class
