' Reads and writes property records through named OleDb queries run as stored procedures. Each
' runs against either the local or the server database, chosen by passing "Local" or "Server" to
' the inherited ConnectionString lookup. Each method opens its own connection, adds parameters,
' runs the query and closes the connection in a Finally block, so no connection is held between
' calls. Read methods build TheProperty objects tagged with the source name, and write methods
' copy fields from a TheProperty into parameters. The OleDb provider binds parameters by position,
' not by name, so the order of each method's Add calls decides which value reaches which query
' parameter.
Imports System
Imports System.Data.SqlClient
Imports System.Data
Imports System.Data.OleDb
''' <summary>
''' Inherits DataAccess, whose ConnectionString function supplies the connection string for every
''' method except getAllProperties and getAllPropertiesAsTable. Those two take their connection from
''' TheDataBaseConnection.
''' </summary>
Public Class ThePropertyDB
    Inherits DataAccess

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Runs qryGetAllProperties on the local database and turns each returned row into a
    ''' TheProperty tagged "Local", in the order the query returns them. An empty result gives an
    ''' empty collection, not Nothing.
    ''' </summary>
    Public Shared Function getAllProperties() As ThePropertyCollection
        Dim ThePropertyCollection As New ThePropertyCollection
        Dim cmd As OleDb.OleDbCommand
        Dim DBConnection As New OleDbConnection
        ' ExecuteReader below runs without a call to Open, so the connection returned here must
        ' already be open. It is closed in the Finally block.
        DBConnection = TheDataBaseConnection.getLocalDatabaseConnection()
        cmd = New OleDbCommand("qryGetAllProperties", DBConnection)
        cmd.CommandType = CommandType.StoredProcedure
        Dim dataReader As OleDbDataReader
        dataReader = cmd.ExecuteReader
        Dim ThePropertyColl As New ThePropertyCollection
        Try
        ' HasRows lets an empty result skip the loop. Read would also return False at once, so the
        ' check only guards the loop.
        If dataReader.HasRows Then
            Do While dataReader.Read
                ' Passes the reader, positioned on the current row, together with the source tag
                ' "Local".
                Dim theDBProperty As New TheProperty((dataReader), "Local")
                ThePropertyColl.add(theDBProperty)
            Loop
        End If
        Finally
        ' Closing the reader and then the connection happens even if building a TheProperty
        ' throws. The exception still reaches the caller after both are closed.
        dataReader.Close()
        DBConnection.Close()
        End Try
        Return ThePropertyColl
    End Function


    ''' <summary>
    ''' Runs the same query as getAllProperties but returns the raw result columns in a DataTable
    ''' instead of TheProperty objects.
    ''' </summary>
    Public Shared Function getAllPropertiesAsTable() As DataTable


        Dim cmd As OleDb.OleDbCommand
        Dim DBConnection As New OleDbConnection
        DBConnection = TheDataBaseConnection.getLocalDatabaseConnection()
        cmd = New OleDbCommand("qryGetAllProperties", DBConnection)
        cmd.CommandType = CommandType.StoredProcedure
        Dim dataReader As OleDbDataReader
        dataReader = cmd.ExecuteReader
        Dim dtProperty As New DataTable
        Try
        ' DataTable.Load consumes the reader's first result set into the table.
        dtProperty.Load(dataReader)
        Finally
        dataReader.Close()
        DBConnection.Close()
        End Try
        Return dtProperty
    End Function
    ''' <summary>
    ''' Inserts a property row into the local database with qryAddProperty. It sends only the id,
    ''' the original database id, the structure type, an overwrite flag and a modification time.
    ''' Fields such as year of construction or coordinates are written only by updProperty.
    ''' </summary>
    Public Shared Sub AddProperty(ByVal saveProperty As TheProperty)
        ' The connection is opened before the Try. If Open fails, there is nothing to close and
        ' the exception goes straight to the caller.
        Dim DBConnection As New OleDb.OleDbConnection(ConnectionString("Local"))
        DBConnection.Open()

        Dim cmd As OleDb.OleDbCommand
        Dim ThePropertyIDParam As OleDb.OleDbParameter
        Dim OriginalDatabaseIDParam As OleDb.OleDbParameter
        Dim StructureTypeParam As OleDb.OleDbParameter
        Dim IsOverwriteableParam As OleDb.OleDbParameter
        Dim DateOfLastModificationParam As OleDb.OleDbParameter

        Try
        cmd = New OleDb.OleDbCommand("qryAddProperty", DBConnection)

        cmd.CommandType = CommandType.StoredProcedure

        ' Parameters bind by position, so this order must match the parameter order declared by
        ' qryAddProperty: PropertyID, OriginalDatabaseID, StructureType, IsOverwriteable,
        ' DateOfLastModification. The ParameterName values do not decide the match.
        ThePropertyIDParam = New OleDb.OleDbParameter
        ThePropertyIDParam.ParameterName = "PropertyID"
        ThePropertyIDParam.Value = saveProperty.ThePropertyID
        cmd.Parameters.Add(ThePropertyIDParam)

        OriginalDatabaseIDParam = New OleDb.OleDbParameter
        OriginalDatabaseIDParam.ParameterName = "OriginalDatabaseID"
        OriginalDatabaseIDParam.Value = saveProperty.OriginalDataBaseID
        cmd.Parameters.Add(OriginalDatabaseIDParam)

        StructureTypeParam = New OleDb.OleDbParameter
        StructureTypeParam.ParameterName = "StructureType"
        StructureTypeParam.Value = saveProperty.StructureType
        cmd.Parameters.Add(StructureTypeParam)

        IsOverwriteableParam = New OleDb.OleDbParameter
        IsOverwriteableParam.ParameterName = "IsOverwriteable"
        ' New rows are always marked overwriteable, whatever the property's own IsOverwritable
        ' value is.
        IsOverwriteableParam.Value = True
        cmd.Parameters.Add(IsOverwriteableParam)

        DateOfLastModificationParam = New OleDb.OleDbParameter
        DateOfLastModificationParam.ParameterName = "DateOfLastModification"
        ' The timestamp is sent as text formatted with the current culture. The stored value
        ' therefore depends on the machine's regional settings and on how the database parses that
        ' text.
        DateOfLastModificationParam.Value = Date.Now.ToString
        cmd.Parameters.Add(DateOfLastModificationParam)

        Dim dataReader As OleDbDataReader
        ' The insert returns no rows but still runs through ExecuteReader. The reader is closed at
        ' once and nothing is read from it.
        dataReader = cmd.ExecuteReader

        dataReader.Close()
        Finally
        DBConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same as AddProperty except that it inserts into the server database. The same parameter
    ''' order applies, and the overwrite flag is again forced to True.
    ''' </summary>
    Public Shared Sub AddPropertyServer(ByVal saveProperty As TheProperty)
        Dim DBConnection As New OleDb.OleDbConnection(ConnectionString("Server"))
        ' Open is outside the Try here as well, so a failed Open reaches the caller without a
        ' Close.
        DBConnection.Open()
        Try

        Dim cmd As OleDb.OleDbCommand
        Dim ThePropertyIDParam As OleDb.OleDbParameter
        Dim OriginalDatabaseIDParam As OleDb.OleDbParameter
        Dim StructureTypeParam As OleDb.OleDbParameter
        Dim IsOverwriteableParam As OleDb.OleDbParameter
        Dim DateOfLastModificationParam As OleDb.OleDbParameter

        ' Uses the same qryAddProperty name as the local insert, so both databases must define it
        ' with the same parameter order.
        cmd = New OleDb.OleDbCommand("qryAddProperty", DBConnection)

        cmd.CommandType = CommandType.StoredProcedure

        ThePropertyIDParam = New OleDb.OleDbParameter
        ThePropertyIDParam.ParameterName = "PropertyID"
        ThePropertyIDParam.Value = saveProperty.ThePropertyID
        cmd.Parameters.Add(ThePropertyIDParam)

        OriginalDatabaseIDParam = New OleDb.OleDbParameter
        OriginalDatabaseIDParam.ParameterName = "OriginalDatabaseID"
        OriginalDatabaseIDParam.Value = saveProperty.OriginalDataBaseID
        cmd.Parameters.Add(OriginalDatabaseIDParam)

        StructureTypeParam = New OleDb.OleDbParameter
        StructureTypeParam.ParameterName = "StructureType"
        StructureTypeParam.Value = saveProperty.StructureType
        cmd.Parameters.Add(StructureTypeParam)

        IsOverwriteableParam = New OleDb.OleDbParameter
        IsOverwriteableParam.ParameterName = "IsOverwriteable"
        IsOverwriteableParam.Value = True
        cmd.Parameters.Add(IsOverwriteableParam)

        DateOfLastModificationParam = New OleDb.OleDbParameter
        DateOfLastModificationParam.ParameterName = "DateOfLastModification"
        DateOfLastModificationParam.Value = Date.Now.ToString
        cmd.Parameters.Add(DateOfLastModificationParam)

        Dim dataReader As OleDbDataReader
        dataReader = cmd.ExecuteReader

        dataReader.Close()
        Finally
        DBConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Updates an existing local property row through qryUpdateProperty, using all the editable
    ''' fields of saveProperty and stamping the current time. This code does not check how many rows
    ''' were affected, so an unknown PropertyID goes unnoticed here.
    ''' </summary>
    Public Shared Sub updProperty(ByVal saveProperty As TheProperty)
        Dim DBConnection As New OleDb.OleDbConnection(ConnectionString("Local"))
        DBConnection.Open()
        Try

        Dim cmd As OleDb.OleDbCommand
        Dim ThePropertyIDParam As OleDb.OleDbParameter
        Dim YearOfConstructionParam As OleDb.OleDbParameter
        Dim LongitudeParam As OleDb.OleDbParameter
        Dim LatitudeParam As OleDb.OleDbParameter
        Dim DatumParam As OleDb.OleDbParameter
        Dim StructureTypeParam As OleDb.OleDbParameter
        Dim FloorElevationParam As OleDb.OleDbParameter
        Dim ResidenceInformationParam As OleDb.OleDbParameter
        Dim IsOverWritableParam As OleDb.OleDbParameter
        Dim DateOfLastModificationParam As OleDb.OleDbParameter
        Dim ResidenceTypeIDParam As OleDb.OleDbParameter
        Dim StoriesIDParam As OleDb.OleDbParameter
        Dim StructureUseIDParam As OleDb.OleDbParameter
        Dim QualityIDParam As OleDb.OleDbParameter
        Dim ParcelNumberParam As OleDb.OleDbParameter
        Dim LotNumberParam As OleDb.OleDbParameter
        Dim SubdivisionParam As OleDb.OleDbParameter

        cmd = New OleDb.OleDbCommand("qryUpdateProperty", DBConnection)
        cmd.CommandType = CommandType.StoredProcedure

        ' The Add calls below set the binding order: the four lookup ids, then parcel, lot and
        ' subdivision, then the construction and location fields, structure type, floor elevation,
        ' residence information, overwrite flag and timestamp, and finally PropertyID. PropertyID
        ' must stay last to line up with the query's last parameter.
        ResidenceTypeIDParam = New OleDb.OleDbParameter
        ResidenceTypeIDParam.ParameterName = "ResidenceTypeID"
        ' The four id values are sent as given, with no Nothing check, unlike the text fields that
        ' follow.
        ResidenceTypeIDParam.Value = saveProperty.ResidenceTypeID
        cmd.Parameters.Add(ResidenceTypeIDParam)

        StoriesIDParam = New OleDb.OleDbParameter
        StoriesIDParam.ParameterName = "StoriesID"
        StoriesIDParam.Value = saveProperty.StoriesID
        cmd.Parameters.Add(StoriesIDParam)

        StructureUseIDParam = New OleDb.OleDbParameter
        StructureUseIDParam.ParameterName = "StructureUseID"
        StructureUseIDParam.Value = saveProperty.StructureUseID
        cmd.Parameters.Add(StructureUseIDParam)

        QualityIDParam = New OleDb.OleDbParameter
        QualityIDParam.ParameterName = "QualityID"
        QualityIDParam.Value = saveProperty.QualityID
        cmd.Parameters.Add(QualityIDParam)

        ParcelNumberParam = New OleDb.OleDbParameter
        ParcelNumberParam.ParameterName = "ParcelNumber"
        ParcelNumberParam.Value = saveProperty.ParcelNumber
        ' Optional text fields that are Nothing are sent as "", so every position gets a value.
        ' For example, a property with no parcel number is saved with an empty parcel number.
        If ParcelNumberParam.Value Is Nothing Then ParcelNumberParam.Value = ""
        cmd.Parameters.Add(ParcelNumberParam)

        LotNumberParam = New OleDb.OleDbParameter
        LotNumberParam.ParameterName = "LotNumber"
        LotNumberParam.Value = saveProperty.LotNumber
        If LotNumberParam.Value Is Nothing Then LotNumberParam.Value = ""
        cmd.Parameters.Add(LotNumberParam)

        SubdivisionParam = New OleDb.OleDbParameter
        SubdivisionParam.ParameterName = "Subdivision"
        SubdivisionParam.Value = saveProperty.Subdivision
        If SubdivisionParam.Value Is Nothing Then SubdivisionParam.Value = ""
        cmd.Parameters.Add(SubdivisionParam)

        YearOfConstructionParam = New OleDb.OleDbParameter
        YearOfConstructionParam.ParameterName = "YearOfConstruction"
        YearOfConstructionParam.Value = saveProperty.YearOfConstruction
        If YearOfConstructionParam.Value Is Nothing Then YearOfConstructionParam.Value = ""
        cmd.Parameters.Add(YearOfConstructionParam)

        LongitudeParam = New OleDb.OleDbParameter
        LongitudeParam.ParameterName = "Longitude"
        LongitudeParam.Value = saveProperty.Longitude
        If LongitudeParam.Value Is Nothing Then LongitudeParam.Value = ""
        cmd.Parameters.Add(LongitudeParam)

        LatitudeParam = New OleDb.OleDbParameter
        LatitudeParam.ParameterName = "Latitude"
        LatitudeParam.Value = saveProperty.Latitude
        If LatitudeParam.Value Is Nothing Then LatitudeParam.Value = ""
        cmd.Parameters.Add(LatitudeParam)

        DatumParam = New OleDb.OleDbParameter
        DatumParam.ParameterName = "Datum"
        DatumParam.Value = saveProperty.Datum
        If DatumParam.Value Is Nothing Then DatumParam.Value = ""
        cmd.Parameters.Add(DatumParam)

        StructureTypeParam = New OleDb.OleDbParameter
        StructureTypeParam.ParameterName = "StructureType"
        StructureTypeParam.Value = saveProperty.StructureType
        ' StructureType is sent without a Nothing check, unlike the text fields around it.
        cmd.Parameters.Add(StructureTypeParam)

        FloorElevationParam = New OleDb.OleDbParameter
        FloorElevationParam.ParameterName = "FloorElevation"
        FloorElevationParam.Value = saveProperty.FloorElevation
        If FloorElevationParam.Value Is Nothing Then FloorElevationParam.Value = ""
        cmd.Parameters.Add(FloorElevationParam)

        ResidenceInformationParam = New OleDb.OleDbParameter
        ResidenceInformationParam.ParameterName = "ResidenceInformation"
        ResidenceInformationParam.Value = saveProperty.ResidenceInformation
        If ResidenceInformationParam.Value Is Nothing Then ResidenceInformationParam.Value = ""
        cmd.Parameters.Add(ResidenceInformationParam)

        IsOverWritableParam = New OleDb.OleDbParameter
        IsOverWritableParam.ParameterName = "IsOverWritable"
        ' Unlike AddProperty, the flag here comes from the property itself, so an update can turn
        ' overwriting off.
        IsOverWritableParam.Value = saveProperty.IsOverwritable

        cmd.Parameters.Add(IsOverWritableParam)

        DateOfLastModificationParam = New OleDb.OleDbParameter
        DateOfLastModificationParam.ParameterName = "DateOfLastModification"
        DateOfLastModificationParam.Value = Date.Now.ToString
        cmd.Parameters.Add(DateOfLastModificationParam)

        ' Added last so it lines up with the final parameter of qryUpdateProperty.
        ThePropertyIDParam = New OleDb.OleDbParameter
        ThePropertyIDParam.ParameterName = "PropertyID"
        ThePropertyIDParam.Value = saveProperty.ThePropertyID
        cmd.Parameters.Add(ThePropertyIDParam)

        Dim dataReader As OleDbDataReader
        dataReader = cmd.ExecuteReader

        dataReader.Close()
        Finally
        DBConnection.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Server copy of updProperty, with the same query, parameters and order. Any change to one
    ''' method's parameter list must also be made in the other, or the two databases receive
    ''' different values.
    ''' </summary>
    Public Shared Sub updPropertyServer(ByVal saveProperty As TheProperty)
        Dim DBConnection As New OleDb.OleDbConnection(ConnectionString("Server"))
        DBConnection.Open()
        Try

        Dim cmd As OleDb.OleDbCommand
        Dim ThePropertyIDParam As OleDb.OleDbParameter
        Dim YearOfConstructionParam As OleDb.OleDbParameter
        Dim LongitudeParam As OleDb.OleDbParameter
        Dim LatitudeParam As OleDb.OleDbParameter
        Dim DatumParam As OleDb.OleDbParameter
        Dim StructureTypeParam As OleDb.OleDbParameter
        Dim FloorElevationParam As OleDb.OleDbParameter
        Dim ResidenceInformationParam As OleDb.OleDbParameter
        Dim IsOverWritableParam As OleDb.OleDbParameter
        Dim DateOfLastModificationParam As OleDb.OleDbParameter
        Dim ResidenceTypeIDParam As OleDb.OleDbParameter
        Dim StoriesIDParam As OleDb.OleDbParameter
        Dim StructureUseIDParam As OleDb.OleDbParameter
        Dim QualityIDParam As OleDb.OleDbParameter
        Dim ParcelNumberParam As OleDb.OleDbParameter
        Dim LotNumberParam As OleDb.OleDbParameter
        Dim SubdivisionParam As OleDb.OleDbParameter

        ' The server's qryUpdateProperty must list its parameters in the same order as the Add
        ' calls below.
        cmd = New OleDb.OleDbCommand("qryUpdateProperty", DBConnection)
        cmd.CommandType = CommandType.StoredProcedure

        ResidenceTypeIDParam = New OleDb.OleDbParameter
        ResidenceTypeIDParam.ParameterName = "ResidenceTypeID"
        ResidenceTypeIDParam.Value = saveProperty.ResidenceTypeID
        cmd.Parameters.Add(ResidenceTypeIDParam)

        StoriesIDParam = New OleDb.OleDbParameter
        StoriesIDParam.ParameterName = "StoriesID"
        StoriesIDParam.Value = saveProperty.StoriesID
        cmd.Parameters.Add(StoriesIDParam)

        StructureUseIDParam = New OleDb.OleDbParameter
        StructureUseIDParam.ParameterName = "StructureUseID"
        StructureUseIDParam.Value = saveProperty.StructureUseID
        cmd.Parameters.Add(StructureUseIDParam)

        QualityIDParam = New OleDb.OleDbParameter
        QualityIDParam.ParameterName = "QualityID"
        QualityIDParam.Value = saveProperty.QualityID
        cmd.Parameters.Add(QualityIDParam)

        ParcelNumberParam = New OleDb.OleDbParameter
        ParcelNumberParam.ParameterName = "ParcelNumber"
        ParcelNumberParam.Value = saveProperty.ParcelNumber
        ' Same Nothing-to-"" substitution as in updProperty, applied to the same text fields.
        If ParcelNumberParam.Value Is Nothing Then ParcelNumberParam.Value = ""
        cmd.Parameters.Add(ParcelNumberParam)

        LotNumberParam = New OleDb.OleDbParameter
        LotNumberParam.ParameterName = "LotNumber"
        LotNumberParam.Value = saveProperty.LotNumber
        If LotNumberParam.Value Is Nothing Then LotNumberParam.Value = ""
        cmd.Parameters.Add(LotNumberParam)

        SubdivisionParam = New OleDb.OleDbParameter
        SubdivisionParam.ParameterName = "Subdivision"
        SubdivisionParam.Value = saveProperty.Subdivision
        If SubdivisionParam.Value Is Nothing Then SubdivisionParam.Value = ""
        cmd.Parameters.Add(SubdivisionParam)

        YearOfConstructionParam = New OleDb.OleDbParameter
        YearOfConstructionParam.ParameterName = "YearOfConstruction"
        YearOfConstructionParam.Value = saveProperty.YearOfConstruction
        If YearOfConstructionParam.Value Is Nothing Then YearOfConstructionParam.Value = ""
        cmd.Parameters.Add(YearOfConstructionParam)

        LongitudeParam = New OleDb.OleDbParameter
        LongitudeParam.ParameterName = "Longitude"
        LongitudeParam.Value = saveProperty.Longitude
        If LongitudeParam.Value Is Nothing Then LongitudeParam.Value = ""
        cmd.Parameters.Add(LongitudeParam)

        LatitudeParam = New OleDb.OleDbParameter
        LatitudeParam.ParameterName = "Latitude"
        LatitudeParam.Value = saveProperty.Latitude
        If LatitudeParam.Value Is Nothing Then LatitudeParam.Value = ""
        cmd.Parameters.Add(LatitudeParam)

        DatumParam = New OleDb.OleDbParameter
        DatumParam.ParameterName = "Datum"
        DatumParam.Value = saveProperty.Datum
        If DatumParam.Value Is Nothing Then DatumParam.Value = ""
        cmd.Parameters.Add(DatumParam)

        StructureTypeParam = New OleDb.OleDbParameter
        StructureTypeParam.ParameterName = "StructureType"
        StructureTypeParam.Value = saveProperty.StructureType
        cmd.Parameters.Add(StructureTypeParam)

        FloorElevationParam = New OleDb.OleDbParameter
        FloorElevationParam.ParameterName = "FloorElevation"
        FloorElevationParam.Value = saveProperty.FloorElevation
        If FloorElevationParam.Value Is Nothing Then FloorElevationParam.Value = ""
        cmd.Parameters.Add(FloorElevationParam)

        ResidenceInformationParam = New OleDb.OleDbParameter
        ResidenceInformationParam.ParameterName = "ResidenceInformation"
        ResidenceInformationParam.Value = saveProperty.ResidenceInformation
        If ResidenceInformationParam.Value Is Nothing Then ResidenceInformationParam.Value = ""
        cmd.Parameters.Add(ResidenceInformationParam)

        IsOverWritableParam = New OleDb.OleDbParameter
        IsOverWritableParam.ParameterName = "IsOverWritable"
        IsOverWritableParam.Value = saveProperty.IsOverwritable

        cmd.Parameters.Add(IsOverWritableParam)

        DateOfLastModificationParam = New OleDb.OleDbParameter
        DateOfLastModificationParam.ParameterName = "DateOfLastModification"
        ' The server row receives this machine's local time as text, not a time taken on the
        ' server.
        DateOfLastModificationParam.Value = Date.Now.ToString
        cmd.Parameters.Add(DateOfLastModificationParam)

        ThePropertyIDParam = New OleDb.OleDbParameter
        ThePropertyIDParam.ParameterName = "PropertyID"
        ' PropertyID is last, matching the final query parameter.
        ThePropertyIDParam.Value = saveProperty.ThePropertyID
        cmd.Parameters.Add(ThePropertyIDParam)

        Dim dataReader As OleDbDataReader
        dataReader = cmd.ExecuteReader

        dataReader.Close()
        Finally
        DBConnection.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Reads one property from the local database by id and returns it tagged "Local". If no row
    ''' matches, the result is a new, empty TheProperty, not Nothing, so callers must check its
    ''' fields to tell a miss from a hit.
    ''' </summary>
    Public Shared Function getTheProperty(ByVal ThePropertyID As String) As TheProperty
        Dim DBConnection As New OleDb.OleDbConnection(ConnectionString("Local"))
        DBConnection.Open()
        Try

        Dim cmd As OleDb.OleDbCommand
        Dim ThePropertyIDParam As OleDb.OleDbParameter
        cmd = New OleDb.OleDbCommand("qryGetProperty", DBConnection)

        cmd.CommandType = CommandType.StoredProcedure

        ThePropertyIDParam = New OleDb.OleDbParameter
        ' The name ThePropertyID differs from the PropertyID used by the other queries. This has
        ' no effect, because OleDb binds by position and this is the only parameter.
        ThePropertyIDParam.ParameterName = "ThePropertyID"
        ThePropertyIDParam.Value = ThePropertyID
        cmd.Parameters.Add(ThePropertyIDParam)


        Dim dataReader As OleDbDataReader
        dataReader = cmd.ExecuteReader
        Dim resultProperty As New TheProperty
        ' Only the first row is read; any further rows for the same id are ignored.
        If dataReader.Read Then
            Dim theDBProperty As New TheProperty(dataReader, "Local")

            resultProperty = theDBProperty
        End If
        dataReader.Close()
        ' A Return inside the Try still runs the Finally. The connection is closed after the
        ' result is computed and before the caller receives it.
        Return resultProperty
        Finally
        DBConnection.Close()
        End Try
    End Function

    ''' <summary>
    ''' Server counterpart of getTheProperty. The row is tagged "Server", and a miss again yields an
    ''' empty TheProperty.
    ''' </summary>
    Public Shared Function getThePropertyFromServer(ByVal ThePropertyID As String) As TheProperty
        Dim DBConnection As New OleDb.OleDbConnection(ConnectionString("Server"))
        DBConnection.Open()
        Try

        Dim cmd As OleDb.OleDbCommand
        Dim ThePropertyIDParam As OleDb.OleDbParameter

        cmd = New OleDb.OleDbCommand("qryGetProperty", DBConnection)
        cmd.CommandType = CommandType.StoredProcedure

        ThePropertyIDParam = New OleDb.OleDbParameter
        ThePropertyIDParam.ParameterName = "ThePropertyID"
        ThePropertyIDParam.Value = ThePropertyID
        cmd.Parameters.Add(ThePropertyIDParam)

        Dim dataReader As OleDbDataReader
        dataReader = cmd.ExecuteReader

        Dim resultProperty As New TheProperty

        If dataReader.Read Then
            ' The "Server" tag is the only difference in how the row becomes a TheProperty.
            Dim theDBProperty As New TheProperty(dataReader, "Server")

            resultProperty = theDBProperty

        End If

        dataReader.Close()
        Return resultProperty
        Finally
        DBConnection.Close()
        End Try

    End Function
    ''' <summary>
    ''' Runs qryDelProperty on the local database for one id. A nonexistent id is not detected here.
    ''' </summary>
    Public Shared Sub deleteProperty(ByVal PropertyID As String)
        Dim DBConnection As New OleDb.OleDbConnection(ConnectionString("Local"))
        DBConnection.Open()
        Try

        Dim cmd As OleDb.OleDbCommand
        Dim ThePropertyIDParam As OleDb.OleDbParameter


        cmd = New OleDb.OleDbCommand("qryDelProperty", DBConnection)
        cmd.CommandType = CommandType.StoredProcedure

        ThePropertyIDParam = New OleDb.OleDbParameter
        ThePropertyIDParam.ParameterName = "PropertyID"
        ThePropertyIDParam.Value = PropertyID

        cmd.Parameters.Add(ThePropertyIDParam)

        Dim dataReader As OleDbDataReader
        dataReader = cmd.ExecuteReader

        dataReader.Close()
        Finally
        DBConnection.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Clears the import flag. IsImport is always sent as False, whatever the property's current
    ''' state.
    ''' </summary>
    Public Shared Sub setIsImport(ByVal savePropertyID As String)
        Dim DBConnection As New OleDb.OleDbConnection(ConnectionString("Local"))
        DBConnection.Open()
        Try

        Dim cmd As OleDb.OleDbCommand
        Dim ThePropertyIDParam As OleDb.OleDbParameter
        Dim ThePropertyStatusParam As OleDb.OleDbParameter

        cmd = New OleDb.OleDbCommand("qrySetPropertyIsImport", DBConnection)
        cmd.CommandType = CommandType.StoredProcedure

        ' IsImport is added before PropertyID to match the parameter order of
        ' qrySetPropertyIsImport.
        ThePropertyStatusParam = New OleDb.OleDbParameter
        ThePropertyStatusParam.ParameterName = "IsImport"
        ThePropertyStatusParam.Value = False

        cmd.Parameters.Add(ThePropertyStatusParam)

        ThePropertyIDParam = New OleDb.OleDbParameter
        ThePropertyIDParam.ParameterName = "PropertyID"
        ThePropertyIDParam.Value = savePropertyID

        cmd.Parameters.Add(ThePropertyIDParam)

        Dim dataReader As OleDbDataReader
        dataReader = cmd.ExecuteReader

        dataReader.Close()
        Finally
        DBConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same local qryGetProperty lookup as getTheProperty and builds the result the same
    ''' way, so both return the same data for an id. An unknown id gives an empty TheProperty.
    ''' </summary>
    Public Shared Function getFullPropertyInfo(ByVal ThePropertyID As String) As TheProperty
        Dim DBConnection As New OleDb.OleDbConnection(ConnectionString("Local"))
        DBConnection.Open()
        Try

        Dim cmd As OleDb.OleDbCommand
        Dim ThePropertyIDParam As OleDb.OleDbParameter

        cmd = New OleDb.OleDbCommand("qryGetProperty", DBConnection)
        cmd.CommandType = CommandType.StoredProcedure

        ThePropertyIDParam = New OleDb.OleDbParameter
        ThePropertyIDParam.ParameterName = "ThePropertyID"
        ThePropertyIDParam.Value = ThePropertyID
        cmd.Parameters.Add(ThePropertyIDParam)

        Dim dataReader As OleDbDataReader
        dataReader = cmd.ExecuteReader
        Dim theEstimate As New TheProperty
        If dataReader.Read Then
            Dim theDBEstimate As New TheProperty(dataReader, "Local")

            theEstimate = theDBEstimate
        End If
        dataReader.Close()
        Return theEstimate
        Finally
        DBConnection.Close()
        End Try
    End Function


    ''' <summary>
    ''' Updates only the coordinates of a local property, binding Latitude, Longitude and then
    ''' PropertyID. The caller's strings are passed through without conversion or a Nothing check.
    ''' </summary>
    Public Shared Sub updateLatLong(ByVal thePropertyID As String, ByVal Latitude As String, ByVal Longitude As String)
        Dim DBConnection As New OleDb.OleDbConnection(ConnectionString("Local"))
        DBConnection.Open()
        Try

        Dim cmd As OleDb.OleDbCommand
        Dim ThePropertyIDParam As OleDb.OleDbParameter
        Dim LatitudeParam As OleDb.OleDbParameter
        Dim LongitudeParam As OleDb.OleDbParameter


        cmd = New OleDb.OleDbCommand("qryUpdateLatLong", DBConnection)
        cmd.CommandType = CommandType.StoredProcedure

        LatitudeParam = New OleDb.OleDbParameter
        LatitudeParam.ParameterName = "Latitude"
        LatitudeParam.Value = Latitude
        cmd.Parameters.Add(LatitudeParam)

        LongitudeParam = New OleDb.OleDbParameter
        LongitudeParam.ParameterName = "Longitude"
        LongitudeParam.Value = Longitude
        cmd.Parameters.Add(LongitudeParam)

        ThePropertyIDParam = New OleDb.OleDbParameter
        ThePropertyIDParam.ParameterName = "PropertyID"
        ThePropertyIDParam.Value = thePropertyID
        cmd.Parameters.Add(ThePropertyIDParam)
        Dim dataReader As OleDbDataReader
        dataReader = cmd.ExecuteReader

        dataReader.Close()
        Finally
        DBConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sets only the structure type of a local property through qrySetPropertyStructureType,
    ''' binding the type first and the id second.
    ''' </summary>
    Public Shared Sub setStructureType(ByVal thePropertyID As String, ByVal StructureTpye As String)

        Dim DBConnection As New OleDb.OleDbConnection(ConnectionString("Local"))
        DBConnection.Open()
        Try

        Dim cmd As OleDb.OleDbCommand
        Dim ThePropertyIDParam As OleDb.OleDbParameter
        Dim StructureTypeParam As OleDb.OleDbParameter

        cmd = New OleDb.OleDbCommand("qrySetPropertyStructureType", DBConnection)
        cmd.CommandType = CommandType.StoredProcedure

        StructureTypeParam = New OleDb.OleDbParameter
        ' The parameter name keeps the StructureTpye spelling. Binding is by position, so only its
        ' place before PropertyID matters.
        StructureTypeParam.ParameterName = "StructureTpye"
        StructureTypeParam.Value = StructureTpye

        cmd.Parameters.Add(StructureTypeParam)

        ThePropertyIDParam = New OleDb.OleDbParameter
        ThePropertyIDParam.ParameterName = "PropertyID"
        ThePropertyIDParam.Value = thePropertyID

        cmd.Parameters.Add(ThePropertyIDParam)

        Dim dataReader As OleDbDataReader
        dataReader = cmd.ExecuteReader

        dataReader.Close()
        Finally
        DBConnection.Close()
        End Try


    End Sub


    ''' <summary>
    ''' Server counterpart of deleteProperty, using the same qryDelProperty query. Any local row for
    ''' the id is left untouched.
    ''' </summary>
    Public Shared Sub deletePropertyFromServer(ByVal PropertyID As String)

        Dim DBConnection As New OleDb.OleDbConnection(ConnectionString("Server"))
        DBConnection.Open()
        Try

        Dim cmd As OleDb.OleDbCommand
        Dim ThePropertyIDParam As OleDb.OleDbParameter


        cmd = New OleDb.OleDbCommand("qryDelProperty", DBConnection)
        cmd.CommandType = CommandType.StoredProcedure

        ThePropertyIDParam = New OleDb.OleDbParameter
        ThePropertyIDParam.ParameterName = "PropertyID"
        ThePropertyIDParam.Value = PropertyID

        cmd.Parameters.Add(ThePropertyIDParam)

        Dim dataReader As OleDbDataReader
        dataReader = cmd.ExecuteReader

        dataReader.Close()
        Finally
        DBConnection.Close()
        End Try

    End Sub
End Class
