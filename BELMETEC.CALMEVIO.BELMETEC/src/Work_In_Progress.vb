' Moves NFIP records between OLE DB databases and in-memory objects, and holds a small NoShape
' record type with its collection. NFIPInfo carries one record's values. Its reader constructor
' maps the current data row onto those values, and its shared getters hand back a copy of what
' NFIPInfoDB loads. NFIPInfoDB runs named stored queries against the "Local" or the "Server"
' connection string, and the local and server writers send the same parameters with the same zero
' and null defaults. NoShape delegates every load, update and delete to NoShapeDB, and both
' collection classes are typed wrappers over CollectionBase.
Imports System.Data.OleDb
''' <summary>
''' Plain value holder for one NFIP row. Every property is a direct get and set on its backing field
''' with no validation, so any string, including Nothing, and any integer can be stored.
''' </summary>
Public Class NFIPInfo
#Region "Fields and Properties"
    ''' <summary>
    ''' Text identifier sent unchanged, with no default, by every writer; the update routines pass
    ''' it as their last parameter.
    ''' </summary>
    Private m_NFIPInfoID As String
    Public Property NFIPInfoID() As String
        Get
            Return m_NFIPInfoID
        End Get
        Set(ByVal value As String)
            m_NFIPInfoID = value
        End Set
    End Property
    ''' <summary>
    ''' Sent on insert but not on update, so changing it on an existing object and then calling an
    ''' update routine does not pass the new value.
    ''' </summary>
    Private m_PropertyID As String
    Public Property PropertyID() As String
        Get
            Return m_PropertyID
        End Get
        Set(ByVal value As String)
            m_PropertyID = value
        End Set
    End Property
    ''' <summary>
    ''' Integer, so a record whose flood-way was never set or came back as DBNull reads as 0, which
    ''' the insert and update routines replace with 3 before sending.
    ''' </summary>
    Private m_FloodWayID As Integer
    Public Property FloodWayID() As Integer
        Get
            Return m_FloodWayID
        End Get
        Set(ByVal value As Integer)
            m_FloodWayID = value
        End Set
    End Property
    ''' <summary>
    ''' Reads as 0 when unset, and the writers replace that 0 with 1 before sending.
    ''' </summary>
    Private m_FirmZoneID As Integer
    Public Property FirmZoneID() As Integer
        Get
            Return m_FirmZoneID
        End Get
        Set(ByVal value As Integer)
            m_FirmZoneID = value
        End Set
    End Property
    Private m_FirmPanelNumber As String
    Public Property FirmPanelNumber() As String
        Get
            Return m_FirmPanelNumber
        End Get
        Set(ByVal value As String)
            m_FirmPanelNumber = value
        End Set
    End Property
    ''' <summary>
    ''' Kept as text, so whatever the column converts to is stored and written back without being
    ''' parsed as a date.
    ''' </summary>
    Private m_FirmPanelDate As String
    Public Property FirmPanelDate() As String
        Get
            Return m_FirmPanelDate
        End Get
        Set(ByVal value As String)
            m_FirmPanelDate = value
        End Set
    End Property
    Private m_BaseFloodElevation As String
    Public Property BaseFloodElevation() As String
        Get
            Return m_BaseFloodElevation
        End Get
        Set(ByVal value As String)
            m_BaseFloodElevation = value
        End Set
    End Property
    ''' <summary>
    ''' When Nothing, the insert routines send a single space and the update routines send the word
    ''' None.
    ''' </summary>
    Private m_Suffix As String
    Public Property Suffix() As String
        Get
            Return m_Suffix
        End Get
        Set(ByVal value As String)
            m_Suffix = value
        End Set
    End Property
    Private m_CommunityName As String
    Public Property CommunityName() As String
        Get
            Return m_CommunityName
        End Get
        Set(ByVal value As String)
            m_CommunityName = value
        End Set
    End Property
    ''' <summary>
    ''' Filled from, and written to, the column and parameter named CommunityID rather than
    ''' CommunityNameID.
    ''' </summary>
    Private m_CommunityNameID As String
    Public Property CommunityNameID() As String
        Get
            Return m_CommunityNameID
        End Get
        Set(ByVal value As String)
            m_CommunityNameID = value
        End Set
    End Property

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Leaves every string Nothing and both integer IDs 0. The NFIPInfoDB getters return an
    ''' instance built this way when no row matches.
    ''' </summary>
    Sub New()

    End Sub
    ''' <summary>
    ''' Copies all ten properties one by one onto this instance. Passing Nothing throws a
    ''' NullReferenceException at the first member access.
    ''' </summary>
    Sub New(ByVal NFIPInfo As NFIPInfo)
        With NFIPInfo
            Me.NFIPInfoID = .NFIPInfoID
            Me.PropertyID = .PropertyID
            Me.FloodWayID = .FloodWayID
            Me.FirmZoneID = .FirmZoneID
            Me.FirmPanelNumber = .FirmPanelNumber
            Me.FirmPanelDate = .FirmPanelDate
            Me.BaseFloodElevation = .BaseFloodElevation
            Me.Suffix = .Suffix
            Me.CommunityName = .CommunityName
            Me.CommunityNameID = .CommunityNameID
        End With
    End Sub
    ''' <summary>
    ''' Reads the row the reader is currently positioned on, so the caller must already have called
    ''' Read and got True, as every NFIPInfoDB getter does. Each column is looked up by name. A
    ''' DBNull column is skipped, and its property keeps its default of Nothing or 0. A column name
    ''' missing from the result makes the reader's indexer throw.
    ''' </summary>
    Sub New(ByVal reader As OleDbDataReader)
        Dim NFIPInfo As New NFIPInfo

        With NFIPInfo

            If Not (IsDBNull(reader("NFIPInfoID"))) Then
                Me.NFIPInfoID = reader("NFIPInfoID")
            End If
            If Not (IsDBNull(reader("PropertyID"))) Then
                Me.PropertyID = reader("PropertyID")
            End If
            ' The reader hands back an Object that VB converts to the property's type on
            ' assignment, so a value that cannot convert, such as non-numeric text going into this
            ' Integer, throws here.
            If Not (IsDBNull(reader("FloodWayID"))) Then
                Me.FloodWayID = reader("FloodWayID")
            End If
            If Not (IsDBNull(reader("FirmZoneID"))) Then
                Me.FirmZoneID = reader("FirmZoneID")
            End If
            If Not (IsDBNull(reader("FirmPanelNumber"))) Then
                Me.FirmPanelNumber = reader("FirmPanelNumber")
            End If
            If Not (IsDBNull(reader("FirmPanelDate"))) Then
                Me.FirmPanelDate = reader("FirmPanelDate")
            End If
            If Not (IsDBNull(reader("BaseFloodElevation"))) Then
                Me.BaseFloodElevation = reader("BaseFloodElevation")
            End If
            If Not (IsDBNull(reader("Suffix"))) Then
                Me.Suffix = reader("Suffix")
            End If
            ' The CommunityID column fills CommunityNameID, and the writers send this property
            ' back under the CommunityID parameter name, so the name pairing stays the same in
            ' both directions.
            If Not (IsDBNull(reader("CommunityID"))) Then
                Me.CommunityNameID = reader("CommunityID")
            End If
            If Not (IsDBNull(reader("CommunityName"))) Then
                Me.CommunityName = reader("CommunityName")
            End If
        End With

    End Sub
    'Shared Function
    Shared Function getNFIPInfoByPropertyID(ByVal ThePropertyID As String) As NFIPInfo
        ' Wraps the DB result in a new instance through the copy constructor, so the caller never
        ' gets the object NFIPInfoDB built. When no row matches, the result is an empty NFIPInfo,
        ' never Nothing.
        Return New NFIPInfo(NFIPInfoDB.getNFIPInfoByPropertyID(ThePropertyID))
    End Function
    Shared Function getNFIPInfoByPropertyIDFromServer(ByVal ThePropertyID As String) As NFIPInfo
        ' Same as the local lookup, but reads through the "Server" connection string, which the
        ' called method opens and closes itself.
        Return New NFIPInfo(NFIPInfoDB.getNFIPInfoByPropertyIDFromServer(ThePropertyID))
    End Function
#End Region

End Class

''' <summary>
''' Typed access over CollectionBase's untyped InnerList. add only accepts NFIPInfo, and item
''' converts the stored Object back to NFIPInfo.
''' </summary>
Public Class TheNFIPInfoCollection
    Inherits CollectionBase

    Function item(ByVal index As Integer) As NFIPInfo
        ' An index outside 0 to Count - 1 throws ArgumentOutOfRangeException from the inner list.
        Return InnerList.Item(index)
    End Function

    Function add(ByVal item As NFIPInfo) As Integer

        ' Returns the zero-based position the item was stored at, for example 0 for the first add.
        ' Duplicates and Nothing are both accepted.
        Return InnerList.Add(item)

    End Function

End Class

''' <summary>
''' Shared data access for NFIP rows. Each method builds a StoredProcedure command that names a
''' saved query, and the local and server variants differ only in the connection they use.
''' </summary>
Public Class NFIPInfoDB
    Inherits DataAccess

#Region "Insert"

    ''' <summary>
    ''' Inserts one record into the local database by running qryAddNFIPInfo with ten parameters.
    ''' The connection is opened before the Try, so a failed Open throws without reaching Close.
    ''' Once the connection is open, Finally closes it whether the query succeeds or throws, and any
    ''' exception still reaches the caller.
    ''' </summary>
    Shared Sub AddNFIPInfo(ByVal theNFIP As NFIPInfo)
        Dim m_conn As New OleDbConnection(ConnectionString("Local"))
        m_conn.Open()
        Try
        ' The OLE DB provider matches parameters by position rather than by name, so the order
        ' they are added below must match the order the saved query declares them in; the names
        ' only label them.
        Dim m_cmd As New OleDbCommand("qryAddNFIPInfo", m_conn)

        Dim m_paramCommunityName As OleDbParameter
        Dim m_paramCommunityID As OleDbParameter

        Dim m_paramNFIPInfoID As OleDbParameter
        Dim m_paramPropertyID As OleDbParameter
        Dim m_paramFloodWayID As OleDbParameter
        Dim m_paramFirmZoneID As OleDbParameter
        Dim m_paramFirmPanelNumber As OleDbParameter
        Dim m_paramFirmPanelDate As OleDbParameter
        Dim m_paramBaseFloodElevation As OleDbParameter
        Dim m_paramSuffix As OleDbParameter

        m_cmd.CommandType = CommandType.StoredProcedure
        '------------------------------------------------------
        m_paramNFIPInfoID = New OleDbParameter
        m_paramNFIPInfoID.ParameterName = "NFIPInfoID"
        ' Passed through as-is. Unlike the fields below it gets no default, so a Nothing ID is
        ' sent unchanged.
        m_paramNFIPInfoID.Value = theNFIP.NFIPInfoID
        m_cmd.Parameters.Add(m_paramNFIPInfoID)
        '------------------------------------------------------
        m_paramPropertyID = New OleDbParameter
        m_paramPropertyID.ParameterName = "PropertyID"
        m_paramPropertyID.Value = theNFIP.PropertyID
        m_cmd.Parameters.Add(m_paramPropertyID)
        '------------------------------------------------------
        m_paramFloodWayID = New OleDbParameter()
        m_paramFloodWayID.ParameterName = "FloodWayID"
        m_paramFloodWayID.Value = theNFIP.FloodWayID
        ' An NFIPInfo holds 0 when FloodWayID was never set or was DBNull, so 0 is swapped for 3.
        ' For example, New NFIPInfo() sends 3, while a stored 2 goes out as 2.
        If CInt(m_paramFloodWayID.Value) = 0 Then m_paramFloodWayID.Value = 3
        m_cmd.Parameters.Add(m_paramFloodWayID)
        '------------------------------------------------------
        m_paramFirmZoneID = New OleDbParameter()
        m_paramFirmZoneID.ParameterName = "FirmZoneID"
        m_paramFirmZoneID.Value = theNFIP.FirmZoneID
        ' Same zero replacement as FloodWayID, but with 1 as the default.
        If CInt(m_paramFirmZoneID.Value) = 0 Then m_paramFirmZoneID.Value = 1
        m_cmd.Parameters.Add(m_paramFirmZoneID)
        '------------------------------------------------------------------
        If theNFIP.FirmPanelNumber Is Nothing Then
            ' Unlike the other text defaults, this one is written into the caller's object, so
            ' after the call its FirmPanelNumber is an empty string instead of Nothing.
            theNFIP.FirmPanelNumber = ""
        End If
        m_paramFirmPanelNumber = New OleDbParameter
        m_paramFirmPanelNumber.ParameterName = "FirmPanelNumber"
        m_paramFirmPanelNumber.Value = theNFIP.FirmPanelNumber
        m_cmd.Parameters.Add(m_paramFirmPanelNumber)
        '-------------------------------------------------------------------
        m_paramFirmPanelDate = New OleDbParameter()
        m_paramFirmPanelDate.ParameterName = "FirmPanelDate"
        m_paramFirmPanelDate.Value = theNFIP.FirmPanelDate
        ' A Nothing text value is replaced by a single space on the parameter only. The object
        ' keeps Nothing for this field and for the fields that follow.
        If m_paramFirmPanelDate.Value Is Nothing Then m_paramFirmPanelDate.Value = " "
        m_cmd.Parameters.Add(m_paramFirmPanelDate)
        '-------------------------------------------------------------------
        m_paramBaseFloodElevation = New OleDbParameter()
        m_paramBaseFloodElevation.ParameterName = "BaseFloodElevation"
        m_paramBaseFloodElevation.Value = theNFIP.BaseFloodElevation
        If m_paramBaseFloodElevation.Value Is Nothing Then m_paramBaseFloodElevation.Value = " "
        m_cmd.Parameters.Add(m_paramBaseFloodElevation)
        '-------------------------------------------------------------------
        m_paramSuffix = New OleDbParameter()
        m_paramSuffix.ParameterName = "Suffix"
        m_paramSuffix.Value = theNFIP.Suffix
        If m_paramSuffix.Value Is Nothing Then m_paramSuffix.Value = " "
        m_cmd.Parameters.Add(m_paramSuffix)
        '------------------------------------------------------
        m_paramCommunityName = New OleDbParameter()
        m_paramCommunityName.ParameterName = "CommunityName"
        m_paramCommunityName.Value = theNFIP.CommunityName
        If m_paramCommunityName.Value Is Nothing Then m_paramCommunityName.Value = " "
        m_cmd.Parameters.Add(m_paramCommunityName)
        '------------------------------------------------------
        m_paramCommunityID = New OleDbParameter()
        m_paramCommunityID.ParameterName = "CommunityID"
        m_paramCommunityID.Value = theNFIP.CommunityNameID
        ' CommunityNameID is sent under the name CommunityID, matching the column the reader
        ' constructor reads it from.
        If m_paramCommunityID.Value Is Nothing Then m_paramCommunityID.Value = " "
        m_cmd.Parameters.Add(m_paramCommunityID)

        Dim Result As OleDbDataReader
        ' The reader exists only to execute the query. It is closed at once, before Finally closes
        ' the connection.
        Result = m_cmd.ExecuteReader()
        Result.Close()
        Finally
            m_conn.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Identical to AddNFIPInfo, including parameter order, defaults and the write-back of
    ''' FirmPanelNumber, but run against the "Server" connection string, so both targets receive the
    ''' same values for the same record.
    ''' </summary>
    Shared Sub AddNFIPInfoServer(ByVal theNFIP As NFIPInfo)
        Dim m_conn As New OleDbConnection(ConnectionString("Server"))
        m_conn.Open()
        Try
        Dim m_cmd As New OleDbCommand("qryAddNFIPInfo", m_conn)

        Dim m_paramCommunityName As OleDbParameter
        Dim m_paramCommunityID As OleDbParameter

        Dim m_paramNFIPInfoID As OleDbParameter
        Dim m_paramPropertyID As OleDbParameter
        Dim m_paramFloodWayID As OleDbParameter
        Dim m_paramFirmZoneID As OleDbParameter
        Dim m_paramFirmPanelNumber As OleDbParameter
        Dim m_paramFirmPanelDate As OleDbParameter
        Dim m_paramBaseFloodElevation As OleDbParameter
        Dim m_paramSuffix As OleDbParameter

        m_cmd.CommandType = CommandType.StoredProcedure
        '------------------------------------------------------
        m_paramNFIPInfoID = New OleDbParameter
        m_paramNFIPInfoID.ParameterName = "NFIPInfoID"
        m_paramNFIPInfoID.Value = theNFIP.NFIPInfoID
        m_cmd.Parameters.Add(m_paramNFIPInfoID)
        '------------------------------------------------------
        m_paramPropertyID = New OleDbParameter
        m_paramPropertyID.ParameterName = "PropertyID"
        m_paramPropertyID.Value = theNFIP.PropertyID
        m_cmd.Parameters.Add(m_paramPropertyID)
        '------------------------------------------------------
        m_paramFloodWayID = New OleDbParameter()
        m_paramFloodWayID.ParameterName = "FloodWayID"
        m_paramFloodWayID.Value = theNFIP.FloodWayID
        If CInt(m_paramFloodWayID.Value) = 0 Then m_paramFloodWayID.Value = 3
        m_cmd.Parameters.Add(m_paramFloodWayID)
        '------------------------------------------------------
        m_paramFirmZoneID = New OleDbParameter()
        m_paramFirmZoneID.ParameterName = "FirmZoneID"
        m_paramFirmZoneID.Value = theNFIP.FirmZoneID
        If CInt(m_paramFirmZoneID.Value) = 0 Then m_paramFirmZoneID.Value = 1
        m_cmd.Parameters.Add(m_paramFirmZoneID)
        '------------------------------------------------------------------
        If theNFIP.FirmPanelNumber Is Nothing Then
            theNFIP.FirmPanelNumber = ""
        End If
        m_paramFirmPanelNumber = New OleDbParameter
        m_paramFirmPanelNumber.ParameterName = "FirmPanelNumber"
        m_paramFirmPanelNumber.Value = theNFIP.FirmPanelNumber
        m_cmd.Parameters.Add(m_paramFirmPanelNumber)
        '-------------------------------------------------------------------
        m_paramFirmPanelDate = New OleDbParameter()
        m_paramFirmPanelDate.ParameterName = "FirmPanelDate"
        m_paramFirmPanelDate.Value = theNFIP.FirmPanelDate
        If m_paramFirmPanelDate.Value Is Nothing Then m_paramFirmPanelDate.Value = " "
        m_cmd.Parameters.Add(m_paramFirmPanelDate)
        '-------------------------------------------------------------------
        m_paramBaseFloodElevation = New OleDbParameter()
        m_paramBaseFloodElevation.ParameterName = "BaseFloodElevation"
        m_paramBaseFloodElevation.Value = theNFIP.BaseFloodElevation
        If m_paramBaseFloodElevation.Value Is Nothing Then m_paramBaseFloodElevation.Value = " "
        m_cmd.Parameters.Add(m_paramBaseFloodElevation)
        '-------------------------------------------------------------------
        m_paramSuffix = New OleDbParameter()
        m_paramSuffix.ParameterName = "Suffix"
        m_paramSuffix.Value = theNFIP.Suffix
        If m_paramSuffix.Value Is Nothing Then m_paramSuffix.Value = " "
        m_cmd.Parameters.Add(m_paramSuffix)
        '------------------------------------------------------
        m_paramCommunityName = New OleDbParameter()
        m_paramCommunityName.ParameterName = "CommunityName"
        m_paramCommunityName.Value = theNFIP.CommunityName
        If m_paramCommunityName.Value Is Nothing Then m_paramCommunityName.Value = " "
        m_cmd.Parameters.Add(m_paramCommunityName)
        '------------------------------------------------------
        m_paramCommunityID = New OleDbParameter()
        m_paramCommunityID.ParameterName = "CommunityID"
        m_paramCommunityID.Value = theNFIP.CommunityNameID
        If m_paramCommunityID.Value Is Nothing Then m_paramCommunityID.Value = " "
        m_cmd.Parameters.Add(m_paramCommunityID)

        Dim Result As OleDbDataReader
        Result = m_cmd.ExecuteReader()
        Result.Close()
        Finally
            m_conn.Close()
        End Try

    End Sub
