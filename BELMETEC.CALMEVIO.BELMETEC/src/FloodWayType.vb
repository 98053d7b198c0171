' Holds one flood-way row as an ID and a text value. A shared method loads every row through
' FoundationDB's sibling FloodWayTypeDB and returns them in a typed FloodWayTypeCollection. The
' copy constructor duplicates both fields from another instance.
Imports System
imports Microsoft.VisualBasic
imports System.Data.SqlClient
imports System.Data.OleDb


Public Class FloodWayType

    Private m_FloodWayID As Integer
    Public Property FloodWayID() As Integer
        Get
            Return m_FloodWayID
        End Get
        Set(ByVal value As Integer)
            m_FloodWayID = value
        End Set
    End Property

    Private m_FloodWay As String
    Public Property FloodWay() As String
        Get
            Return m_FloodWay
        End Get
        Set(ByVal value As String)
            m_FloodWay = value
        End Set
    End Property

   Public Sub New()
    End Sub

    ''' <summary>
    ''' Copies both fields. The source must not be Nothing, because the With block would throw on
    ''' the first member read.
    ''' </summary>
    Public Sub New(ByVal FloodWayType As FloodWayType)
        With FloodWayType
            m_FloodWayID = .FloodWayID
            m_FloodWay = .FloodWay
        End With
    End Sub

    Public Shared Function getAllFloodWayTypes() As FloodWayTypeCollection
        Dim FloodWayTypesList As New ArrayList()
        FloodWayTypesList = FloodWayTypeDB.getAllFloodWayTypes()

        Dim FloodWayTypes As New FloodWayTypeCollection()
        For Each FloodWayType As FloodWayType In FloodWayTypesList
            FloodWayTypes.add(FloodWayType)
        Next

        Return FloodWayTypes
    End Function

End Class
