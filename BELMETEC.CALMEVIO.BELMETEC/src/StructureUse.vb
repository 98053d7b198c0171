' Holds a structure use, its ID and type text, and forwards lookups to StructureUseDB. It can
' fetch the uses for a stories ID as a typed StructureUseCollection, the ID for a stories ID and
' use text, or a single use by ID. getStructureUse copies the ArrayList items into the collection,
' keeping the same references.
Imports System.Data.OleDb

Public Class StructureUse
    Private m_StructureUseID As Integer
    Private m_StructureUseType As String

    Public Property StructureUseID() As Integer
        Get
            Return Me.m_StructureUseID
        End Get
        Set(ByVal Value As Integer)
            Me.m_StructureUseID = Value
        End Set
    End Property

    Public Property StructureUseType() As String
        Get
            Return Me.m_StructureUseType
        End Get
        Set(ByVal Value As String)
            Me.m_StructureUseType = Value
        End Set
    End Property

    Public Sub New()

    End Sub

    Public Sub New(ByVal StructureUse As StructureUse)
        With StructureUse
            Me.m_StructureUseID = .StructureUseID
            Me.m_StructureUseType = .StructureUseType
        End With
    End Sub

    Public Shared Function getStructureUse(ByVal StoriesID As Integer) As StructureUseCollection
        Dim myStructureUses As New ArrayList
        myStructureUses = StructureUseDB.getStructureUse(StoriesID)
        Dim myList As New StructureUseCollection
        Dim myStructureUse As StructureUse
        For Each myStructureUse In myStructureUses
            myList.add(myStructureUse)
        Next
        Return myList
    End Function

    ''' <summary>
    ''' Returns whatever StructureUseDB gives, which is 0 when no use matches.
    ''' </summary>
    Public Shared Function getStructureUseID(ByVal storiesID As Integer, ByVal Use As String) As Integer
        Return StructureUseDB.getStructureUseID(storiesID, Use)
    End Function

    ''' <summary>
    ''' Returns StructureUseDB's object directly, without the copy that the other wrappers make.
    ''' </summary>
    Public Shared Function getStructureUseByID(ByVal StructureUseID As Integer) As StructureUse
        Return StructureUseDB.getStructureUseByID(StructureUseID)
    End Function

End Class