#End Region
#Region "Update"
    ''' <summary>
    ''' Updates one local record through qryUpdateNFIPInfo with nine parameters. PropertyID is not
    ''' among them. NFIPInfoID is added last, and, as with the insert, the add order must match the
    ''' saved query's parameter order.
    ''' </summary>
    Shared Sub UpdateNFIPInfo(ByVal theNFIP As NFIPInfo)


        Dim m_conn As New OleDbConnection(ConnectionString("Local"))
        m_conn.Open()
        Try
        Dim m_cmd As New OleDbCommand("qryUpdateNFIPInfo", m_conn)

        Dim m_paramCommunityName As OleDbParameter
        Dim m_paramCommunityID As OleDbParameter
        Dim m_paramFirmZoneID As OleDbParameter
        Dim m_paramFloodWayID As OleDbParameter
        Dim m_paramNFIPInfoID As OleDbParameter

        Dim m_paramFirmPanelNumber As OleDbParameter
        Dim m_paramFirmPanelDate As OleDbParameter
        Dim m_paramBaseFloodElevation As OleDbParameter
        Dim m_paramSuffix As OleDbParameter

        '-----------------------------------------------------
        m_cmd.CommandType = CommandType.StoredProcedure
        '------------------------------------------------------------------
        If theNFIP.FirmPanelNumber Is Nothing Then
            ' The same write-back into the caller's object as in the insert routines.
            theNFIP.FirmPanelNumber = ""
        End If
        m_paramFirmPanelNumber = New OleDbParameter
        m_paramFirmPanelNumber.ParameterName = "FirmPanelNumber"
        m_paramFirmPanelNumber.Value = theNFIP.FirmPanelNumber
        m_cmd.Parameters.Add(m_paramFirmPanelNumber)
        '-------------------------------------------------------------------
        m_paramFirmPanelDate = New OleDbParameter()
        m_paramFirmPanelDate.ParameterName = "FirmPanelDate"
        m_paramFirmPanelDate.Value = theNFIP.FirmPanelDate
        ' Null defaults differ from the insert. FirmPanelDate still gets a single space, but
        ' BaseFloodElevation, CommunityName and CommunityID get an empty string and Suffix gets
        ' the text None. The same empty field is therefore sent as a space on insert and as "" or
        ' None on update.
        If m_paramFirmPanelDate.Value Is Nothing Then m_paramFirmPanelDate.Value = " "
        m_cmd.Parameters.Add(m_paramFirmPanelDate)
        '-------------------------------------------------------------------
        m_paramBaseFloodElevation = New OleDbParameter()
        m_paramBaseFloodElevation.ParameterName = "BaseFloodElevation"
        m_paramBaseFloodElevation.Value = theNFIP.BaseFloodElevation
        If m_paramBaseFloodElevation.Value Is Nothing Then m_paramBaseFloodElevation.Value = ""
        m_cmd.Parameters.Add(m_paramBaseFloodElevation)
        '-------------------------------------------------------------------
        m_paramSuffix = New OleDbParameter()
        m_paramSuffix.ParameterName = "Suffix"
        m_paramSuffix.Value = theNFIP.Suffix
        If m_paramSuffix.Value Is Nothing Then m_paramSuffix.Value = "None"
        m_cmd.Parameters.Add(m_paramSuffix)
        '------------------------------------------------------
        m_paramFloodWayID = New OleDbParameter
        m_paramFloodWayID.ParameterName = "FloodWayID"
        m_paramFloodWayID.Value = theNFIP.FloodWayID
        ' FloodWayID and FirmZoneID keep the insert defaults, so a 0 is sent as 3 and 1
        ' respectively.
        If CInt(m_paramFloodWayID.Value) = 0 Then m_paramFloodWayID.Value = 3
        m_cmd.Parameters.Add(m_paramFloodWayID)
        '------------------------------------------------------
        m_paramCommunityName = New OleDbParameter()
        m_paramCommunityName.ParameterName = "CommunityName"
        m_paramCommunityName.Value = theNFIP.CommunityName
        If m_paramCommunityName.Value Is Nothing Then m_paramCommunityName.Value = ""
        m_cmd.Parameters.Add(m_paramCommunityName)
        '------------------------------------------------------
        m_paramCommunityID = New OleDbParameter()
        m_paramCommunityID.ParameterName = "CommunityID"
        m_paramCommunityID.Value = theNFIP.CommunityNameID
        If m_paramCommunityID.Value Is Nothing Then m_paramCommunityID.Value = ""
        m_cmd.Parameters.Add(m_paramCommunityID)
        '------------------------------------------------------
        m_paramFirmZoneID = New OleDbParameter
        m_paramFirmZoneID.ParameterName = "FirmZoneID"
        m_paramFirmZoneID.Value = theNFIP.FirmZoneID
        If CInt(m_paramFirmZoneID.Value) = 0 Then m_paramFirmZoneID.Value = 1
        m_cmd.Parameters.Add(m_paramFirmZoneID)
        '------------------------------------------------------
        m_paramNFIPInfoID = New OleDbParameter()
        m_paramNFIPInfoID.ParameterName = "NFIPInfoID"
        ' The identifier goes last and has no default, so a Nothing ID is sent unchanged.
        m_paramNFIPInfoID.Value = theNFIP.NFIPInfoID
        m_cmd.Parameters.Add(m_paramNFIPInfoID)
        '------------------------------------------------------
        Dim Result As OleDb.OleDbDataReader
        Result = m_cmd.ExecuteReader()
        Result.Close()
        Finally
            m_conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Looks up the first record for a PropertyID on the connection returned by
    ''' TheDataBaseConnection.getLocalDatabaseConnection. This method neither opens nor closes that
    ''' connection; its Finally closes only the reader. Only the first row is read, so with several
    ''' matches the rest are ignored, and with none an empty NFIPInfo comes back.
    ''' </summary>
    Shared Function getNFIPInfoByPropertyID(ByVal PropertyID As String) As NFIPInfo

        Dim m_conn As New OleDbConnection
        m_conn = TheDataBaseConnection.getLocalDatabaseConnection

        Dim m_cmd As New OleDbCommand("qryGetNFIPInfo_PropertyID", m_conn)

        Dim m_paramPropertyID As OleDbParameter

        '-----------------------------------------------------
        m_cmd.CommandType = CommandType.StoredProcedure
        '------------------------------------------------------
        m_paramPropertyID = New OleDbParameter
        m_paramPropertyID.ParameterName = "PropertyID"
        m_paramPropertyID.Value = PropertyID
        m_cmd.Parameters.Add(m_paramPropertyID)
        '------------------------------------------------------
        Dim Result As OleDbDataReader
        Result = m_cmd.ExecuteReader()

        Dim TheNFIP As New NFIPInfo
        Try

        ' NFIPInfo(Result) reads the row that Read just moved to. The reader starts before the
        ' first row, so building the object without this Read would fail.
        If Result.Read = True Then
            Dim TheReader As New NFIPInfo(Result)
            TheNFIP = TheReader
        End If
        Finally
        Result.Close()
        End Try

        Return TheNFIP

    End Function
    ''' <summary>
    ''' Fetches one record by numeric NFIPID through the gryGetAllFromNFIPID query on the local
    ''' connection string. It returns an empty NFIPInfo when no row matches.
    ''' </summary>
    Shared Function getNFIPID(ByVal NFIPID As Integer) As NFIPInfo

        Dim m_conn As New OleDbConnection(ConnectionString("Local"))
        m_conn.Open()
        Try
        Dim m_cmd As New OleDbCommand("gryGetAllFromNFIPID", m_conn)

        Dim m_param As OleDbParameter

        '-----------------------------------------------------
        m_cmd.CommandType = CommandType.StoredProcedure
        '------------------------------------------------------
        m_param = New OleDbParameter
        m_param.ParameterName = "NFIPID"
        m_param.Value = NFIPID
        m_cmd.Parameters.Add(m_param)
        '------------------------------------------------------
        Dim Result As OleDbDataReader
        Result = m_cmd.ExecuteReader()

        Dim TheNFIP As New NFIPInfo

        If Result.Read = True Then
            Dim TheReader As New NFIPInfo(Result)
            TheNFIP = TheReader
        End If
        Result.Close()

        ' Returning from inside Try still runs Finally, so the connection is closed after the
        ' result is built and before the caller receives it.
        Return TheNFIP
        Finally
            m_conn.Close()
        End Try

    End Function
    ''' <summary>
    ''' Server counterpart of the local PropertyID lookup. Unlike the local one, it opens its own
    ''' connection from the "Server" connection string and closes it in Finally.
    ''' </summary>
    Shared Function getNFIPInfoByPropertyIDFromServer(ByVal PropertyID As String) As NFIPInfo

        Dim m_conn As New OleDbConnection(ConnectionString("Server"))
        m_conn.Open()
        Try
        Dim m_cmd As New OleDbCommand("qryGetNFIPInfo_PropertyID", m_conn)

        Dim m_paramPropertyID As OleDbParameter

        '-----------------------------------------------------
        m_cmd.CommandType = CommandType.StoredProcedure
        '------------------------------------------------------
        m_paramPropertyID = New OleDbParameter
        m_paramPropertyID.ParameterName = "PropertyID"
        m_paramPropertyID.Value = PropertyID
        m_cmd.Parameters.Add(m_paramPropertyID)
        '------------------------------------------------------
        Dim Result As OleDbDataReader
        Result = m_cmd.ExecuteReader()

        Dim TheNFIP As New NFIPInfo

        If Result.Read = True Then
            Dim TheReader As New NFIPInfo(Result)
            TheNFIP = TheReader
        End If
        Result.Close()

        Return TheNFIP
        Finally
        m_conn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Server counterpart of UpdateNFIPInfo, with the same nine parameters, the same order and the
    ''' same null and zero defaults.
    ''' </summary>
    Shared Sub UpdateNFIPInfoServer(ByVal theNFIP As NFIPInfo)


        Dim m_conn As New OleDbConnection(ConnectionString("Server"))
        m_conn.Open()
        Try
        Dim m_cmd As New OleDbCommand("qryUpdateNFIPInfo", m_conn)

        Dim m_paramCommunityName As OleDbParameter
        Dim m_paramCommunityID As OleDbParameter
        Dim m_paramFirmZoneID As OleDbParameter
        Dim m_paramFloodWayID As OleDbParameter
        Dim m_paramNFIPInfoID As OleDbParameter

        Dim m_paramFirmPanelNumber As OleDbParameter
        Dim m_paramFirmPanelDate As OleDbParameter
        Dim m_paramBaseFloodElevation As OleDbParameter
        Dim m_paramSuffix As OleDbParameter

        '-----------------------------------------------------
        m_cmd.CommandType = CommandType.StoredProcedure
        '------------------------------------------------------------------
        If theNFIP.FirmPanelNumber Is Nothing Then
            theNFIP.FirmPanelNumber = ""
        End If
        m_paramFirmPanelNumber = New OleDbParameter
        m_paramFirmPanelNumber.ParameterName = "FirmPanelNumber"
        m_paramFirmPanelNumber.Value = theNFIP.FirmPanelNumber
        m_cmd.Parameters.Add(m_paramFirmPanelNumber)
        '-------------------------------------------------------------------
        m_paramFirmPanelDate = New OleDbParameter()
        m_paramFirmPanelDate.ParameterName = "FirmPanelDate"
        m_paramFirmPanelDate.Value = theNFIP.FirmPanelDate
        If m_paramFirmPanelDate.Value Is Nothing Then m_paramFirmPanelDate.Value = " "
        m_cmd.Parameters.Add(m_paramFirmPanelDate)
        '-------------------------------------------------------------------
        m_paramBaseFloodElevation = New OleDbParameter()
        m_paramBaseFloodElevation.ParameterName = "BaseFloodElevation"
        m_paramBaseFloodElevation.Value = theNFIP.BaseFloodElevation
        If m_paramBaseFloodElevation.Value Is Nothing Then m_paramBaseFloodElevation.Value = ""
        m_cmd.Parameters.Add(m_paramBaseFloodElevation)
        '-------------------------------------------------------------------
        m_paramSuffix = New OleDbParameter()
        m_paramSuffix.ParameterName = "Suffix"
        m_paramSuffix.Value = theNFIP.Suffix
        If m_paramSuffix.Value Is Nothing Then m_paramSuffix.Value = "None"
        m_cmd.Parameters.Add(m_paramSuffix)
        '------------------------------------------------------
        m_paramFloodWayID = New OleDbParameter
        m_paramFloodWayID.ParameterName = "FloodWayID"
        m_paramFloodWayID.Value = theNFIP.FloodWayID
        If CInt(m_paramFloodWayID.Value) = 0 Then m_paramFloodWayID.Value = 3
        m_cmd.Parameters.Add(m_paramFloodWayID)
        '------------------------------------------------------
        m_paramCommunityName = New OleDbParameter()
        m_paramCommunityName.ParameterName = "CommunityName"
        m_paramCommunityName.Value = theNFIP.CommunityName
        If m_paramCommunityName.Value Is Nothing Then m_paramCommunityName.Value = ""
        m_cmd.Parameters.Add(m_paramCommunityName)
        '------------------------------------------------------
        m_paramCommunityID = New OleDbParameter()
        m_paramCommunityID.ParameterName = "CommunityID"
        m_paramCommunityID.Value = theNFIP.CommunityNameID
        If m_paramCommunityID.Value Is Nothing Then m_paramCommunityID.Value = ""
        m_cmd.Parameters.Add(m_paramCommunityID)
        '------------------------------------------------------
        m_paramFirmZoneID = New OleDbParameter
        m_paramFirmZoneID.ParameterName = "FirmZoneID"
        m_paramFirmZoneID.Value = theNFIP.FirmZoneID
        If CInt(m_paramFirmZoneID.Value) = 0 Then m_paramFirmZoneID.Value = 1
        m_cmd.Parameters.Add(m_paramFirmZoneID)
        '------------------------------------------------------
        m_paramNFIPInfoID = New OleDbParameter()
        m_paramNFIPInfoID.ParameterName = "NFIPInfoID"
        m_paramNFIPInfoID.Value = theNFIP.NFIPInfoID
        m_cmd.Parameters.Add(m_paramNFIPInfoID)
        '------------------------------------------------------
        Dim Result As OleDb.OleDbDataReader
        Result = m_cmd.ExecuteReader()
        Result.Close()
        Finally
            m_conn.Close()
        End Try

    End Sub
#End Region
End Class

''' <summary>
''' Value holder for one NoShape row. It has no reader constructor and gets its data only through
''' NoShapeDB.
''' </summary>
Public Class NoShape
#Region "Fields and Properties"

    Private m_NoShapeID As String
    Public Property NoShapeID() As String
        Get
            Return m_NoShapeID
        End Get
        Set(ByVal value As String)
            m_NoShapeID = value
        End Set
    End Property
    Private m_SquareFootID As String
    Public Property SquareFootID() As String
        Get
            Return m_SquareFootID
        End Get
        Set(ByVal value As String)
            m_SquareFootID = value
        End Set
    End Property
    ''' <summary>
    ''' A Double, so fractional story counts such as 1.5 can be held.
    ''' </summary>
    Private m_Stories As Double
    Public Property Stories() As Double
        Get
            Return m_Stories
        End Get
        Set(ByVal value As Double)
            m_Stories = value
        End Set
    End Property
    Private m_Description As String
    Public Property Description() As String
        Get
            Return m_Description
        End Get
        Set(ByVal value As String)
            m_Description = value
        End Set
    End Property
    ''' <summary>
    ''' Copied by the copy constructor but not by the constructor that loads from NoShapeDB, so an
    ''' instance built from an ID and a type always has theIndex 0.
    ''' </summary>
    Private m_theIndex As Integer
    Public Property theIndex() As Integer
        Get
            Return m_theIndex
        End Get
        Set(ByVal value As Integer)
            m_theIndex = value
        End Set
    End Property
    Private m_TotalSqFt As Double
    Public Property TotalSqFt() As Double
        Get
            Return m_TotalSqFt
        End Get
        Set(ByVal value As Double)
            m_TotalSqFt = value
        End Set
    End Property

