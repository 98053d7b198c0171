' Sets up the QC form and turns its search controls into search values for a background query. On
' load it hides the results grid and panel, fills the search-item combo with non-assignment items
' behind a "Select One..." entry, and resets the search values to defaults. Every change to the
' structure type, damage range, assessment date, search item or criteria text calls
' getValuesForSearch, which copies the control contents into the search values. loadData and
' getResults start bcgWorker1. If the worker is still running they cancel it instead and ask the
' user to try again.
Imports System
Imports BELMETEC
Imports System.Drawing
Imports System.ComponentModel
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports Infragistics.Win.UltraWinEditors
Imports BELMETEC.CALMEVIO.BELMETEC
Imports BELMETEC.CALMEVIO.BELMETEC.SearchItems
Imports BELMETEC.CALMEVIO.BELMETEC.Utilities
Imports Microsoft.ApplicationBlocks.ExceptionManagement

Partial Public Class frmMasterQC
    Inherits System.Windows.Forms.Form

#Region "Form Level Variables"

    ''' <summary>
    ''' Shared fields belong to the class, not to one form, so every open frmMasterQC reads and
    ''' writes the same column lists, filters and progress counters. Each column-name array starts
    ''' as a single empty string rather than an empty array.
    ''' </summary>
    Shared arrayOfTablePropertyColumnNames() As String = New String() {""}
    Shared arrayOfTablePropertyAddressColumnNames() As String = New String() {""}
    Shared arrayOfTableOwnerAddressColumnNames() As String = New String() {""}
    Shared arrayOfTableAssessmentColumnNames() As String = New String() {""}
    Shared arrayOfTableAssessmentRefinementColumnNames() As String = New String() {""}
    Shared arrayOfTableAdditionalAdjustmentsColumnNames() As String = New String() {""}
    Shared arrayOfTableDepreciationColumnNames() As String = New String() {""}
    Shared arrayOfTableAssessmentDamageColumnNames() As String = New String() {""}
    Shared arrayOfTableAssessmentPreviewColumnNames() As String = New String() {""}
    Shared arrayOfTableInspectorColumnNames() As String = New String() {""}
    Shared arrayOfTableNFIPInfoColumnNames() As String = New String() {""}
    Shared arrayOfTableAdjustmentsColumnNames() As String = New String() {""}
    Shared arrayOfTableOutputSummaryColumnNames() As String = New String() {""}

    ''' <summary>
    ''' Working state for damage items, totals and depreciation, kept across instances like the
    ''' fields above.
    ''' </summary>
    Shared workingDamageItems As ArrayList = New ArrayList
    Shared checkTotal As Double = 0.0
    Shared formatted As Boolean = False
    Shared proceedWithUpdate As Boolean = True
    Shared DepreciationValue As Double = 0

    ''' <summary>
    ''' Filter fragments all start empty. filterByZip stays False until something enables zip
    ''' filtering.
    ''' </summary>
    Shared filterByStructureType As String = ""
    Shared filterByPercentaDamaged As String = ""
    Shared filterByAssessmentDate As String = ""
    Shared filterByNFIPInfo As String = ""
    Shared filterByPropertyInfo As String = ""
    Shared filterByAssessmentInfo As String = ""
    Shared filterByNFIPInfoForPropertyTable As String = ""
    Shared filterByZip As Boolean = False
    Shared zipFilter As String = String.Empty
    Shared depreciationPercentage As String = ""

    ''' <summary>
    ''' Progress-tracking values, all zero until a run sets them.
    ''' </summary>
    Shared incrementProgress As Integer = 0
    Shared incrementProgressValue As Boolean = False
    Shared minProgressValue As Integer = 0
    Shared maxProgressValue As Integer = 0
    Shared onePercentValue As Double = 0.0

    Shared inProgress As Boolean = True

