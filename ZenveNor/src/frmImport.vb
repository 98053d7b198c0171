' Declares the designer half of an import form. It frees the designer's component container on
' disposal and holds the buttons, labels, paging links, overwrite check box and background workers
' as event-bound fields. It also keeps the form-wide state that the form's other code shares:
' datasets, hash tables, import and overwrite counters, paging settings and ten property-view
' controls. The constructor runs InitializeComponent, which is where the WithEvents controls are
' expected to be created.
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Microsoft.ApplicationBlocks.ExceptionManagement
Imports System.Data.SqlClient
Imports ZenveNor.DataObjects

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmImport

    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only on an explicit Dispose (disposing True),
            ' because during finalization other managed objects may already have been collected.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Kept in Finally so the base form still releases its handle and resources even if
            ' disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the class bind to these objects, and assigning
    ''' a new object to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents bcgWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnSelectFile As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraPanel1 As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnImport As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnUncheck As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnCheck As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btExpandCollapse As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lnkNext As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkPrev As System.Windows.Forms.LinkLabel
    Friend WithEvents lblPageNum As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents bcgWorker4 As System.ComponentModel.BackgroundWorker
    Friend WithEvents bcgWorker3 As System.ComponentModel.BackgroundWorker
    Friend WithEvents bcgWorker5 As System.ComponentModel.BackgroundWorker
    Friend WithEvents bcgWorker6 As System.ComponentModel.BackgroundWorker
    Friend WithEvents bcgWorker7 As System.ComponentModel.BackgroundWorker
    Friend WithEvents cbOverwriteAll As System.Windows.Forms.CheckBox
    Friend WithEvents bcgWorker8 As System.ComponentModel.BackgroundWorker

    Private SummaryDataSet As New DataSet
    ''' <summary>
    ''' Public, so code outside the form can read the overwrite outcome and counts after an import.
    ''' </summary>
    Public importedOverwrites As Boolean = False
    Public numOfPropOverwrites As Integer = 0
    Public numOfAssessOverwrites As Integer = 0
    Private ds As New DataSet
    Private showOverwriteAll As Boolean = False
    Private overwriteAllChecked As Boolean = False
    Private selectedPath As String
    Public selPath As String = ""

    Private AssessmentHash As New Hashtable
    Private CFHash As New Hashtable

    ''' <summary>
    ''' These processing forms are created when the import form is constructed, because field
    ''' initializers run before the constructor body.
    ''' </summary>
    Private popup As New frmProcessing
    Private popup1 As New frmProcessing
    Private theMessage As frmMessage

    Private theConfirm As frmConfirm


    Private importCustomCount As Integer = 0
    Private importPropertyCount As Integer = 0
    Private importAssessmentCount As Integer = 0
    Private importDeletes As New DataSet
    Private doDeletes As New DataSet
    ''' <summary>
    ''' Like the popups, this property view is built at construction time, independently of the ten
    ''' page views declared below.
    ''' </summary>
    Private loadDataSet As New ucPropertyView

    Private propCountBeforeImport As Integer = 0
    Private assessCountBeforeImport As Integer = 0

    Public DataBaseType As String
    Private thePopup As New frmProcessing
    Public checkAllChecked As Boolean = False
    Public stillLoading As Boolean = False
    Private theProgressPopup As frmShowProgress
    ''' <summary>
    ''' Paging starts on page 1, with 10 records per page and one page to create.
    ''' </summary>
    Private numOfPagesToCreate As Integer = 1
    Private recordsPerPage As Integer = 10
    Private currentPage As Integer = 1
    Private lastRecordSet As Integer = 0
    ''' <summary>
    ''' Held as text, so it must be parsed before use in any arithmetic.
    ''' </summary>
    Public TotalNumofPropertyRecords As String = "0"

    Private uc1 As ucPropertyView
    Private uc2 As ucPropertyView
    Private uc3 As ucPropertyView
    Private uc4 As ucPropertyView
    Private uc5 As ucPropertyView
    Private uc6 As ucPropertyView
    Private uc7 As ucPropertyView
    Private uc8 As ucPropertyView
    Private uc9 As ucPropertyView
    Private uc10 As ucPropertyView

    ''' <summary>
    ''' By the time this body runs, the field initializers above have already created their objects.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