#End Region

#Region "Constructors"

    Sub New()

    End Sub
    ''' <summary>
    ''' Copies all six properties, including theIndex, from the given instance; passing Nothing
    ''' throws at the first member access.
    ''' </summary>
    Sub New(ByVal NoShape As NoShape)
        With NoShape
            Me.NoShapeID = .NoShapeID
            Me.SquareFootID = .SquareFootID
            Me.Stories = .Stories
            Me.Description = .Description
            Me.theIndex = .theIndex
            Me.TotalSqFt = .TotalSqFt
        End With
    End Sub
    ''' <summary>
    ''' Loads through NoShapeDB.getNoShape and copies five of the six properties onto this instance,
    ''' leaving theIndex at its default.
    ''' </summary>
    Sub New(ByVal NoShapeID As Integer, ByVal TheType As String)
        Dim TempNoShape As New NoShape
        TempNoShape = NoShapeDB.getNoShape(NoShapeID, TheType)
        With TempNoShape
            Me.NoShapeID = .NoShapeID
            Me.SquareFootID = .SquareFootID
            Me.Stories = .Stories
            Me.Description = .Description
            Me.TotalSqFt = .TotalSqFt
        End With
    End Sub
#End Region

#Region "Shared Functions"

    ''' <summary>
    ''' The DB result goes through the copy constructor, theIndex included, so the caller gets a
    ''' separate instance.
    ''' </summary>
    Shared Function getNoShape(ByVal NoShapeID As String, ByVal TheType As String) As NoShape
        'returns the value of the instance from the db
        Return New NoShape(NoShapeDB.getNoShape(NoShapeID, TheType))
    End Function
    ''' <summary>
    ''' Every argument is passed straight through; no defaults or null handling happen at this
    ''' level.
    ''' </summary>
    Shared Sub updNoShape(ByVal NoShapeID As String, ByVal TotalSqFt As Double, ByVal Stories As Double, ByVal Description As String, ByVal TheType As String)
        'saves the updates to the db
        NoShapeDB.updNoShape(NoShapeID, TotalSqFt, Stories, Description, TheType)
    End Sub
    Shared Sub delNoShape(ByVal NoShapeID As String, ByVal TheType As String)
        'Deletes the object from the database
        NoShapeDB.delNoShape(NoShapeID, TheType)
    End Sub

    ''' <summary>
    ''' Copies the entries of NoShapeDB's collection into a new NoShapeCollection in the same order.
    ''' The NoShape objects are the same instances NoShapeDB returned, not clones; only the
    ''' collection is new.
    ''' </summary>
    Shared Function getAllNoShapes(ByVal SquareFoot As SquareFoot, ByVal TheType As String) As NoShapeCollection
        Dim tempcol As New NoShapeCollection
        tempcol = NoShapeDB.getAllNoShapes(SquareFoot, TheType)
        Dim mycollection As New NoShapeCollection
        For Each temp As NoShape In tempcol
            mycollection.add(temp)
        Next
        Return mycollection
    End Function


    ''' <summary>
    ''' The same copy as getAllNoShapes, but sourced from NoShapeDB's server variant.
    ''' </summary>
    Shared Function getAllNoShapesFromServer(ByVal SquareFoot As SquareFoot, ByVal TheType As String) As NoShapeCollection
        Dim tempcol As New NoShapeCollection
        tempcol = NoShapeDB.getAllNoShapesFromServer(SquareFoot, TheType)
        Dim mycollection As New NoShapeCollection
        For Each temp As NoShape In tempcol
            mycollection.add(temp)
        Next
        Return mycollection
    End Function

#End Region

End Class

''' <summary>
''' The same typed wrapper pattern as TheNFIPInfoCollection, applied to NoShape.
''' </summary>
Public Class NoShapeCollection
    Inherits CollectionBase
    Function item(ByVal index As Integer) As NoShape
        Return InnerList.Item(index)
    End Function
    Function add(ByVal item As NoShape) As Integer
        ' Returns the new item's zero-based index. For Each over the collection, as used in
        ' NoShape, walks the items in the order they were added.
        Return InnerList.Add(item)
    End Function
End Class
