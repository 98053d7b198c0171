' Carries one flat record of default values (location, community, panel, inspection, damage and
' flood fields) and moves it between OLE DB readers and callers. DefaultValues is built empty,
' copied from another instance, or filled from the current row of a reader. Its shared methods
' forward to DefaultValuesDB, and the two get methods copy that class's results into a fresh
' DefaultValuesCollection. DefaultValuesCollection is an ArrayList-backed typed list with
' zero-based access.
Option Strict On
Option Explicit On
Imports System
Imports System.Data.SqlClient

''' <summary>
''' Every field is a string except StateID, CountyID and BFE, including dates and years, so no
''' parsing or validation happens here. The three numeric fields default to 0 and the rest to
''' Nothing.
''' </summary>
Public Class DefaultValues


    Private m_City As String
    ''' <summary>
    ''' 0 also stands for "not loaded", because the reader constructor leaves the field untouched
    ''' when the State column is DBNull.
    ''' </summary>
    Private m_StateID As Integer
    Private m_CountyID As Integer
    Private m_Zip As String
    Private m_NFIPCommunityID As String
    Private m_NFIPCommunityName As String
    Private m_Datum As String
    Private m_YearOfConstruction As String
    Private m_DateDamagedOccurred As String
    Private m_CauseOfDamage As String
    Private m_DurationOfFlood As String
    Private m_DurationOfFloodUnit As String
    Private m_RegulatoryFloodway As String
    Private m_LocalMultiplier As String
    Private m_InspectedBy As String
    Private m_InspectorsPhone As String
    Private m_DateOfInspection As String
    Private m_FirmPanelNumber As String
    Private m_Suffix As String
    Private m_DateOfFirmPanel As String
    Private m_FirmZone As String
    ''' <summary>
    ''' BFE is the only floating-point field; after reader construction a stored 0 cannot be told
    ''' apart from a DBNull column.
    ''' </summary>
    Private m_BFE As Double
    Private m_CommunityUse As String

    Public Property City() As String
        Get
            Return m_City
        End Get
        Set(ByVal newValue As String)
            m_City = newValue
        End Set
    End Property
    Public Property StateID() As Integer
        Get
            Return m_StateID
        End Get
        Set(ByVal newValue As Integer)
            m_StateID = newValue
        End Set
    End Property
    Public Property CountyID() As Integer
        Get
            Return m_CountyID
        End Get
        Set(ByVal newValue As Integer)
            m_CountyID = newValue
        End Set
    End Property
    Public Property Zip() As String
        Get
            Return m_Zip
        End Get
        Set(ByVal newValue As String)
            m_Zip = newValue
        End Set
    End Property
    Public Property NFIPCommunityID() As String
        Get
            Return m_NFIPCommunityID
        End Get
        Set(ByVal newValue As String)
            m_NFIPCommunityID = newValue
        End Set
    End Property
    Public Property NFIPCommunityName() As String
        Get
            Return m_NFIPCommunityName
        End Get
        Set(ByVal newValue As String)
            m_NFIPCommunityName = newValue
        End Set
    End Property
    Public Property Datum() As String
        Get
            Return m_Datum
        End Get
        Set(ByVal newValue As String)
            m_Datum = newValue
        End Set
    End Property
    Public Property YearOfConstruction() As String
        Get
            Return m_YearOfConstruction
        End Get
        Set(ByVal newValue As String)
            m_YearOfConstruction = newValue
        End Set
    End Property
    Public Property DateDamagedOccurred() As String
        Get
            Return m_DateDamagedOccurred
        End Get
        Set(ByVal newValue As String)
            m_DateDamagedOccurred = newValue
        End Set
    End Property
    Public Property CauseOfDamage() As String
        Get
            Return m_CauseOfDamage
        End Get
        Set(ByVal newValue As String)
            m_CauseOfDamage = newValue
        End Set
    End Property
    Public Property DurationOfFlood() As String
        Get
            Return m_DurationOfFlood
        End Get
        Set(ByVal newValue As String)
            m_DurationOfFlood = newValue
        End Set
    End Property
    Public Property DurationOfFloodUnit() As String
        Get
            Return m_DurationOfFloodUnit
        End Get
        Set(ByVal newValue As String)
            m_DurationOfFloodUnit = newValue
        End Set
    End Property
    Public Property RegulatoryFloodway() As String
        Get
            Return m_RegulatoryFloodway
        End Get
        Set(ByVal newValue As String)
            m_RegulatoryFloodway = newValue
        End Set
    End Property
    Public Property LocalMultiplier() As String
        Get
            Return m_LocalMultiplier
        End Get
        Set(ByVal newValue As String)
            m_LocalMultiplier = newValue
        End Set
    End Property
    Public Property InspectedBy() As String
        Get
            Return m_InspectedBy
        End Get
        Set(ByVal newValue As String)
            m_InspectedBy = newValue
        End Set
    End Property
    Public Property InspectorsPhone() As String
        Get
            Return m_InspectorsPhone
        End Get
        Set(ByVal newValue As String)
            m_InspectorsPhone = newValue
        End Set
    End Property
    Public Property DateOfInspection() As String
        Get
            Return m_DateOfInspection
        End Get
        Set(ByVal newValue As String)
            m_DateOfInspection = newValue
        End Set
    End Property
    Public Property FirmPanelNumber() As String
        Get
            Return m_FirmPanelNumber
        End Get
        Set(ByVal newValue As String)
            m_FirmPanelNumber = newValue
        End Set
    End Property
    Public Property Suffix() As String
        Get
            Return m_Suffix
        End Get
        Set(ByVal newValue As String)
            m_Suffix = newValue
        End Set
    End Property
    Public Property DateOfFirmPanel() As String
        Get
            Return m_DateOfFirmPanel
        End Get
        Set(ByVal newValue As String)
            m_DateOfFirmPanel = newValue
        End Set
    End Property
    Public Property FirmZone() As String
        Get
            Return m_FirmZone
        End Get
        Set(ByVal newValue As String)
            m_FirmZone = newValue
        End Set
    End Property
    Public Property BFE() As Double
        Get
            Return m_BFE
        End Get
        Set(ByVal newValue As Double)
            m_BFE = newValue
        End Set
    End Property
    Public Property CommunityUse() As String
        Get
            Return m_CommunityUse
        End Get
        Set(ByVal newValue As String)
            m_CommunityUse = newValue
        End Set
    End Property

    '***********************************************************************************************
    '* Creates a DefaultValues object.  Use the properties to get/set the values
    Public Sub New()


    End Sub

    '* Creates a DefaultValues object.
    Public Sub New(ByVal DefaultValues As DefaultValues)

        ' Copies field by field. Strings are immutable, so the copy stays independent of the
        ' source. A Nothing source throws NullReferenceException.
        With DefaultValues

            m_City = .City
            m_StateID = .StateID
            m_CountyID = .CountyID
            m_Zip = .Zip
            m_NFIPCommunityID = .NFIPCommunityID
            m_NFIPCommunityName = .NFIPCommunityName
            m_Datum = .Datum
            m_YearOfConstruction = .YearOfConstruction
            m_DateDamagedOccurred = .DateDamagedOccurred
            m_CauseOfDamage = .CauseOfDamage
            m_DurationOfFlood = .DurationOfFlood
            m_DurationOfFloodUnit = .DurationOfFloodUnit
            m_RegulatoryFloodway = .RegulatoryFloodway
            m_LocalMultiplier = .LocalMultiplier
            m_InspectedBy = .InspectedBy
            m_InspectorsPhone = .InspectorsPhone
            m_DateOfInspection = .DateOfInspection
            m_FirmPanelNumber = .FirmPanelNumber
            m_Suffix = .Suffix
            m_DateOfFirmPanel = .DateOfFirmPanel
            m_FirmZone = .FirmZone
            m_BFE = .BFE
            m_CommunityUse = .CommunityUse

        End With

    End Sub

    '*  Creates a DefaultValues object from a DataReader.
    Public Sub New(ByVal reader As OleDb.OleDbDataReader, Optional ByVal TheDataBase As String = "Local")

        Dim tempDefaultValues As New DefaultValues()

        With tempDefaultValues

            ' Can see that we're not throwing exceptions for missing data.
            If Not IsDBNull(reader("City")) Then m_City = CStr(reader("City"))
            ' State and County are converted with CInt, so text that is not numeric throws
            ' InvalidCastException; for example "12" becomes 12, and DBNull leaves 0.
            If Not IsDBNull(reader("State")) Then m_StateID = CInt(reader("State"))
            If Not IsDBNull(reader("County")) Then m_CountyID = CInt(reader("County"))
            If Not IsDBNull(reader("Zip")) Then m_Zip = CStr(reader("Zip"))
            ' Each column is looked up by name on the current row, so the reader must already be
            ' positioned by Read and expose every name used here, or the indexer throws.
            If Not IsDBNull(reader("NFIPCommunityID")) Then m_NFIPCommunityID = CStr(reader("NFIPCommunityID"))
            If Not IsDBNull(reader("NFIPCommunityName")) Then m_NFIPCommunityName = CStr(reader("NFIPCommunityName"))
            If Not IsDBNull(reader("Datum")) Then m_Datum = CStr(reader("Datum"))
            If Not IsDBNull(reader("YearOfConstruction")) Then m_YearOfConstruction = CStr(reader("YearOfConstruction"))
            ' Date columns are turned into text with CStr, so the text takes the current culture's
            ' date format and is not a fixed layout.
            If Not IsDBNull(reader("DateDamagedOccurred")) Then m_DateDamagedOccurred = CStr(reader("DateDamagedOccurred"))
            If Not IsDBNull(reader("CauseOfDamage")) Then m_CauseOfDamage = CStr(reader("CauseOfDamage"))
            If Not IsDBNull(reader("DurationOfFlood")) Then m_DurationOfFlood = CStr(reader("DurationOfFlood"))
            If Not IsDBNull(reader("DurationOfFloodUnit")) Then m_DurationOfFloodUnit = CStr(reader("DurationOfFloodUnit"))
            If Not IsDBNull(reader("RegulatoryFloodway")) Then m_RegulatoryFloodway = CStr(reader("RegulatoryFloodway"))
            If Not IsDBNull(reader("LocalMultiplier")) Then m_LocalMultiplier = CStr(reader("LocalMultiplier"))
            If Not IsDBNull(reader("InspectedBy")) Then m_InspectedBy = CStr(reader("InspectedBy"))
            ' The column is named InspectedPhone while the property is InspectorsPhone, so the
            ' query must keep that column name or this line throws.
            If Not IsDBNull(reader("InspectedPhone")) Then m_InspectorsPhone = CStr(reader("InspectedPhone"))
            If Not IsDBNull(reader("DateOfInspection")) Then m_DateOfInspection = CStr(reader("DateOfInspection"))
            If Not IsDBNull(reader("FirmPanelNumber")) Then m_FirmPanelNumber = CStr(reader("FirmPanelNumber"))
            If Not IsDBNull(reader("Suffix")) Then m_Suffix = CStr(reader("Suffix"))
            If Not IsDBNull(reader("DateOfFirmPanel")) Then m_DateOfFirmPanel = CStr(reader("DateOfFirmPanel"))
            If Not IsDBNull(reader("FirmZone")) Then m_FirmZone = CStr(reader("FirmZone"))
            ' CDbl accepts numeric columns or numeric text; text that does not parse as a number
            ' throws InvalidCastException.
            If Not IsDBNull(reader("BFE")) Then m_BFE = CDbl(reader("BFE"))
            If Not IsDBNull(reader("CommunityUse")) Then m_CommunityUse = CStr(reader("CommunityUse"))


        End With

    End Sub

    ''' <summary>
    ''' Copies the references returned by DefaultValuesDB.getPropertyDefaultValues into a new
    ''' collection. Adding or removing items on the result leaves DefaultValuesDB's list unchanged,
    ''' but both lists share the same DefaultValues objects.
    ''' </summary>
    Public Shared Function getPropertyDefaultValues() As DefaultValuesCollection
        Dim theDefaultValuesCollection As New DefaultValuesCollection
        theDefaultValuesCollection = DefaultValuesDB.getPropertyDefaultValues()

        Dim myColl As New DefaultValuesCollection
        Dim DefaultValues As DefaultValues
        ' For Each casts each element to DefaultValues at run time, so an element of any other
        ' type would throw InvalidCastException.
        For Each DefaultValues In theDefaultValuesCollection
            myColl.add(DefaultValues)
        Next

        Return myColl
    End Function
    ''' <summary>
    ''' Same copy pattern as getPropertyDefaultValues, but over DefaultValuesDB.getAllDefaultValues.
    ''' </summary>
    Public Shared Function getAllDefaultValues() As DefaultValuesCollection
        Dim theDefaultValuesCollection As New DefaultValuesCollection
        theDefaultValuesCollection = DefaultValuesDB.getAllDefaultValues()

        Dim myColl As New DefaultValuesCollection
        Dim DefaultValues As DefaultValues
        For Each DefaultValues In theDefaultValuesCollection
            myColl.add(DefaultValues)
        Next

        Return myColl
    End Function
    ''' <summary>
    ''' Forwards the object unchanged, so which table and columns it reaches is decided in
    ''' DefaultValuesDB.
    ''' </summary>
    Public Shared Sub AddDefaultValues(ByVal saveProperty As DefaultValues)

        DefaultValuesDB.AddDefaultValues(saveProperty)
    End Sub
    ''' <summary>
    ''' Forwards unchanged; it takes no key, so how the row to update is found is up to
    ''' DefaultValuesDB and the object's fields.
    ''' </summary>
    Public Shared Sub updDefaultValues(ByVal saveProperty As DefaultValues)

        DefaultValuesDB.updDefaultValues(saveProperty)
    End Sub
    ''' <summary>
    ''' Takes no arguments, so which rows are removed is decided entirely by
    ''' DefaultValuesDB.deleteDefaultValues.
    ''' </summary>
    Public Shared Sub deleteDefaultValues()

        DefaultValuesDB.deleteDefaultValues()
    End Sub
End Class

' Typed collection for my DefaultValues objects.
Public Class DefaultValuesCollection
    Inherits CollectionBase

    '* Creates a new collection.
    Public Sub New()

    End Sub

    '* Retrieves an item from the collection by index
    '* 
    Public Function item(ByVal index As Int32) As DefaultValues

        ' Index is zero-based; an index out of range throws ArgumentOutOfRangeException from the
        ' inner ArrayList.
        Return CType(Me.InnerList.Item(index), DefaultValues)

    End Function

    '* Adds a new item to the collection
    '* 
    Public Function add(ByVal item As DefaultValues) As Int32

        ' Returns the zero-based position of the added item; duplicates and Nothing are stored as
        ' given.
        Return Me.InnerList.Add(item)

    End Function

End Class 'DefaultValuesCollection
