''' <summary>
''' PropertyOverride records one change to a field of a property: the override's own ID, the
''' property and the numeric field it applies to, the value before and after, the user and a
''' timestamp. Its shared functions pass lookups on to PropertyOverrideDB, and lists of overrides
''' travel in PropertyOverrideCollection, a typed wrapper over CollectionBase's inner list.
''' </summary>
Public Class PropertyOverride

#Region "Properties"
    Private m_PropertyOverrideID As String

    Public Property PropertyOverrideID() As String
        Get
            Return m_PropertyOverrideID
        End Get
        Set(ByVal value As String)
            m_PropertyOverrideID = value
        End Set
    End Property

    Private m_PropertyID As String
    Public Property PropertyID() As String
        Get
            Return m_PropertyID
        End Get
        Set(ByVal value As String)
            m_PropertyID = value
        End Set
    End Property

    Private m_PropertyFieldID As Integer
    Public Property PropertyFieldID() As Integer
        Get
            Return m_PropertyFieldID
        End Get
        Set(ByVal value As Integer)
            m_PropertyFieldID = value
        End Set
    End Property

    Private m_OriginalValue As String
    Public Property OriginalValue() As String
        Get
            Return m_OriginalValue
        End Get
        Set(ByVal value As String)
            m_OriginalValue = value
        End Set
    End Property

    Private m_NewValue As String
    Public Property NewValue() As String
        Get
            Return m_NewValue
        End Get
        Set(ByVal value As String)
            m_NewValue = value
        End Set
    End Property

    Private m_theUser As String
    Public Property theUser() As String
        Get
            Return m_theUser
        End Get
        Set(ByVal value As String)
            m_theUser = value
        End Set
    End Property

    ''' <summary>
    ''' Date is a value type, so a stamp that was never set holds Date's default value, not Nothing.
    ''' </summary>
    Private m_DateStamp As Date
    Public Property DateStamp() As Date
        Get
            Return m_DateStamp
        End Get
        Set(ByVal value As Date)
            m_DateStamp = value
        End Set
    End Property

#End Region

    Public Sub New()

    End Sub
    ''' <summary>
    ''' Copies all seven properties from another override. Every field is a string, an Integer or a
    ''' Date, so the new object shares no mutable state with its source. Passing Nothing throws at
    ''' the first read.
    ''' </summary>
    Public Sub New(ByVal PropertyOverride As PropertyOverride)
        With PropertyOverride
            Me.PropertyOverrideID = .PropertyOverrideID
            Me.PropertyID = .PropertyID
            Me.PropertyFieldID = .PropertyFieldID
            Me.OriginalValue = .OriginalValue
            Me.NewValue = .NewValue
            Me.theUser = .theUser
            Me.DateStamp = .DateStamp
        End With
    End Sub

    Public Shared Function getOverrideByPropertyAndField(ByVal PropertyID As String, ByVal fieldID As Integer) As PropertyOverride
        Return PropertyOverrideDB.getOverrideByPropertyAndField(PropertyID, fieldID)
    End Function
    Public Shared Function getPropertyOverrides(ByVal PropertyID As String) As PropertyOverrideCollection
        Dim result As New PropertyOverrideCollection
        ' The collection created on the line above is replaced by the one that PropertyOverrideDB
        ' returns.
        result = PropertyOverrideDB.getPropertyOverrides(PropertyID)

        ' The loop puts the same PropertyOverride objects into a new collection, so the list is
        ' new but its items are shared with the result from PropertyOverrideDB, not copied.
        Dim copy As New PropertyOverrideCollection
        For Each PropertyOverride As PropertyOverride In result
            copy.add(PropertyOverride)
        Next
        Return copy
    End Function
End Class
Public Class PropertyOverrideCollection
    Inherits CollectionBase

    'to retrieve the item from the inner list
    Public Function item(ByVal index As Integer) As PropertyOverride
        ' An index outside 0 to Count-1 throws from the inner ArrayList.
        Return CType(InnerList(index), PropertyOverride)
    End Function

    Public Function add(ByVal item As PropertyOverride) As Integer
        ' Returns the zero-based index where the item was placed; duplicates and Nothing are both
        ' accepted.
        Return InnerList.Add(item)
    End Function


End Class
