' Holds one foundation row as an ID and a type name. A shared method loads every foundation
' through FoundationDB and wraps them in a FoundationCollection. The copy constructor takes both
' fields from another Foundation, which must not be Nothing.
Imports System
imports Microsoft.VisualBasic
imports System.Data.SqlClient
imports System.Data.OleDb

Public Class Foundation

    Private m_FoundationID As Integer
    Public Property FoundationID() As Integer
        Get
            Return m_FoundationID
        End Get
        Set(ByVal value As Integer)
            m_FoundationID = value
        End Set
    End Property

    Private m_FoundationType As String
    Public Property FoundationType() As String
        Get
            Return m_FoundationType
        End Get
        Set(ByVal value As String)
            m_FoundationType = value
        End Set
    End Property

   Public Sub New()
    End Sub

    Public Sub New(ByVal Foundation As Foundation)
        With Foundation
            m_FoundationID = .FoundationID
            m_FoundationType = .FoundationType
        End With
    End Sub

    Public Shared Function getAllFoundations() As FoundationCollection
        Dim FoundationsList As New ArrayList()
        FoundationsList = FoundationDB.getAllFoundations()

        Dim Foundations As New FoundationCollection()
        ' Each ArrayList entry is cast to Foundation here, and an entry of any other type throws
        ' InvalidCastException.
        For Each Foundation As Foundation In FoundationsList
            Foundations.add(Foundation)
        Next

        Return Foundations
    End Function

End Class