#End Region

    Private Sub frmMasterQC_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Refreshes the parent status bar once this form is gone.
        frmMDIParent.loadStatusBar()
    End Sub

    Private Sub frmMasterQC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' A missing or bad icon resource is ignored so the form still opens.
            Me.Icon = My.Resources.sdeIcon
        Catch ex As Exception
        End Try
        Me.ugRecords1.Visible = False
        Me.UltraPanel1.Visible = False
        ' The form is renamed before the status bar refresh; getResults later renames it to "Bulk
        ' Editor" before its own refresh.
        Me.Name = "frmExportData"
        frmMDIParent.loadStatusBar()
        Try
            ' Criteria entry stays locked until a structure type is chosen;
            ' cbStructureType_SelectionChanged unlocks it.
            tbSearchCriteria.ReadOnly = True
            cbStructureType.SelectedIndex = 0
            LoadSearchItems()
            LoadDefaultValuesForSearch()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
            ' Close is queued with BeginInvoke so it runs after the Load handler returns, not in
            ' the middle of loading.
            Me.BeginInvoke(New System.Windows.Forms.MethodInvoker(AddressOf Me.Close))
        End Try
    End Sub

    Private Sub loadData()
        ' Only one background run is allowed. A busy worker gets a cancel request, and the user
        ' must start again rather than queue a second run.
        If bcgWorker1.IsBusy Then
            bcgWorker1.CancelAsync()
            MsgBox("Please try again ...", MsgBoxStyle.Information, "Property Preview")
        Else
            Dim myLocation As Point = Me.PointToScreen(New Point(0, 0))
            ' Centres a roughly 300-pixel popup on the form. Example: form at screen (100,200),
            ' size 800x600 gives (100+400-150, 200+300-150) = (350,350). The division yields a
            ' Double that is rounded to Integer.
            Dim xValue As Integer = myLocation.X + Me.Width / 2 - 150
            Dim yValue As Integer = myLocation.Y + Me.Height / 2 - 150
            Dim theLocation As Point = New Point(xValue, yValue)
            thePopup = New frmProcessing
            thePopup.Show()
            thePopup.Location = theLocation
            bcgWorker1.RunWorkerAsync()
        End If
    End Sub

