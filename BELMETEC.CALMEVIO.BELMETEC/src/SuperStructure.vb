' Holds a superstructure type, its ID and text. It has a copy constructor and a shared
' getAllSuperStructures, which moves each item of SuperStructureDB's ArrayList into a typed
' SuperStructureCollection.
Imports System.Data.OleDb

Public Class SuperStructure
    Private m_SuperStructureID As Integer
    Private m_SuperStructureType As String


    Public Property SuperStructureID() As Integer
        Get
            Return Me.m_SuperStructureID
        End Get
        Set(ByVal Value As Integer)
            Me.m_SuperStructureID = Value
        End Set
    End Property

    Public Property SuperStructureType() As String
        Get
            Return Me.m_SuperStructureType
        End Get
        Set(ByVal Value As String)
            Me.m_SuperStructureType = Value
        End Set
    End Property

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Copies both fields, so the new object is unaffected by later property changes on the source.
    ''' </summary>
    Public Sub New(ByVal SuperStructure As SuperStructure)
        With SuperStructure
            Me.m_SuperStructureID = .SuperStructureID
            Me.m_SuperStructureType = .SuperStructureType
        End With
    End Sub

    Public Shared Function getAllSuperStructures() As SuperStructureCollection
        Dim mySuperStructures As New ArrayList
        mySuperStructures = SuperStructureDB.getAllSuperStructures
        Dim myList As New SuperStructureCollection
        Dim mySuperStructure As SuperStructure
        ' For Each casts each ArrayList item to SuperStructure; the collection keeps the same
        ' references, not copies.
        For Each mySuperStructure In mySuperStructures
            myList.add(mySuperStructure)
        Next
        Return myList
    End Function


End Class
