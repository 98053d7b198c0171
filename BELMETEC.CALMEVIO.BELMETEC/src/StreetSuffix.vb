''' <summary>
''' Holds a street suffix ID and its text, and wraps StreetSuffixDB lookups. The shared getters and
''' the ID constructor call StreetSuffixDB, then copy the returned fields into a new StreetSuffix,
''' so callers never hold the data layer's own object. getStreetSuffixes moves each item of the
''' ArrayList from StreetSuffixDB.getStreetSuffixes into a typed StreetSuffixCollection.
''' getStreetSuffix_Name finds a suffix by its text; when no row matches, it passes on
''' StreetSuffixDB's placeholder with the text "Not Entered".
''' </summary>
Public Class StreetSuffix
    Private m_StreetSuffixID As Integer
    Private m_StreetSuffix As String


    Public Property StreetSuffixID() As Integer
        Get
            Return Me.m_StreetSuffixID
        End Get
        Set(ByVal Value As Integer)
            Me.m_StreetSuffixID = Value
        End Set
    End Property

    Public Property StreetSuffix() As String
        Get
            Return Me.m_StreetSuffix
        End Get
        Set(ByVal Value As String)
            Me.m_StreetSuffix = Value
        End Set
    End Property



    Public Sub New()

    End Sub

    Public Sub New(ByVal StreetSuffix As StreetSuffix)
        With StreetSuffix
            Me.m_StreetSuffixID = .StreetSuffixID
            Me.m_StreetSuffix = .StreetSuffix
        End With
    End Sub

    Public Sub New(ByVal StreetSuffixID As Integer)
        Dim StreetSuffix As New StreetSuffix
        StreetSuffix = StreetSuffixDB.getStreetSuffix(StreetSuffixID)
        With StreetSuffix
            Me.m_StreetSuffixID = .StreetSuffixID
            Me.m_StreetSuffix = .StreetSuffix
        End With
    End Sub

    Public Shared Function getStreetSuffix(ByVal StreetSuffixID As Integer) As StreetSuffix
        Return New StreetSuffix(StreetSuffixDB.getStreetSuffix(StreetSuffixID))
    End Function

    Public Shared Function getStreetSuffixes() As StreetSuffixCollection
        Dim myStreetSuffixes As New ArrayList
        myStreetSuffixes = StreetSuffixDB.getStreetSuffixes
        Dim myList As New StreetSuffixCollection
        Dim myStreetSuffix As StreetSuffix
        For Each myStreetSuffix In myStreetSuffixes
            myList.add(myStreetSuffix)
        Next
        Return myList
    End Function

    Public Shared Function getStreetSuffix_Name(ByVal StreetSuffix As String) As StreetSuffix
        Return New StreetSuffix(StreetSuffixDB.getStreetSuffix_Name(StreetSuffix))
    End Function
End Class
