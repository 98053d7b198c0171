' Prepares the bulk editor on load: icon, parent status bar, a search-item dropdown of
' non-assignment items only, damage types, first combo selections, then the grid.
Imports BELMETEC.CALMEVIO.BELMETEC.Utilities
Imports Infragistics.Win.UltraWinEditors

Partial Public Class frmNewBulkEditor
    Inherits System.Windows.Forms.Form

    Private Sub frmNewBulkEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Any failure while loading the icon resource is ignored so the form still opens.
            Me.Icon = My.Resources.sdeIcon
        Catch ex As Exception
        End Try

        Me.Name = "frmExportData"

        Call frmMDIParent.loadStatusBar()

        'Load the SearchItems data
        LoadSearchItems()

        ' Get list of damage types for column dropdown
        tblDamageTypes = getAllDamagedItemType()

        ' Both combos need at least one item here, or setting index 0 throws; cbSearchItems gets
        ' its items from LoadSearchItems.
        cbStructureType.SelectedIndex = 0
        cbSearchItems.SelectedIndex = 0
        Call loadGrid(False)
    End Sub

    Public Sub LoadSearchItems()
        Dim tempSearchItems As New BELMETEC.CALMEVIO.BELMETEC.SearchItems
        Dim searchItems As New BELMETEC.CALMEVIO.BELMETEC.SearchItemsCollection
        Dim searchItems2 As New BELMETEC.CALMEVIO.BELMETEC.SearchItemsCollection

        searchItems = BELMETEC.CALMEVIO.BELMETEC.SearchItems.getSearchItems

        ' Items with IsAssignment true are skipped; the rest keep their order in searchItems2.
        For Each tempSearchItems In searchItems

            'WE ARE TAKING ALL THE ASSIGNMENT SEARCH ITEMS FROM THE TABLE
            If tempSearchItems.IsAssignment = True Then
            Else
                searchItems2.add(tempSearchItems)
            End If
        Next

        With cbSearchItems
            .DataSource = searchItems2
            ' The dropdown shows each item's DisplayMember property and returns its SearchItemID
            ' as the selected value.
            .DisplayMember = "DisplayMember"
            .ValueMember = "SearchItemID"
        End With
    End Sub
End Class
