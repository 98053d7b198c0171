''' <summary>
''' Holds a street suffix abbreviation row: its own ID, its text and the StreetSuffixID it belongs
''' to. The Integer constructor and getStreetSuffixAbb both fetch one row through
''' StreetSuffixAbbDB.getStreetSuffixAbb and copy its three fields into a new object. When no row
''' matches, the fields keep their defaults: 0 for both IDs and Nothing for the text.
''' getStreetSuffixesAbb moves the ArrayList items from StreetSuffixAbbDB.getStreetSuffixesAbb into
''' a typed StreetSuffixAbbCollection, keeping the same object references.
''' </summary>
Public Class StreetSuffixAbb
    Private m_StreetSuffixID As Integer
    Private m_StreetSuffixAbb As String
    Private m_StreetSuffixAbbID As Integer
    Public Property StreetSuffixID() As Integer
        Get
            Return Me.m_StreetSuffixID
        End Get
        Set(ByVal Value As Integer)
            Me.m_StreetSuffixID = Value
        End Set
    End Property

    Public Property StreetSuffixAbb() As String
        Get
            Return Me.m_StreetSuffixAbb
        End Get
        Set(ByVal Value As String)
            Me.m_StreetSuffixAbb = Value
        End Set
    End Property

    Public Property StreetSuffixAbbID() As Integer
        Get
            Return Me.m_StreetSuffixAbbID
        End Get
        Set(ByVal Value As Integer)
            Me.m_StreetSuffixAbbID = Value
        End Set
    End Property

    Public Sub New()

    End Sub

    Public Sub New(ByVal StreetSuffixAbb As StreetSuffixAbb)
        With StreetSuffixAbb
            Me.m_StreetSuffixAbbID = .StreetSuffixAbbID
            Me.m_StreetSuffixAbb = .StreetSuffixAbb
            Me.m_StreetSuffixID = .StreetSuffixID
        End With
    End Sub

    Public Sub New(ByVal StreetSuffixID As Integer)
        Dim StreetSuffixAbb As New StreetSuffixAbb
        StreetSuffixAbb = StreetSuffixAbbDB.getStreetSuffixAbb(StreetSuffixID)
        With StreetSuffixAbb
            Me.m_StreetSuffixAbbID = .StreetSuffixAbbID
            Me.m_StreetSuffixAbb = .StreetSuffixAbb
            Me.m_StreetSuffixID = .StreetSuffixID
        End With
    End Sub

    Public Shared Function getStreetSuffixAbb(ByVal StreetSuffixAbbID As Integer) As StreetSuffixAbb
        Return New StreetSuffixAbb(StreetSuffixAbbDB.getStreetSuffixAbb(StreetSuffixAbbID))
    End Function

    Public Shared Function getStreetSuffixesAbb() As StreetSuffixAbbCollection
        Dim myStreetSuffixesAbb As New ArrayList
        myStreetSuffixesAbb = StreetSuffixAbbDB.getStreetSuffixesAbb
        Dim myList As New StreetSuffixAbbCollection
        Dim myStreetSuffixAbb As StreetSuffixAbb
        For Each myStreetSuffixAbb In myStreetSuffixesAbb
            myList.add(myStreetSuffixAbb)
        Next
        Return myList
    End Function
End Class
