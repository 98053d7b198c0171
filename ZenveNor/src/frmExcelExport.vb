' Declares the state and controls of a Windows form that pairs a record grid with an Excel
' exporter, two background workers and a panel of filter inputs (search item and text, structure
' type, minimum and maximum percent damaged, assessment date), plus export, filter and clear
' buttons. GroupID and theDamages are Shared, so they belong to the type, and every instance of
' the form sees the same values. Dispose releases the designer's component container before the
' base form disposes itself.
Imports BELMETEC.CALMEVIO.BELMETEC

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmExcelExport
    Inherits System.Windows.Forms.Form

#Region "Declarations"

    ''' <summary>
    ''' Because it is Shared, one value serves all instances, and it keeps that value after a form
    ''' closes until it is reassigned.
    ''' </summary>
    Public Shared GroupID As Integer

#End Region

#Region "Private Member Variables "

    Private recalculate As Boolean

#End Region

#Region "Public Member Variables"

    ''' <summary>
    ''' Shared and never created here, so it stays Nothing until some code assigns a list to it.
    ''' </summary>
    Public Shared theDamages As ArrayList

#End Region

#Region "Private Member Variables"
    Private theData As DataSet
    Private thePopup1 As frmProcessing
    Private theMessage As frmMessage
    Private theResult As DataTable
    Private PropertyTableNotEmpty As Boolean
    Private maxNumberOfAttachments As Integer
    ''' <summary>
    ''' This is created along with the form, while the other object fields stay Nothing until they
    ''' are assigned.
    ''' </summary>
    Private wSearchItem As New SearchItems
    Public searchCriteria As String
    Public searchItem As String
    Public viewAll As Boolean
    Public StructureType As String
    Public MinPercentDamaged As String
    Public MaxPercentDamaged As String
    Public AssessmentDate As String = String.Empty
    Private theProgressPopup As frmShowProgress
    Private thePoint1 As Point
#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form dispose even if disposing the components throws.
        Try
            ' Components are released only on an explicit Dispose, not during finalization, and
            ' only when the container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents bcgWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents bcgWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ugRecords As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UltraGridExcelExporter1 As Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter
    Friend WithEvents UltraPanel2 As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents cbSearchItems As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UltraLabel9 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cbAssessmentDate As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents UltraLabel8 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents tbSearchCriteria As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents cbStructureType As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cbMaxDamaged As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cbMinDamaged As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UltraLabel7 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraPanel1 As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents UltraPanel3 As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents lblBulkEditorHeader As System.Windows.Forms.Label
    Friend WithEvents btnExport As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnFilter As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnClearAllFilters As Infragistics.Win.Misc.UltraButton
End Class
