' Handles the search and filter controls of the bulk editor form: four combo boxes swallow the
' mouse wheel so scrolling does not change their selection, the filter button reloads the grid,
' and the clear button resets the filters before reloading.
Option Strict Off
Option Explicit On

Imports Microsoft.ApplicationBlocks.ExceptionManagement
Imports BELMETEC
Imports System.Data.OleDb
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinProgressBar
Imports System.Math

Partial Public Class frmNewBulkEditor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passes the wheel to the form's own OnMouseWheel, then marks it handled so the combo box does
    ''' not step through its items; the three handlers below repeat this.
    ''' </summary>
    Public Sub cbMinDamaged_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbMinDamaged.MouseWheel

        MyBase.OnMouseWheel(m)
        ' This implicit narrowing relies on Option Strict Off and throws at run time if the
        ' arguments are not HandledMouseEventArgs.
        Dim e As HandledMouseEventArgs = m
        e.Handled = True

    End Sub
    Public Sub cbMaxDamaged_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbMaxDamaged.MouseWheel

        MyBase.OnMouseWheel(m)
        Dim e As HandledMouseEventArgs = m
        e.Handled = True

    End Sub
    Public Sub cbSearchItems_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbSearchItems.MouseWheel

        MyBase.OnMouseWheel(m)
        Dim e As HandledMouseEventArgs = m
        e.Handled = True

    End Sub
    Public Sub cbStructureType_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbStructureType.MouseWheel

        MyBase.OnMouseWheel(m)
        Dim e As HandledMouseEventArgs = m
        e.Handled = True

    End Sub

    Private Sub btnFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilter.Click

        ' Passes True, whereas clearing the filters passes False.
        loadGrid(True)

    End Sub

    Private Sub btnClearAllFilters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearAllFilters.Click

        ' Index 0 selects the first entry, while -1 leaves the damage bounds with no selection.
        cbStructureType.SelectedIndex = 0
        cbSearchItems.SelectedIndex = 0
        cbAssessmentDate.Value = Nothing
        cbMinDamaged.SelectedIndex = -1
        cbMaxDamaged.SelectedIndex = -1
        tbSearchCriteria.Text = ""
        loadGrid(False)

    End Sub

End Class
