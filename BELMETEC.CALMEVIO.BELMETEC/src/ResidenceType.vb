' Holds one residence type, an ID and its name, and builds instances from the rows ResidenceTypeDB
' reads.
Imports System.Data.OleDb

Public Class ResidenceType

    Private m_ResidenceTypeID As Int32
    Private m_ResidenceType As String

    Public Property ResidenceTypeID() As Int32
        Get
            Return Me.m_ResidenceTypeID
        End Get
        Set(ByVal value As Int32)
            Me.m_ResidenceTypeID = value
        End Set
    End Property
    Public Property ResidenceType() As String
        Get
            Return Me.m_ResidenceType
        End Get
        Set(ByVal value As String)
            Me.m_ResidenceType = value
        End Set
    End Property
    Public Sub New()
        'blank constructor
    End Sub
    ''' <summary>
    ''' Copy constructor: the new object takes both fields from the given one.
    ''' </summary>
    Public Sub New(ByVal ResidenceType As ResidenceType)
        With ResidenceType
            Me.ResidenceTypeID = .ResidenceTypeID
            Me.ResidenceType = .ResidenceType
        End With
    End Sub
    ''' <summary>
    ''' Wraps the database result in a fresh copy, so the caller always gets an object even when the
    ''' lookup found no row.
    ''' </summary>
    Public Shared Function getResidenceTypeInfo(ByVal ResidenceTypeID As Int32) As ResidenceType
        Return New ResidenceType(ResidenceTypeDB.getResidenceTypeInfo(ResidenceTypeID))
    End Function
    Public Shared Function getAllResidenceTypes() As ResidenceTypeCollection
        Dim alResidenceTypes As New ArrayList
        Dim theResidenceType As ResidenceType
        Dim theResidenceTypes As New ResidenceTypeCollection
        alResidenceTypes = ResidenceTypeDB.getAllResidenceTypes()
        For Each theResidenceType In alResidenceTypes
            ' Rows whose name equals Default are left out; every other row is kept in the order
            ' the database returned it.
            If theResidenceType.ResidenceType <> "Default" Then
                theResidenceTypes.add(theResidenceType)
            End If
        Next
        Return theResidenceTypes
    End Function

End Class
