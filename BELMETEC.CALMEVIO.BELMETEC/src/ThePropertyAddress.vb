' Holds one address record for a property: owner name, two street lines, a numeric street suffix,
' county and state ids, zip, city and two phone numbers. A record is built either by copying
' another instance or by reading the current row of an OleDb data reader. The two shared lookups
' fetch data for a property id from ThePropertyAddressDB, one from the local store and one from
' the server, and pass it to a constructor, so callers always get a new instance.
' BldgAddressCollection is a typed list of these records.
Imports System
Imports System.Collections

Imports System.Data.OleDb


Public Class ThePropertyAddress

    Private m_ThePropertyAddressID As String
    Private m_ThePropertyID As String
    Private m_AssessmentID As String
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
    ''' The two phone fields start as empty strings, while the other strings start as Nothing and
    ''' the three ids start as 0. So a phone that was never set, or was DBNull in the row, reads as
    ''' "", and the other fields read as Nothing or 0.
    ''' </summary>
    Private m_AddressPhone As String = ""
    Private m_CellPhone As String = ""

    Public Property ThePropertyAddressID() As String
        Get
            ThePropertyAddressID = m_ThePropertyAddressID
        End Get
        Set(ByVal Value As String)
            m_ThePropertyAddressID = Value
        End Set
    End Property

    Public Property ThePropertyID() As String
        Get
            ThePropertyID = m_ThePropertyID
        End Get
        Set(ByVal Value As String)
            m_ThePropertyID = Value
        End Set
    End Property

    Public Property AssessmentID() As String
        Get
            AssessmentID = m_AssessmentID
        End Get
        Set(ByVal Value As String)
            m_AssessmentID = Value
        End Set
    End Property

    Public Property FirstName() As String
        Get
            FirstName = m_FirstName
        End Get
        Set(ByVal Value As String)
            m_FirstName = Value
        End Set
    End Property

    Public Property LastName() As String
        Get
            LastName = m_LastName
        End Get
        Set(ByVal Value As String)
            m_LastName = Value
        End Set
    End Property

    Public Property AddressLine1() As String
        Get
            AddressLine1 = m_AddressLine1
        End Get
        Set(ByVal Value As String)
            m_AddressLine1 = Value
        End Set
    End Property

    Public Property AddressLine2() As String
        Get
            AddressLine2 = m_AddressLine2
        End Get
        Set(ByVal Value As String)
            m_AddressLine2 = Value
        End Set
    End Property

    Public Property StreetSuffixID() As Integer
        Get
            StreetSuffixID = m_StreetSuffixID
        End Get
        Set(ByVal Value As Integer)
            m_StreetSuffixID = Value
        End Set
    End Property

    Public Property CountyID() As Integer
        Get
            CountyID = m_CountyID
        End Get
        Set(ByVal Value As Integer)
            m_CountyID = Value
        End Set
    End Property

    Public Property StateID() As Integer
        Get
            StateID = m_StateID
        End Get
        Set(ByVal Value As Integer)
            m_StateID = Value
        End Set
    End Property

    Public Property Zip() As String
        Get
            Zip = m_Zip
        End Get
        Set(ByVal Value As String)
            m_Zip = Value
        End Set
    End Property

    Public Property City() As String
        Get
            City = m_City
        End Get
        Set(ByVal Value As String)
            m_City = Value
        End Set
    End Property

    Public Property AddressPhone() As String
        Get
            AddressPhone = m_AddressPhone
        End Get
        Set(ByVal Value As String)
            m_AddressPhone = Value
        End Set
    End Property

    Public Property CellPhone() As String
        Get
            CellPhone = m_CellPhone
        End Get
        Set(ByVal Value As String)
            m_CellPhone = Value
        End Set
    End Property
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Copies every field one by one from an existing instance, AssessmentID included. Strings are
    ''' immutable, so later changes to either object do not show in the other. Passing Nothing
    ''' throws a NullReferenceException at the first member access.
    ''' </summary>
    Public Sub New(ByVal ThePropertyAddress As ThePropertyAddress)
        With ThePropertyAddress
            m_ThePropertyAddressID = .ThePropertyAddressID
            m_ThePropertyID = .ThePropertyID
            m_AssessmentID = .AssessmentID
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
            m_CellPhone = .CellPhone
        End With
    End Sub

    ''' <summary>
    ''' Fills this instance from the reader's current row, so the caller must already have called
    ''' Read and got True. Each column is looked up by name, and a missing column raises an
    ''' IndexOutOfRangeException. A DBNull column leaves its field at the default. The column
    ''' PropertyAddressID feeds ThePropertyAddressID and PropertyID feeds ThePropertyID. No column
    ''' is read for AssessmentID, so it stays Nothing.
    ''' </summary>
    Public Sub New(ByVal reader As OleDbDataReader)
        With New ThePropertyAddress
            If Not IsDBNull(reader.Item("PropertyAddressID")) Then
                m_ThePropertyAddressID = CType(reader.Item("PropertyAddressID"), String)
            End If
            If Not IsDBNull(reader.Item("PropertyID")) Then
                m_ThePropertyID = CType(reader.Item("PropertyID"), String)
            End If
            If Not IsDBNull(reader.Item("FirstName")) Then
                m_FirstName = CType(reader.Item("FirstName"), String)
            End If
            If Not IsDBNull(reader.Item("LastName")) Then
                m_LastName = CType(reader.Item("LastName"), String)
            End If
            If Not IsDBNull(reader.Item("AddressLine1")) Then
                m_AddressLine1 = CType(reader.Item("AddressLine1"), String)
            End If
            If Not IsDBNull(reader.Item("AddressLine2")) Then
                m_AddressLine2 = CType(reader.Item("AddressLine2"), String)
            End If
            If Not IsDBNull(reader.Item("StreetSuffixID")) Then
                ' CType converts the stored value to Integer and throws InvalidCastException if
                ' the value cannot be converted, for example non-numeric text.
                m_StreetSuffixID = CType(reader.Item("StreetSuffixID"), Integer)
            End If
            If Not IsDBNull(reader.Item("CountyID")) Then
                m_CountyID = CType(reader.Item("CountyID"), Integer)
            End If
            If Not IsDBNull(reader.Item("StateID")) Then
                m_StateID = CType(reader.Item("StateID"), Integer)
            End If
            If Not IsDBNull(reader.Item("Zip")) Then
                m_Zip = CType(reader.Item("Zip"), String)
            End If
            If Not IsDBNull(reader.Item("City")) Then
                m_City = CType(reader.Item("City"), String)
            End If
            If Not IsDBNull(reader.Item("AddressPhone")) Then
                m_AddressPhone = CType(reader.Item("AddressPhone"), String)
            End If
            If Not IsDBNull(reader.Item("CellPhone")) Then
                m_CellPhone = CType(reader.Item("CellPhone"), String)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Passes the data layer's result for this property id straight into a constructor. The caller
    ''' therefore receives a new instance whose fields come from what ThePropertyAddressDB found in
    ''' the local store.
    ''' </summary>
    Public Shared Function getPropertyAddress_PropertyID(ByVal PropertyID As String) As ThePropertyAddress
        Dim theAddress As New ThePropertyAddress(ThePropertyAddressDB.getPropertyAddress_PropertyID(PropertyID))

        Return theAddress

    End Function
    ''' <summary>
    ''' Same as the local lookup, except that it calls the server method of ThePropertyAddressDB.
    ''' That call is the only difference between the two.
    ''' </summary>
    Public Shared Function getPropertyAddress_PropertyIDFromServer(ByVal PropertyID As String) As ThePropertyAddress
        Dim theAddress As New ThePropertyAddress(ThePropertyAddressDB.getPropertyAddress_PropertyIDFromServer(PropertyID))

        Return theAddress

    End Function


End Class

''' <summary>
''' Typed wrapper over CollectionBase that keeps addresses in the order they were added.
''' </summary>
Public Class BldgAddressCollection
    Inherits System.Collections.CollectionBase

    Public Function item(ByVal index As Integer) As ThePropertyAddress
        ' The cast throws InvalidCastException if something other than a ThePropertyAddress is in
        ' the inner list. An index outside 0 to Count - 1 throws ArgumentOutOfRangeException.
        Return CType(InnerList(index), ThePropertyAddress)
    End Function

    Public Function add(ByVal item As ThePropertyAddress) As Integer
        ' Returns the zero-based position of the new entry: 0 for the first add, 2 for the third.
        ' Nothing is accepted and stored as an entry.
        Return InnerList.Add(item)
    End Function


End Class