#Region "Search - Related Code"

    Private Sub LoadSearchItems()
        ' The placeholder entry has ID 0, which matches the default searchItem of "0" set in
        ' LoadDefaultValuesForSearch.
        wSearchItem.SearchItemID = 0
        wSearchItem.DisplayMember = "Select One..."
        Dim aSearchItemsCollection As BELMETEC.CALMEVIO.BELMETEC.SearchItemsCollection, allSearchItemsCollection As New _
        BELMETEC.CALMEVIO.BELMETEC.SearchItemsCollection
        aSearchItemsCollection = New BELMETEC.CALMEVIO.BELMETEC.SearchItemsCollection
        aSearchItemsCollection.add(wSearchItem)
        allSearchItemsCollection = BELMETEC.CALMEVIO.BELMETEC.SearchItems.getSearchItems
        Dim aSearchItem As SearchItems
        ' Assignment items are skipped, so only non-assignment search items follow the
        ' placeholder.
        For Each aSearchItem In allSearchItemsCollection
            If Not aSearchItem.IsAssignment Then
                aSearchItemsCollection.add(aSearchItem)
            End If
        Next
        With cbSearchItems
            ' The combo binds to the collection's DisplayMember and SearchItemID properties.
            .DataSource = aSearchItemsCollection
            .DisplayMember = "DisplayMember"
            .ValueMember = "SearchItemID"
        End With
    End Sub

    Public Sub LoadDefaultValuesForSearch()
        ' Resets to a state with no damage range, no criteria, no search item and viewAll True, so
        ' a search returns everything.
        MinPercentDamaged = ""
        MaxPercentDamaged = ""
        CustomFieldString = "Default"
        searchCriteria = ""
        searchItem = "0"
        StructureType = "Select One"
        viewAll = True
    End Sub

    Public Sub getResults()
        Me.Name = "Bulk Editor"
        frmMDIParent.loadStatusBar()
        ' Same busy check as loadData, but the retry notice is a frmMessage placed at the centred
        ' location.
        If bcgWorker1.IsBusy Then
            bcgWorker1.CancelAsync()
            Dim myLocation As Point = Me.PointToScreen(New Point(0, 0))
            Dim xValue As Integer = myLocation.X + Me.Width / 2 - 150
            Dim yValue As Integer = myLocation.Y + Me.Height / 2 - 150
            Dim theLocation As Point = New Point(xValue, yValue)
            theMessage = New frmMessage
            theMessage.theMessage = "Please try again ..."
            theMessage.BannerText = "Bulk Property Editor"
            theMessage.Show()
            theMessage.Location = theLocation
        Else
            Dim myLocation As Point = Me.PointToScreen(New Point(0, 0))
            Dim xValue As Integer = myLocation.X + Me.Width / 2 - 150
            Dim yValue As Integer = myLocation.Y + Me.Height / 2 - 150
            Dim theLocation As Point = New Point(xValue, yValue)
            ' Builds the processing popup with its banner and position before starting the worker.
            thePopup1 = New frmProcessing
            thePopup1.BannerText = "Creating Data Set to Edit..."
            thePopup1.Location = theLocation
            bcgWorker1.RunWorkerAsync()
        End If
    End Sub

    Private Sub cbStructureType_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbStructureType.SelectionChanged
        Try
            tbSearchCriteria.ReadOnly = False
            ' Re-enables the controls if an earlier placeholder selection disabled them.
            If cbSearchItems.Enabled = False Then
                cbSearchItems.SelectedIndex = 0
                cbSearchItems.Enabled = True
                cbMinDamaged.Enabled = True
                cbMaxDamaged.Enabled = True
                cbAssessmentDate.Enabled = True
                tbSearchCriteria.Enabled = True
            End If
            ' Index 0 is the placeholder. Choosing it disables all filters, restores the defaults
            ' and clears the date; any real type enables the filters and captures their current
            ' values.
            If cbStructureType.SelectedIndex = 0 Then
                cbSearchItems.SelectedIndex = 0
                cbSearchItems.Enabled = False
                cbMinDamaged.Enabled = False
                cbMaxDamaged.Enabled = False
                cbAssessmentDate.Enabled = False
                tbSearchCriteria.Enabled = False
                LoadDefaultValuesForSearch()
                AssessmentDate = String.Empty
            Else
                ' Resetting the search item to the placeholder also raises
                ' cbSearchItems_ValueChanged, which captures values again.
                cbSearchItems.SelectedIndex = 0
                cbSearchItems.Enabled = True
                cbMinDamaged.Enabled = True
                cbMaxDamaged.Enabled = True
                cbAssessmentDate.Enabled = True
                tbSearchCriteria.Enabled = True
                getValuesForSearch()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Public Sub cbMinDamaged_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbMinDamaged.MouseWheel
        ' Passes the wheel to the form, then marks the event handled so the wheel does not change
        ' the combo's selection. Relies on the args being a HandledMouseEventArgs.
        MyBase.OnMouseWheel(m)
        Dim handledArgs As HandledMouseEventArgs = m
        handledArgs.Handled = True
    End Sub

    Public Sub cbMaxDamaged_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbMaxDamaged.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim handledArgs As HandledMouseEventArgs = m
        handledArgs.Handled = True
    End Sub

    ''' <summary>
    ''' Each of these change handlers recaptures every search value and ignores any exception.
    ''' </summary>
    Private Sub cbMinDamaged_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbMinDamaged.ValueChanged
        Try
            getValuesForSearch()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cbMaxDamaged_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbMaxDamaged.ValueChanged
        Try
            getValuesForSearch()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cbAssessmentDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbAssessmentDate.ValueChanged
        Dim theEditor As UltraDateTimeEditor = sender
        ' While the masked date is only partly typed, shown by underscores, values are not
        ' captured.
        If theEditor.Text.Contains("_") Then
            'do nothing
        Else
            Try
                getValuesForSearch()
            Catch ex As Exception
            End Try
        End If

        ' A fully cleared mask still contains underscores, so the first branch skips it; this
        ' check captures the cleared date.
        If theEditor.Text = "__/__/____" Then
            Try
                getValuesForSearch()
            Catch ex As Exception
            End Try
        End If
    End Sub

    Public Sub cbSearchItems_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbSearchItems.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim handledArgs As HandledMouseEventArgs = m
        handledArgs.Handled = True
    End Sub

    Private Sub cbSearchItems_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSearchItems.ValueChanged
        Try
            getValuesForSearch()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub tbSearchCriteria_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbSearchCriteria.TextChanged
        Try
            getValuesForSearch()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub getValuesForSearch()
        ' The criteria text is passed through sQuote before it is stored.
        searchCriteria = sQuote(tbSearchCriteria.Text)
        If cbSearchItems.SelectedItem Is Nothing Then
            searchItem = ""
        Else
            ' Stores the item's display text, not its SearchItemID, unlike the "0" default.
            searchItem = cbSearchItems.SelectedItem.DisplayText
        End If
        StructureType = cbStructureType.Text.ToString()
        ' Removes the hyphen from the displayed "Non-Residential" label; other structure types are
        ' stored as shown.
        If StructureType = "Non-Residential" Then
            StructureType = "NonResidential"
        End If
        ' Keeps only the date part, so the time of day never affects the assessment date.
        AssessmentDate = cbAssessmentDate.DateTime.Date
        ' A value counts as empty only when nothing is selected and no text is typed; typed text
        ' that is not in the list is still used.
        If cbMinDamaged.SelectedItem Is Nothing And cbMinDamaged.Text = "" Then
            MinPercentDamaged = ""
        Else
            MinPercentDamaged = cbMinDamaged.Text
        End If
        If cbMaxDamaged.SelectedItem Is Nothing And cbMaxDamaged.Text = "" Then
            MaxPercentDamaged = ""
        Else
            MaxPercentDamaged = cbMaxDamaged.Text
        End If
    End Sub

#End Region

End Class
