' Holds the constructor and the instance and shared state of a Windows Forms class declared as a
' partial class. The constructor only builds the form's controls. Fields marked Shared exist once
' for the whole class, so every open instance reads and writes the same values. Other fields
' belong to each instance, and most of them are created empty when the form is constructed.
Imports System.Data.SqlClient
Imports BELMETEC.CALMEVIO.BELMETEC
Imports Infragistics.Shared
Imports Infragistics.Win
Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports Infragistics.Documents.Excel

Partial Public Class frmMasterQC

#Region "Constructors/Destructors"

    ''' <summary>
    ''' InitializeComponent must run before anything else touches the form's controls, because they
    ''' do not exist until it has run.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

#End Region

#Region "Variables and Objects"

    ''' <summary>
    ''' Being Shared, these three values are one copy for all instances, so a change made by one
    ''' form is seen by every other form.
    ''' </summary>
    Public Shared GroupID As Integer
    Public Shared lastRow As Integer
    Public Shared lastColumn As Integer
    Dim recalculate As Boolean = True
    Dim wSearchItem As New SearchItems
    ''' <summary>
    ''' thePopup stays Nothing until assigned, while popup below gets a new frmProcessing as soon as
    ''' the form is constructed.
    ''' </summary>
    Dim thePopup As frmProcessing
    Dim maxNumberOfAttachments As Integer
    Dim PropertyTableNotEmpty As Boolean = False
    Dim expanded As Boolean = True
    Dim popup As New frmProcessing
    Dim theConfirm As frmConfirm
    Dim ds As New DataSet
    Dim thePopup1 As frmProcessing
    Dim theMessage As frmMessage
    Dim theResult As New DataTable
    Dim theData As New DataSet
    ''' <summary>
    ''' No ArrayList is created here, so theDamages is Nothing until some code assigns it.
    ''' </summary>
    Public Shared theDamages As ArrayList
    Public Shared FromHandleAdjustments As Boolean
    Public strWhere As String = ""
    Public isFormClosed As Boolean = True
    Public searchCriteria As String
    Public searchItem As String
    Public viewAll As Boolean = False
    Public StructureType As String
    Public MinPercentDamaged As String = String.Empty
    Public MaxPercentDamaged As String = String.Empty
    Public AssessmentDate As String = String.Empty
    Public CustomFieldID As String
    Public CustomFieldString As String
    ''' <summary>
    ''' These counts are strings that start as "0", not integers.
    ''' </summary>
    Public TotalNumofPropertyRecords As String = "0"
    Public TotalNumofAssessmentRecords As String = "0"

    ''' <summary>
    ''' Each ValueList starts with no items.
    ''' </summary>
    Dim streetSuffixValueList As New ValueList
    Dim stateValueList As New ValueList
    Dim countyValueList As New ValueList
    Dim resStructureTypeValueList As New ValueList
    Dim foundationValueList As New ValueList
    Dim superstructureValueList As New ValueList
    Dim roofCoveringValueList As New ValueList
    Dim exteriorFinishValueList As New ValueList
    Dim heatingCoolingValueList As New ValueList
    Dim numStoriesResValueList As New ValueList
    Dim numStoriesNonResValueList As New ValueList
    Dim structureUseNumStoriesValueList As New ValueList
    Dim sprinklerValueList As New ValueList
    Dim conveyanceValueList As New ValueList
    Dim qualityValueList As New ValueList
    Dim causeOfDamageValueList As New ValueList
    Dim durationValueList As New ValueList
    Dim firmSuffixValueList As New ValueList
    Dim firmZoneValueList As New ValueList
    Dim regFloodwayValueList As New ValueList
    Dim depreciationDeterminationValueList As New ValueList

    ''' <summary>
    ''' These start at zero or an empty string for each new form.
    ''' </summary>
    Private gpd_totalRepairs As Double = 0.0
    Private gpd_totalValue As Double = 0.0
    Private gpd_DamageMessage As String = ""
    Private gpd_percentDamaged As String = ""
    Private gpd_PercentDamagedText As String = ""
    Private gpd_repairReconstruction As String = ""

    Private theProgressPopup As frmShowProgress

#End Region

End Class
