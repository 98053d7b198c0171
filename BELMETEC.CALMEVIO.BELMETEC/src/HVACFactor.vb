' Holds one damage factor for an HVAC type: the HVAC ID, a damage ID and name, and a percentage.
' getHVACFactors asks HVACFactorDB for the factors of one HVAC ID and selectedResType value. It
' copies the returned objects, by reference, into a new HVACFactorCollection.
Imports System
imports Microsoft.VisualBasic
imports System.Data.SqlClient
imports System.Data.OleDb

Public Class HVACFactor

    Private m_HVACID As Integer
    Public Property HVACID() As Integer
        Get
            Return m_HVACID
        End Get
        Set(ByVal value As Integer)
            m_HVACID = value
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
    ''' Copies all four fields from another HVACFactor. The argument must not be Nothing.
    ''' </summary>
    Public Sub New(ByVal HVACFactor As HVACFactor)
        With HVACFactor
            m_HVACID = .HVACID
            m_Percentage = .Percentage
            m_DamageID = .DamageID
            m_Damage = .Damage
        End With
    End Sub

    Public Shared Function getHVACFactors(ByVal HVACID As Integer, ByVal selectedResType As Integer) As HVACFactorCollection
        Dim HVACFactorsList As New HVACFactorCollection()
        HVACFactorsList = HVACFactorDB.getHVACFactors(HVACID, selectedResType)

        Dim HVACFactors As New HVACFactorCollection()
        ' The returned collection holds the same HVACFactor instances the DB layer created, so
        ' changing one changes it in both collections.
        For Each HVACFactor As HVACFactor In HVACFactorsList
            HVACFactors.add(HVACFactor)
        Next

        Return HVACFactors
    End Function

End Class
