' Declares the controls of a filter-and-grid editing window: date, combo and text editors for
' filter criteria, filter, clear and export buttons, a record-count label, two grids and a
' grid-to-Excel exporter. The constructor builds them, and Dispose releases the component
' container before the base form cleans up.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmNewBulkEditor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent runs first so the control fields below are set before any other code on
    ''' the form uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' Components are released only on an explicit Dispose call, not on the finalizer path
            ' (disposing False), and the container can be Nothing when no component needed one.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers attach to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents UltraPanel4 As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents UltraPanel3 As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents UltraPanel2 As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents lblRecordCount As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnExport As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnClearAllFilters As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnFilter As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ugRecords1 As Infragistics.Win.UltraWinGrid.UltraGrid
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
    Friend WithEvents lblNote As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblBulkEditorHeader As System.Windows.Forms.Label
    Friend WithEvents UltraPanel1 As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents ugRecords As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraGridExcelExporter1 As Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter

    ''' <summary>
    ''' Public, so other code can set it; it stays Nothing until something assigns a table.
    ''' </summary>
    Public tblDamageTypes As DataTable
    ''' <summary>
    ''' Form-level reference to another form, Nothing until assigned.
    ''' </summary>
    Dim theMessage As frmMessage
End Class
