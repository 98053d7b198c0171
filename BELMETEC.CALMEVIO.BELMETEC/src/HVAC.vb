' Holds one HVAC row as an ID and a type name. A shared method loads every HVAC through HVACDB and
' wraps the results in an HVACCollection.
Imports System
imports Microsoft.VisualBasic
imports System.Data.SqlClient
imports System.Data.OleDb


Public Class HVAC

    Private m_HVACID As Integer
    Public Property HVACID() As Integer
        Get
            Return m_HVACID
        End Get
        Set(ByVal value As Integer)
            m_HVACID = value
        End Set
    End Property

    Private m_HVACType As String
    Public Property HVACType() As String
        Get
            Return m_HVACType
        End Get
        Set(ByVal value As String)
            m_HVACType = value
        End Set
    End Property

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Copies both fields from another HVAC. Passing Nothing throws on the first member read.
    ''' </summary>
    Public Sub New(ByVal HVAC As HVAC)
        With HVAC
            m_HVACID = .HVACID
            m_HVACType = .HVACType

        End With
    End Sub


    Public Shared Function getAllHVACs() As HVACCollection
        Dim HVACsList As New ArrayList()
        HVACsList = HVACDB.getAllHVACs()

        Dim HVACs As New HVACCollection()
        ' Entries are cast to HVAC as they are enumerated.
        For Each HVAC As HVAC In HVACsList
            HVACs.add(HVAC)
        Next

        Return HVACs
    End Function

End Class
