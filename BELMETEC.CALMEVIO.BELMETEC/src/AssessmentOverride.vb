' Holds one recorded override of a single property field within an assessment (the value before,
' the value after, who made it and when) and exposes Shared entry points that forward to
' AssessmentOverrideDB, which does all the database work. Instances are plain data holders that
' AssessmentOverrideDB fills when it reads rows. The Shared methods add no logic beyond delegation
' and, for lists, copying the result into a fresh collection.
Imports System.Data.OleDb

Public Class AssessmentOverride
    ''' <summary>
    ''' Together these fields mirror one row's columns; AssessmentOverrideDB sets only those whose
    ''' column is not null, so the rest keep Nothing, 0 or the default Date.
    ''' </summary>
    Private m_AssessmentOverrideID As String
    Private m_AssessmentID As String
    Private m_PropertyFieldID As Integer
    Private m_OriginalValue As String
    Private m_NewValue As String
    Private m_theUser As String
    Private m_DateStamp As Date

#Region "Properties"
    Public Property AssessmentOverrideID() As String
        Get
            Return m_AssessmentOverrideID
        End Get
        Set(ByVal Value As String)
            m_AssessmentOverrideID = Value
        End Set
    End Property
    Public Property AssessmentID() As String
        Get
            Return m_AssessmentID
        End Get
        Set(ByVal Value As String)
            m_AssessmentID = Value
        End Set
    End Property
    Public Property PropertyFieldID() As Integer
        Get
            Return m_PropertyFieldID
        End Get
        Set(ByVal Value As Integer)
            m_PropertyFieldID = Value
        End Set
    End Property
    Public Property OriginalValue() As String
        Get
            Return m_OriginalValue
        End Get
        Set(ByVal Value As String)
            m_OriginalValue = Value
        End Set
    End Property
    Public Property NewValue() As String
        Get
            Return m_NewValue
        End Get
        Set(ByVal Value As String)
            m_NewValue = Value
        End Set
    End Property

    Public Property theUser() As String
        Get
            Return m_theUser
        End Get
        Set(ByVal Value As String)
            m_theUser = Value
        End Set
    End Property
    Public Property DateStamp() As Date
        Get
            Return m_DateStamp
        End Get
        Set(ByVal Value As Date)
            m_DateStamp = Value
        End Set
    End Property


#End Region

#Region "Constructors"
    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Copies each field from the given instance into the new one; strings end up as shared
    ''' references, and passing Nothing throws when the With block reads its first member.
    ''' </summary>
    Public Sub New(ByVal AssessmentOverride As AssessmentOverride)
        With AssessmentOverride
            m_AssessmentOverrideID = .AssessmentOverrideID
            m_AssessmentID = .AssessmentID
            m_PropertyFieldID = .PropertyFieldID
            m_OriginalValue = .OriginalValue
            m_NewValue = .NewValue
            m_theUser = .theUser
            m_DateStamp = .DateStamp
        End With
    End Sub
#End Region

#Region "Methods"

    ''' <summary>
    ''' The DB layer stamps the time itself, so there is no date argument, and any DateStamp set on
    ''' an instance is not written by this call.
    ''' </summary>
    Public Shared Sub AddAssessmentOverride(ByVal AssessmentOverrideID As String, ByVal AssessmentID As String, ByVal theFieldID As Integer, ByVal oldValue As String, ByVal newValue As String, ByVal theUser As String)
        AssessmentOverrideDB.AddAssessmentOverride(AssessmentOverrideID, AssessmentID, theFieldID, oldValue, newValue, theUser)
    End Sub

    ''' <summary>
    ''' Never returns Nothing: when no row matches, the result is an empty instance.
    ''' </summary>
    Public Shared Function getAssessmentOverrideForSingleField(ByVal AssessmentID As String, ByVal PropertyFieldID As Integer) As AssessmentOverride
        Return AssessmentOverrideDB.getAssessmentOverrideForSingleField(AssessmentID, PropertyFieldID)
    End Function


    ''' <summary>
    ''' The returned collection is new but holds the same AssessmentOverride objects, in the same
    ''' order, as the one the DB layer built.
    ''' </summary>
    Public Shared Function getAssessmentOverrides(ByVal AssessmentID As String) As AssessmentOverrideCollection
        Dim aoc As New AssessmentOverrideCollection
        aoc = AssessmentOverrideDB.getAssessmentOverrides(AssessmentID)
        Dim acn As New AssessmentOverrideCollection
        Dim theAO As AssessmentOverride
        For Each theAO In aoc
            acn.add(theAO)
        Next
        Return acn
    End Function


#End Region
End Class
