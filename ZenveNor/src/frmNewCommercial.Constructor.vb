' Builds the form, releases its designer components on dispose, and declares the state it keeps:
' the assessment and version identifiers, property and assessment objects, hashtables of initial
' and newly entered data, and lists of damage items and refinements.
Imports BELMETEC.CALMEVIO.BELMETEC, BELMETEC.CALMEVIO.BELMETEC.Utils
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win

Partial Public Class frmNewCommercial
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components can be Nothing, so it is checked first, and managed objects are released only
        ' when disposing is True.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Form disposal runs in every case, even when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    Public useDefalutValues As Boolean = False
    Public AssessmentID As String = "New"
    Public VersionID As String = ""

    Dim InitialData As New Hashtable
    Dim Mode As String = "New"
    Dim NewlyEnteredData As New Hashtable

    Dim NewProperty As New TheProperty
    Dim PreviousDamageCB As Integer = 1
    Dim PreviousValueCB As Integer = 1
    Dim TheDamageItems As New ArrayList
    Dim TheRefinements As New ArrayList

    Dim ThisProperty As New TheProperty
    Dim WorkCustomFields As New CustomFieldCollection
    Dim WorkingPropertySquareFoot As New SquareFoot
    Dim WorkingAssessmentSquareFoot As New SquareFoot

    Dim HistoricProperty As New TheProperty
    Dim HistoricAssessment As New Assessment
    Dim ThisAssessment As New Assessment
    Dim percentDamaged As Double = 0.0
    Dim theMessage As New frmMessage
    Public HardClose As Boolean = False
    Public TheAssignment As New Assignment
    Dim DepBasedOnAge As Integer = -1
End Class
