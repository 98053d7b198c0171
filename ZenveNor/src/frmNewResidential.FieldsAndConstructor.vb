' Declares the residential form's shared state and its setup and teardown: the assessment,
' property, lists, hashtables, custom-field and square-foot objects all start as empty new
' instances when the form is created. The constructor builds the designer controls, and Dispose
' releases them.
Imports BELMETEC.CALMEVIO.BELMETEC

Partial Public Class frmNewResidential
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public useDefalutValues As Boolean = False
    Public AssessmentID As String = "New"
    Public VersionID As String = ""
    Public expandedAddressGroupboxes As Boolean = True

    Private InitialData As New Hashtable
    Private NewlyEnteredData As New Hashtable

    Private PreviousDamageCB As Integer = 1
    Private PreviousValueCB As Integer = 1

    Private SelectedResType As Integer = 0
    Private ThisAssessment As New Assessment
    Private TheDamageItems As New ArrayList
    Private TheRefinements As New ArrayList
    Private ThisProperty As New TheProperty

    Private WorkCustomFields As New CustomFieldCollection

    Private WorkingPropertySquareFoot As New SquareFoot
    Private WorkingAssessmentSquareFoot As New SquareFoot

    Private HistoricProperty As New TheProperty
    Private HistoricAssessment As New Assessment

    Private percentDamaged As Double = 0.0
    Public HardClose As Boolean = False
    Public TheAssignment As New Assignment
    Private DepBasedOnAge As Double = -1.0

    ''' <summary>
    ''' InitializeComponent must run first so that the designer-created controls exist before any
    ''' other code touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are only disposed on an explicit Dispose call, not from the finalizer, and
        ' the container is Nothing when the designer added no components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call always runs, so the form's own resources are released even when there are
        ' no components to dispose.
        MyBase.Dispose(disposing)
    End Sub

End Class
