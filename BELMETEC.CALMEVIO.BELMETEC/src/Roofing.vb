' Holds one roofing option, an ID and its type name, and builds the full list from the rows
' RoofingDB reads.
Imports System.Data.OleDb

Public Class Roofing

    Private m_RoofingID As Int32
    Public Property RoofingID() As Int32
        Get
            Return Me.m_RoofingID
        End Get
        Set(ByVal value As Int32)
            Me.m_RoofingID = value
        End Set
    End Property
    Private m_RoofingType As String
    Public Property RoofingType() As String
        Get
            Return Me.m_RoofingType
        End Get
        Set(ByVal value As String)
            Me.m_RoofingType = value
        End Set
    End Property
    Public Sub New()
        'blank constructor
    End Sub
    ''' <summary>
    ''' Copy constructor: both fields come from the given Roofing.
    ''' </summary>
    Public Sub New(ByVal Roofing As Roofing)
        With Roofing
            Me.RoofingID = .RoofingID
            Me.RoofingType = .RoofingType
        End With
    End Sub
#Region " Get Methods "
    Public Shared Function getAllRoofings() As RoofingCollection
        Dim alRoofings As New ArrayList
        Dim theRoofing As Roofing
        Dim theRoofings As New RoofingCollection
        alRoofings = RoofingDB.getAllRoofings()
        ' Every row is kept, with no filtering, in the order RoofingDB read them.
        For Each theRoofing In alRoofings
            theRoofings.add(theRoofing)
        Next
        Return theRoofings
    End Function
#End Region

End Class
