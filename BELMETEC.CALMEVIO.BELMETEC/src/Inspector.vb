Imports System.Data.OleDb

''' <summary>
''' Holds one inspector row tied to an assessment as plain get/set fields; InspectorDB fills
''' instances from query rows and saves them.
''' </summary>
Public Class Inspector

#Region "Attributes"
    Private m_InspectorID As String
    Private m_AssessmentID As String
    Private m_InspectorName As String
    ''' <summary>
    ''' Only the phone starts as an empty string, while the other three fields start as Nothing.
    ''' </summary>
    Private m_InspectorPhoneNumber As String = ""
#End Region


#Region "Constructors"
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Copies all four fields directly from the other instance, so a Nothing argument throws here.
    ''' </summary>
    Public Sub New(ByVal Inspector As Inspector)
        With Inspector
            Me.m_InspectorID = .InspectorID
            Me.m_AssessmentID = .AssessmentID
            Me.m_InspectorName = .InspectorName
            Me.m_InspectorPhoneNumber = .InspectorPhoneNumber
        End With
    End Sub

#End Region

#Region "Public Properties"
    Public Property InspectorID() As String
        Get
            Return Me.m_InspectorID
        End Get
        Set(ByVal Value As String)
            Me.m_InspectorID = Value
        End Set
    End Property

    Public Property AssessmentID() As String
        Get
            Return Me.m_AssessmentID
        End Get
        Set(ByVal Value As String)
            Me.m_AssessmentID = Value
        End Set
    End Property

    Public Property InspectorName() As String
        Get
            Return Me.m_InspectorName
        End Get
        Set(ByVal Value As String)
            Me.m_InspectorName = Value
        End Set
    End Property

    Public Property InspectorPhoneNumber() As String
        Get
            Return Me.m_InspectorPhoneNumber
        End Get
        Set(ByVal Value As String)
            Me.m_InspectorPhoneNumber = Value
        End Set
    End Property
#End Region

#Region "Public/Shared Functions"
    ''' <summary>
    ''' Wraps the InspectorDB result in a fresh copy; when no row matches, the copy has Nothing for
    ''' ID, assessment and name and an empty phone.
    ''' </summary>
    Public Shared Function getInspector_AssessmentID(ByVal AssessmentID As String) As Inspector
        Dim m_Inspector As New Inspector(InspectorDB.getInspector_AssessmentID(AssessmentID))

        Return m_Inspector
    End Function
#End Region
End Class
