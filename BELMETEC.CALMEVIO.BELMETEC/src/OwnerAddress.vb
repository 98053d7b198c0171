' Holds one owner mailing address tied to a property, and can be built in three ways: empty, as a
' field-by-field copy of another instance, or from the current row of an OleDb data reader. The
' two shared lookup functions pass a property ID to OwnerAddressDB and hand its result to one of
' these constructors, so callers always get a newly created OwnerAddress rather than the object
' the data layer returned. The properties are plain get/set wrappers over the private fields and
' enforce no rules of their own.
Imports System.Data.OleDb


Public Class OwnerAddress

    'Private Members For Class Attributes
    Private m_OwnerAddressID As String
    Private m_ThePropertyID As String
    Private m_FirstName As String
    Private m_LastName As String
    Private m_AddressLine1 As String
    Private m_AddressLine2 As String
    Private m_StreetSuffixID As Integer
    Private m_CountyID As Integer
    Private m_StateID As Integer
    Private m_Zip As String
    Private m_City As String
    ''' <summary>
    ''' Starts as an empty string, so AddressPhone reads as "" rather than Nothing on a fresh
    ''' instance, or when the reader's AddressPhone column is null; the other String fields start as
    ''' Nothing.
    ''' </summary>
    Private m_AddressPhone As String = ""
    Private m_CareOf As String
    Private m_SameChecked As Boolean

    'public Properties

    Public Property OwnerAddressID() As String
        Get
            Return m_OwnerAddressID
        End Get
        Set(ByVal Value As String)
            m_OwnerAddressID = Value
        End Set
    End Property

    Public Property ThePropertyID() As String
        Get
            Return m_ThePropertyID
        End Get
        Set(ByVal Value As String)
            m_ThePropertyID = Value
        End Set
    End Property

    Public Property FirstName() As String
        Get
            Return m_FirstName
        End Get
        Set(ByVal Value As String)
            m_FirstName = Value
        End Set
    End Property

    Public Property LastName() As String
        Get
            Return m_LastName
        End Get
        Set(ByVal Value As String)
            m_LastName = Value
        End Set
    End Property

    Public Property AddressLine1() As String
        Get
            Return m_AddressLine1
        End Get
        Set(ByVal Value As String)
            m_AddressLine1 = Value
        End Set
    End Property

    Public Property AddressLine2() As String
        Get
            Return m_AddressLine2
        End Get
        Set(ByVal Value As String)
            m_AddressLine2 = Value
        End Set
    End Property

    Public Property StreetSuffixID() As Integer
        Get
            Return m_StreetSuffixID
        End Get
        Set(ByVal Value As Integer)
            m_StreetSuffixID = Value
        End Set
    End Property

    Public Property CountyID() As Integer
        Get
            Return m_CountyID
        End Get
        Set(ByVal Value As Integer)
            m_CountyID = Value
        End Set
    End Property

    Public Property StateID() As Integer
        Get
            Return m_StateID
        End Get
        Set(ByVal Value As Integer)
            m_StateID = Value
        End Set
    End Property

    Public Property Zip() As String
        Get
            Return m_Zip
        End Get
        Set(ByVal Value As String)
            m_Zip = Value
        End Set
    End Property

    Public Property City() As String
        Get
            Return m_City
        End Get
        Set(ByVal Value As String)
            m_City = Value
        End Set
    End Property

    Public Property AddressPhone() As String
        Get
            Return m_AddressPhone
        End Get
        Set(ByVal Value As String)
            m_AddressPhone = Value
        End Set
    End Property

    Public Property CareOf() As String
        Get
            Return m_CareOf
        End Get
        Set(ByVal Value As String)
            m_CareOf = Value
        End Set
    End Property
    Public Property SameChecked() As Boolean
        Get
            Return m_SameChecked
        End Get
        Set(ByVal Value As Boolean)
            m_SameChecked = Value
        End Set
    End Property
    'Constructors
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Copies every field from the given instance, so later property changes on one object do not
    ''' show on the other; passing Nothing throws NullReferenceException on the first member read
    ''' inside the With block.
    ''' </summary>
    Public Sub New(ByVal OwnerAddress As OwnerAddress)
        With OwnerAddress
            m_OwnerAddressID = .OwnerAddressID
            m_ThePropertyID = .ThePropertyID
            m_FirstName = .FirstName
            m_LastName = .LastName
            m_AddressLine1 = .AddressLine1
            m_AddressLine2 = .AddressLine2
            m_StreetSuffixID = .StreetSuffixID
            m_CountyID = .CountyID
            m_StateID = .StateID
            m_Zip = .Zip
            m_City = .City
            m_AddressPhone = .AddressPhone
            m_CareOf = .CareOf
            m_SameChecked = .SameChecked
        End With

    End Sub

    ''' <summary>
    ''' Fills the fields from the reader's current row, so the caller must already have called Read
    ''' and got True. Each of the 14 columns is looked up by name and must exist in the result set
    ''' or Item throws. A DBNull column is skipped and leaves its field at the default: Nothing for
    ''' strings, "" for AddressPhone, 0 for the three IDs and False for SameChecked.
    ''' </summary>
    Public Sub New(ByVal reader As OleDb.OleDbDataReader)
        With New OwnerAddress
            If Not (IsDBNull(reader.Item("OwnerAddressID"))) Then
                ' CType converts whatever type the column holds to String, so a numeric key such
                ' as 42 is stored as "42".
                Me.m_OwnerAddressID = CType(reader.Item("OwnerAddressID"), String)
            End If
            If Not (IsDBNull(reader.Item("PropertyID"))) Then
                ' The column is named PropertyID, while the field and property are ThePropertyID.
                Me.m_ThePropertyID = CType(reader.Item("PropertyID"), String)
            End If
            If Not (IsDBNull(reader.Item("FirstName"))) Then
                Me.m_FirstName = CType(reader.Item("FirstName"), String)
            End If
            If Not (IsDBNull(reader.Item("LastName"))) Then
                Me.m_LastName = CType(reader.Item("LastName"), String)
            End If
            If Not (IsDBNull(reader.Item("AddressLine1"))) Then
                Me.m_AddressLine1 = CType(reader.Item("AddressLine1"), String)
            End If
            If Not (IsDBNull(reader.Item("AddressLine2"))) Then
                Me.m_AddressLine2 = CType(reader.Item("AddressLine2"), String)
            End If
            If Not (IsDBNull(reader.Item("StreetSuffixID"))) Then
                Me.m_StreetSuffixID = CType(reader.Item("StreetSuffixID"), Integer)
            End If
            If Not (IsDBNull(reader.Item("CountyID"))) Then
                Me.m_CountyID = CType(reader.Item("CountyID"), Integer)
            End If
            If Not (IsDBNull(reader.Item("StateID"))) Then
                Me.m_StateID = CType(reader.Item("StateID"), Integer)
            End If
            If Not (IsDBNull(reader.Item("Zip"))) Then
                Me.m_Zip = CType(reader.Item("Zip"), String)
            End If
            If Not (IsDBNull(reader.Item("City"))) Then
                Me.m_City = CType(reader.Item("City"), String)
            End If
            If Not (IsDBNull(reader.Item("AddressPhone"))) Then
                Me.m_AddressPhone = CType(reader.Item("AddressPhone"), String)
            End If
            If Not (IsDBNull(reader.Item("CareOf"))) Then
                Me.m_CareOf = CType(reader.Item("CareOf"), String)
            End If
            If Not (IsDBNull(reader.Item("SameChecked"))) Then
                ' CType to Boolean takes a yes/no column value directly; a numeric value converts
                ' nonzero to True and 0 to False.
                Me.m_SameChecked = CType(reader.Item("SameChecked"), Boolean)
            End If
        End With
    End Sub

    'public Shared  Methods
    'get
    Public Shared Function getOwnerAddress_PropertyID(ByVal PropertyID As String) As OwnerAddress
        ' Passes the property ID to OwnerAddressDB and wraps the result in a new instance through
        ' whichever constructor matches its type; nothing here catches exceptions from the lookup
        ' or the constructor.
        Return New OwnerAddress(OwnerAddressDB.getOwnerAddress_PropertyID(PropertyID))
    End Function

    Public Shared Function getOwnerAddress_PropertyIDFromServer(ByVal PropertyID As String) As OwnerAddress
        ' Works the same as getOwnerAddress_PropertyID but calls OwnerAddressDB's FromServer
        ' lookup; the wrapping and the lack of error handling are identical.
        Return New OwnerAddress(OwnerAddressDB.getOwnerAddress_PropertyIDFromServer(PropertyID))
    End Function


End Class
