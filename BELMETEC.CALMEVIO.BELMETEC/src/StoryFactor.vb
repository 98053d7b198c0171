' Holds one factor row of a story: its ID, a percentage, and a damage ID and text, as filled by
' StoryFactorDB. It offers a copy constructor and a shared getStoryFactors, which fetches the rows
' for a story and result type and returns them in a new StoryFactorCollection.
Imports System.Data.OleDb

Public Class StoryFactor
    Private m_StoryID As Integer
    Private m_Percentage As Double
    Private m_DamageID As Integer
    Private m_Damage As String

    Public Property StoryID() As Integer
        Get
            Return Me.m_StoryID
        End Get
        Set(ByVal Value As Integer)
            Me.m_StoryID = Value
        End Set
    End Property

    Public Property Percentage() As Double
        Get
            Return Me.m_Percentage
        End Get
        Set(ByVal Value As Double)
            Me.m_Percentage = Value
        End Set
    End Property
    Public Property DamageID() As Integer
        Get
            Return Me.m_DamageID
        End Get
        Set(ByVal Value As Integer)
            Me.m_DamageID = Value
        End Set
    End Property
    Public Property Damage() As String
        Get
            Return Me.m_Damage
        End Get
        Set(ByVal Value As String)
            Me.m_Damage = Value
        End Set
    End Property

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Copies field by field, so later changes to the source's properties do not reach this object.
    ''' </summary>
    Public Sub New(ByVal StoryFactor As StoryFactor)
        With StoryFactor
            Me.m_StoryID = .StoryID
            Me.m_Percentage = .percentage
            Me.m_DamageID = .DamageID
            Me.m_Damage = .Damage
        End With
    End Sub

    Public Shared Function getStoryFactors(ByVal StoryID As Integer, ByVal selectedResType As Integer) As StoryFactorCollection
        Dim myStoryFactors As New StoryFactorCollection

        myStoryFactors = StoryFactorDB.getStoryFactors(StoryID, selectedResType)
        Dim myList As New StoryFactorCollection
        Dim mySF As StoryFactor
        ' The new list holds the same StoryFactor references as the list from StoryFactorDB, not
        ' copies.
        For Each mySF In myStoryFactors
            myList.add(mySF)
        Next
        Return myList
    End Function
End Class
