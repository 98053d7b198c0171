' Holds one damage factor for a foundation: the foundation ID, a damage ID and name, and a
' percentage. The shared getFoundationFactors passes a foundation ID and a selectedResType value
' to FoundationFactorDB. It then copies the returned objects, by reference, into a new
' FoundationFactorCollection and returns that.
Imports System
imports Microsoft.VisualBasic
imports System.Data.SqlClient
imports System.Data.OleDb

Public Class FoundationFactor

    Private m_FoundationID As Integer
    Public Property FoundationID() As Integer
        Get
            Return m_FoundationID
        End Get
        Set(ByVal value As Integer)
            m_FoundationID = value
        End Set
    End Property

    Private m_Percentage As Double
    Public Property Percentage() As Double
        Get
            Return m_Percentage
        End Get
        Set(ByVal value As Double)
            m_Percentage = value
        End Set
    End Property

    Private m_DamageID As Integer
    Public Property DamageID() As Integer
        Get
            Return m_DamageID
        End Get
        Set(ByVal value As Integer)
            m_DamageID = value
        End Set
    End Property

    Private m_Damage As String
    Public Property Damage() As String
        Get
            Return m_Damage
        End Get
        Set(ByVal value As String)
            m_Damage = value
        End Set
    End Property

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Copies all four fields from another FoundationFactor, which must not be Nothing.
    ''' </summary>
    Public Sub New(ByVal FoundationFactor As FoundationFactor)
        With FoundationFactor
            m_FoundationID = .FoundationID
            m_Percentage = .Percentage
            m_DamageID = .DamageID
            m_Damage = .Damage
        End With
    End Sub

    Public Shared Function getFoundationFactors(ByVal FoundationID As Integer, ByVal selectedResType As Integer) As FoundationFactorCollection
        Dim FoundationFactorsList As New FoundationFactorCollection()
        FoundationFactorsList = FoundationFactorDB.getFoundationFactors(FoundationID, selectedResType)

        Dim FoundationFactors As New FoundationFactorCollection()
        ' The loop adds the same instances the DB layer built, so the result shares objects with
        ' the collection FoundationFactorDB returned instead of cloning them.
        For Each FoundationFactor As FoundationFactor In FoundationFactorsList
            FoundationFactors.add(FoundationFactor)
        Next

        Return FoundationFactors
    End Function

End Class
