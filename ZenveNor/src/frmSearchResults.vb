Imports System.ComponentModel
Imports System.Data.OleDb
Imports BELMETEC.CALMEVIO.BELMETEC
Imports BELMETEC.CALMEVIO.BELMETEC.TheProperty
Imports BELMETEC.CALMEVIO.BELMETEC.Assessment
Imports BELMETEC.CALMEVIO.BELMETEC.LastFiveAssessmentsDB
Imports BELMETEC.CALMEVIO.BELMETEC.AssessmentDB
Imports BELMETEC.CALMEVIO.BELMETEC.LastFiveAssessments

''' <summary>
''' Lets the user filter property and assessment records, runs the query on a BackgroundWorker and
''' shows the result both in UltraGrid1 and as pages of ucSearchResultsView cards. On load,
''' gridRefresh fills the filter combos, resets the public filter fields to list every active record
''' and starts the worker through getResults. Each filter control's change event calls
''' getValuesForSearch, which copies the control values into the public fields and into the shared
''' Utilities sort settings; DoWork later reads these to build its query. RunWorkerCompleted keeps
''' the DataSet in ds for paging, fills the cards and the grid, and updates the counts here and on
''' the parent form. A double-click or a delete closes the form.
''' </summary>
Public Class frmSearchResults
    ''' <summary>
    ''' Filled by getValuesForSearch from tbSearchCriteria after Utilities.sQuote. DoWork pastes it
    ''' into LIKE clauses, and for search items 7 and 8 parses it as a number instead.
    ''' </summary>
    Public searchCriteria As String
    ''' <summary>
    ''' Holds the SearchItemID of the selected cbSearchItems entry as text, with "0" for the
    ''' placeholder. DoWork compares it with 3, 7 and 8 and otherwise passes it to
    ''' SearchItems.getWherePart.
    ''' </summary>
    Public searchTable As String
    Dim ds As New DataSet
    ''' <summary>
    ''' When True, DoWork ignores the text, search item, custom field and date filters and filters
    ''' only by structure type and damage range. LoadDefaultValuesForSearch sets it, and every call
    ''' to getValuesForSearch clears it.
    ''' </summary>
    Public viewAll As Boolean = False
    Public strWhere As String = ""
    Public isFormClosed As Boolean = True
    ''' <summary>
    ''' Display text of cbStructureType. DoWork adds a structure filter only for "Residential" and
    ''' "Non-Residential", so the default "Select One" applies none.
    ''' </summary>
    Public StructureType As String
    ''' <summary>
    ''' Damage range passed as text to Utilities.getSearchByWhere in both WHERE branches. It is an
    ''' empty string when the combo has neither a selection nor text.
    ''' </summary>
    Public MinPercentDamaged As String = String.Empty
    Public MaxPercentDamaged As String = String.Empty
    ''' <summary>
    ''' Assessment dates as text, written from the date editors only while they are in edit mode.
    ''' DoWork uses a date only when it is longer than seven characters and differs from the
    ''' sentinel it tests for.
    ''' </summary>
    Public AssessmentDate As String = String.Empty
    Public AssessmentDateTo As String = String.Empty
    ''' <summary>
    ''' Set by DoWork and read by RunWorkerCompleted to decide whether the result panels are shown.
    ''' </summary>
    Dim PropertyTableNotEmpty As Boolean = False
    ''' <summary>
    ''' Set from the selected cbTheCustomFields value. DoWork switches to a custom-field search only
    ''' when it is longer than seven characters, so the placeholder ID "Default" (exactly seven) and
    ''' the empty start value fall through to the WHERE search.
    ''' </summary>
    Public CustomFieldID As String = String.Empty
    ''' <summary>
    ''' The raw search box text, not passed through sQuote, sent with CustomFieldID to
    ''' Utilities.getSearchByCustomField.
    ''' </summary>
    Public CustomFieldString As String
    ''' <summary>
    ''' Counts kept as text. DoWork fills them with distinct PropertyIDs and assessment rows,
    ''' setCount shows them, and RunWorkerCompleted converts them with CInt for the parent form.
    ''' They keep their last value when a search returns no tables.
    ''' </summary>
    Public TotalNumofPropertyRecords As String = "0"
    Public TotalNumofAssessmentRecords As String = "0"
    ''' <summary>
    ''' Only read by RunWorkerCompleted to expand or collapse every grid row; nothing in this class
    ''' changes it.
    ''' </summary>
    Dim expanded As Boolean = True
    ''' <summary>
    ''' Processing banner shown while the worker runs. getResults replaces it once it has been
    ''' disposed, and RunWorkerCompleted and the Disposed handler close it.
    ''' </summary>
    Dim popup As New frmProcessing
    Dim theMessage As frmMessage
    Dim theConfirm As frmConfirm
    ' variables for pagination
    Dim numOfPagesToCreate As Integer = 1
    ''' <summary>
    ''' Ten rows per page, matching the ten reusable cards uc1 to uc10. The page count, current page
    ''' and lastRecordSet are recomputed by RunWorkerCompleted and by the two page links.
    ''' </summary>
    Dim recordsPerPage As Integer = 10
    Dim currentPage As Integer = 1
    ''' <summary>
    ''' Index of the first table-0 row on the current page, (currentPage - 1) * recordsPerPage; page
    ''' 3 starts at row 20.
    ''' </summary>
    Dim lastRecordSet As Integer = 0
    ''' <summary>
    ''' Cards created once in the Load handler and refilled by loadSearchResultsGrid on each page,
    ''' so a card keeps the previous page's values until it is overwritten.
    ''' </summary>
    Dim uc1 As ucSearchResultsView
    Dim uc2 As ucSearchResultsView
    Dim uc3 As ucSearchResultsView
    Dim uc4 As ucSearchResultsView
    Dim uc5 As ucSearchResultsView
    Dim uc6 As ucSearchResultsView
    Dim uc7 As ucSearchResultsView
    Dim uc8 As ucSearchResultsView
    Dim uc9 As ucSearchResultsView
    Dim uc10 As ucSearchResultsView


    Private Sub frmResult_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Set icon from embedded resource file loaded in project all dialogs and Main form.
        Try
            Me.Icon = My.Resources.sdeIcon
        Catch ex As Exception
            ' Ignore and leave icon as set by the Forms designer
        End Try

        ' The page links stay off until RunWorkerCompleted knows how many pages there are.
        lnkPrev.Enabled = False
        lnkNext.Enabled = False
        ' The cards must exist before gridRefresh starts the first search, because
        ' loadSearchResultsGrid assigns into them.
        uc1 = New ucSearchResultsView()
        uc2 = New ucSearchResultsView()
        uc3 = New ucSearchResultsView()
        uc4 = New ucSearchResultsView()
        uc5 = New ucSearchResultsView()
        uc6 = New ucSearchResultsView()
        uc7 = New ucSearchResultsView()
        uc8 = New ucSearchResultsView()
        uc9 = New ucSearchResultsView()
        uc10 = New ucSearchResultsView()
        gridRefresh()
    End Sub
    ''' <summary>
    ''' Starts a fresh search with default filters. The panels stay hidden or disabled until
    ''' RunWorkerCompleted turns them back on, and it does so only when rows came back.
    ''' </summary>
    Public Sub gridRefresh()
        ' lock all ui components till bw is done geting  search results
        GroupBox1.Visible = False
        UltraButton1.Visible = False
        UltraPanel1.Enabled = False
        UltraPanel2.Visible = False
        UltraPanel3.Visible = False
        btExpandCollapse.Visible = False
        tbSearchCriteria.ReadOnly = True

        'load the search combobox
        cbStructureType.SelectedIndex = 0
        ' Both combos get a placeholder first entry, so index 0 means that nothing is chosen.
        LoadSearchItems()
        loadCustomFields()

        ' Defaults are applied after the combos are loaded. Any change handler that fires while
        ' the combos are filled reaches getValuesForSearch, which clears viewAll; the defaults set
        ' it back to True, so the first search lists every active record.
        LoadDefaultValuesForSearch()
        getResults()


    End Sub
    ''' <summary>
    ''' Fills cbSearchItems with a placeholder (ID 0) followed by each search item whose
    ''' IsAssignment is False, in the order SearchItems.getSearchItems returns them. ValueMember is
    ''' SearchItemID, so the selected item's value is what getValuesForSearch stores in searchTable.
    ''' </summary>
    Private Sub LoadSearchItems()
        Dim si As New SearchItems
        Dim sic As SearchItemsCollection
        Dim tsis As SearchItemsCollection
        Dim tsi As SearchItems

        si.SearchItemID = 0
        si.DisplayMember = "Select One..."
        sic = New SearchItemsCollection


        tsis = New SearchItemsCollection
        tsis.add(si)

        sic = SearchItems.getSearchItems
        For Each tsi In sic

            If tsi.IsAssignment = False Then

                tsis.add(tsi)
            End If

        Next

        With cbSearchItems
            .DataSource = tsis
            .DisplayMember = "DisplayMember"
            .ValueMember = "SearchItemID"
        End With
    End Sub
    ''' <summary>
    ''' Same pattern for custom fields. The placeholder's ID "Default" is seven characters long,
    ''' which keeps DoWork's length test (more than seven) from running a custom-field search when
    ''' nothing is chosen.
    ''' </summary>
    Private Sub loadCustomFields()
        Dim customFields As CustomFieldCollection
        Dim theCustomFields As New CustomField
        theCustomFields.CustomFieldID = "Default"
        theCustomFields.CustomField = "Select One..."
        Dim customFieldsToShow As New CustomFieldCollection
        customFieldsToShow.[add](theCustomFields)
        customFields = New CustomFieldCollection


        customFields = CustomField.getAllCustomFields
        For Each theCustomFields In customFields
            customFieldsToShow.add(theCustomFields)

        Next
        With cbTheCustomFields
            .DataSource = customFieldsToShow
            .DisplayMember = "CustomField"
            .ValueMember = "CustomFieldID"
        End With
    End Sub
    ''' <summary>
    ''' Resets the fields DoWork reads to the list-all state. The assessment dates and CustomFieldID
    ''' are left as they were; btnClearAllFilters clears the dates itself.
    ''' </summary>
    Public Sub LoadDefaultValuesForSearch()
        MinPercentDamaged = ""
        MaxPercentDamaged = ""
        CustomFieldString = "Default"
        searchCriteria = ""
        searchTable = "0"
        StructureType = "Select One"
        viewAll = True
    End Sub
    ''' <summary>
    ''' Only one search runs at a time. If the worker is still busy, a cancel is requested and the
    ''' user is asked to retry rather than a second run being queued. Otherwise the processing
    ''' banner is centred on the parent form and the worker is started.
    ''' </summary>
    Public Sub getResults()
        ' check if bcgWorker is busy -- if so cancel the worker
        If bcgWorker.IsBusy Then
            If bcgWorker.WorkerSupportsCancellation Then
                bcgWorker.CancelAsync()
            End If
            MsgBox("Please try again ...", vbInformation, "Property Preview")
        Else


            Dim frmPoint As Point
            Dim formOpenFromPoint As Point = New Point(0, 0)
            ' ParentForm must be set here; RunWorkerCompleted likewise casts it to frmMDIParent.
            frmPoint = ParentForm.PointToScreen(formOpenFromPoint)
            ' Places the banner's top-left corner 150 pixels left of and above the parent's
            ' centre. A parent at screen X 100 that is 1000 wide gives 100 + 500 - 150 = 450. The
            ' Double from the division is rounded when it is stored in the Integer.
            Dim desiredX As Integer = (frmPoint.X + ParentForm.Width / 2) - 150
            Dim desiredY As Integer = (frmPoint.Y + ParentForm.Height / 2) - 150
            Dim desiredPoint As Point = New Point(desiredX, desiredY)
            If popup.IsDisposed Then
                popup = New frmProcessing
            End If
            popup.BannerText = "Loading Search Results..."
            popup.Show()
            popup.Location = desiredPoint
            ' The worker reads the public filter fields, so getValuesForSearch or the defaults
            ' must have set them before this call.
            bcgWorker.RunWorkerAsync()
        End If

    End Sub

    ''' <summary>
    ''' Index 0 ("Select One") disables every other filter and the sort panel. Any other structure
    ''' type enables them again, resets the search item and custom field to their placeholders,
    ''' checks ascending order and reads the values. Exceptions are swallowed.
    ''' </summary>
    Private Sub cbStructureType_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbStructureType.SelectionChanged


        Try
            tbSearchCriteria.ReadOnly = False

            ' determine whether to lock all UI components
            If cbTheCustomFields.Enabled = False And cbSearchItems.Enabled = False Then
                ' If both combos were disabled by an earlier "Select One", everything is unlocked
                ' and reset first; the branch below then decides the final state.
                cbSearchItems.SelectedIndex = 0
                cbTheCustomFields.SelectedIndex = 0
                cbSearchItems.Enabled = True
                cbTheCustomFields.Enabled = True
                cbMinDamaged.Enabled = True
                cbMaxDamaged.Enabled = True
                cbAssessmentDate.Enabled = True
                cbAssessmentDateTo.Enabled = True
                tbSearchCriteria.Enabled = True

            End If
            ' if the selected item is select one then disable search criteria
            If cbStructureType.SelectedIndex = 0 Then
                cbTheCustomFields.SelectedIndex = 0
                cbTheCustomFields.Enabled = False
                cbSearchItems.SelectedIndex = 0
                cbSearchItems.Enabled = False
                cbMinDamaged.Enabled = False
                cbMaxDamaged.Enabled = False
                cbAssessmentDate.Enabled = False
                cbAssessmentDateTo.Enabled = False
                tbSearchCriteria.Enabled = False
                SortPanel.Enabled = False
                rbAscending.Checked = False
            Else
                cbSearchItems.SelectedIndex = 0
                cbTheCustomFields.SelectedIndex = 0
                cbTheCustomFields.Enabled = True
                cbSearchItems.Enabled = True
                cbMinDamaged.Enabled = True
                cbMaxDamaged.Enabled = True
                cbAssessmentDate.Enabled = True
                cbAssessmentDateTo.Enabled = True
                tbSearchCriteria.Enabled = True
                SortPanel.Enabled = True
                rbAscending.Checked = True
                getValuesForSearch()
            End If

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Passes the wheel to the form's OnMouseWheel and then marks the event handled, so scrolling
    ''' over the combo does not change its selection. The DirectCast relies on WinForms raising
    ''' MouseWheel with HandledMouseEventArgs and would throw InvalidCastException otherwise. The
    ''' other wheel handlers repeat this pattern.
    ''' </summary>
    Public Sub cbSearchItems_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbSearchItems.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim e As HandledMouseEventArgs = DirectCast(m, HandledMouseEventArgs)
        e.Handled = True
    End Sub
    ''' <summary>
    ''' Each filter control's change event re-reads every filter value and ignores any exception.
    ''' The search itself starts only through getResults.
    ''' </summary>
    Private Sub cbSearchItems_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSearchItems.ValueChanged
        Try
            getValuesForSearch()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub cbMinDamaged_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbMinDamaged.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim e As HandledMouseEventArgs = DirectCast(m, HandledMouseEventArgs)
        e.Handled = True
    End Sub

    Public Sub cbMaxDamaged_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbMaxDamaged.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim e As HandledMouseEventArgs = DirectCast(m, HandledMouseEventArgs)
        e.Handled = True
    End Sub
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
    Private Sub tbSearchCriteria_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbSearchCriteria.TextChanged
        Try
            getValuesForSearch()
        Catch ex As Exception
        End Try
    End Sub


    Private Sub cbAssessmentDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbAssessmentDate.ValueChanged
        Try
            getValuesForSearch()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub cbAssessmentDateTo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbAssessmentDateTo.ValueChanged
        Try
            getValuesForSearch()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Copies the filter controls into the public fields and the Utilities sort settings on the UI
    ''' thread, for DoWork to read later. Because it clears viewAll, any call switches the next
    ''' search to the filtered branch.
    ''' </summary>
    Public Sub getValuesForSearch()
        '   Find the the tag for the sarch item value
        viewAll = False
        searchCriteria = Utilities.sQuote(tbSearchCriteria.Text)
        If (Not cbSearchItems.SelectedItem Is Nothing) Then
            ' The placeholder entry's DataValue is 0.
            searchTable = cbSearchItems.SelectedItem.DataValue
        End If
        StructureType = cbStructureType.SelectedItem.ToString
        ' A date is taken only while its editor is in edit mode; otherwise the previous value
        ' stays. The Date becomes text in the current culture's short date format, which is what
        ' DoWork's length checks and CDate comparisons work on.
        If cbAssessmentDate.IsInEditMode Then
            AssessmentDate = cbAssessmentDate.DateTime.Date
        End If

        If cbAssessmentDateTo.IsInEditMode Then
            AssessmentDateTo = cbAssessmentDateTo.DateTime.Date
        End If

        ' Text typed without picking a list item still counts, so a typed value such as 30 is kept
        ' as "30".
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
        ' The custom field ID and the raw box text are stored together. CustomFieldString skips
        ' sQuote, unlike searchCriteria.
        If Not cbTheCustomFields.SelectedItem Is Nothing Then
            CustomFieldID = cbTheCustomFields.SelectedItem.DataValue
            CustomFieldString = tbSearchCriteria.Text
        End If

        ' SORT PROPERTY RECORS
        If cbSortBy.SelectedItem Is Nothing And cbMaxDamaged.Text = "" Then
            Utilities.PropertyColumnToSortBy = ""
        Else
            ' Maps the sort combo's display text to a column name in the shared
            ' Utilities.PropertyColumnToSortBy; unknown text gives "" for no sort column.
            ' cbSortBy_ValueChanged repeats the same mapping.
            Select Case cbSortBy.Text
                Case "Structure Type"
                    Utilities.PropertyColumnToSortBy = "StructureType"
                Case "NFIP Community ID"
                    Utilities.PropertyColumnToSortBy = "CommunityID"
                Case "Firm Panel"
                    Utilities.PropertyColumnToSortBy = "FirmPanelNumber"
                Case "Owners Name"
                    Utilities.PropertyColumnToSortBy = "OwnerName"
                Case "Address"
                    Utilities.PropertyColumnToSortBy = "PropertyAddress"
                Case "City"
                    Utilities.PropertyColumnToSortBy = "City"
                Case "County"
                    Utilities.PropertyColumnToSortBy = "County"
                Case "Zip"
                    Utilities.PropertyColumnToSortBy = "Zip"
                Case Else
                    Utilities.PropertyColumnToSortBy = ""
            End Select
        End If
        ' When neither radio button is checked, the order keeps its previous value.
        If rbAscending.Checked = True Then Utilities.ColumnSortOrder = "Asc"
        If rbDescending.Checked = True Then Utilities.ColumnSortOrder = "Desc"

    End Sub
    ''' <summary>
    ''' Band 1 rows are assessments, opened in the residential or non-residential editor according
    ''' to StrucType. Band 0 rows are properties, opened for editing when IsOverwritable is True and
    ''' in preview otherwise.
    ''' </summary>
    Private Sub UltraGrid1_DoubleClickCell(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickCellEventArgs) Handles UltraGrid1.DoubleClickCell
        ' finds out which band is if ther user clicks on it
        ' once the band is found the appropriate form is open to display the results
        If e.Cell.Band.Equals(UltraGrid1.DisplayLayout.Bands.Item(1)) Then

            ' Check the Structure Type of the selected Assessment  

            If e.Cell.Row.Cells("StrucType").Text = "Residential" Then
                ' The editor gets the IDs as cell text, plus the parent form's lat/long setting
                ' and database ID, and opens as an MDI child.
                Dim ReviewAssessment As New frmNewResidential
                ReviewAssessment.AssessmentID = e.Cell.Row.Cells("AssessmentID").Text
                ReviewAssessment.PropertyID = e.Cell.Row.Cells("PropertyID").Text
                ReviewAssessment.CheckLatLong = frmMDIParent.checkLatLong
                ReviewAssessment.DataBaseID = frmMDIParent.theDataBase.DataBaseID
                ReviewAssessment.MdiParent = frmMDIParent
                Cursor = Cursors.WaitCursor
                ReviewAssessment.Show()
                Cursor = Cursors.Default
            Else
                ' Any StrucType other than exactly "Residential" opens the non-residential editor.
                Dim ReviewNRAssessment As New frmNewCommercial
                ReviewNRAssessment.AssessmentID = e.Cell.Row.Cells("AssessmentID").Text
                ReviewNRAssessment.PropertyID = e.Cell.Row.Cells("PropertyID").Text
                'User the Lat long of the Property of the Checkbox is selected from the database
                ReviewNRAssessment.CheckLatLong = frmMDIParent.checkLatLong
                ReviewNRAssessment.DataBaseID = frmMDIParent.theDataBase.DataBaseID
                ReviewNRAssessment.MdiParent = frmMDIParent
                Cursor = Cursors.WaitCursor
                ReviewNRAssessment.Show()
                Cursor = Cursors.Default
            End If


        End If

        If e.Cell.Band.Equals(UltraGrid1.DisplayLayout.Bands.Item(0)) Then
            Dim theActiveProperty As TheProperty = New TheProperty
            ' need to make a call to backend to get if the property is not locket by another user
            ' if the property record is not locked then the form to overwrite the property record
            ' is open else the preview page for property is open
            theActiveProperty = TheProperty.getTheProperty(e.Cell.Row.Cells("PropertyID").Text)
            ' The property is loaded fresh so that IsOverwritable reflects the back end. The same
            ' loaded object is handed to frmNewProperty.
            If Not theActiveProperty.IsOverwritable Then
                Dim PropertyPreview As New frmPropertyPreview
                PropertyPreview.PropertyID = e.Cell.Row.Cells("PropertyID").Text
                PropertyPreview.MdiParent = frmMDIParent
                Me.Cursor = Cursors.WaitCursor
                PropertyPreview.Show()
                Me.Cursor = Cursors.Default
            Else
                Dim newProperty As New frmNewProperty
                newProperty.ThisProperty = theActiveProperty
                newProperty.MdiParent = frmMDIParent
                Me.Cursor = Cursors.WaitCursor
                newProperty.Show()
                Me.Cursor = Cursors.Default
            End If
        End If
        ' Runs after any double-click, even one on a cell outside both bands.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and touches no controls; it works only from the fields set on the
    ''' UI thread. It picks one of three queries: list-all (structure type only), custom field, or a
    ''' combined WHERE string. Every query asks for "Active" records. It then counts the results and
    ''' hands the DataSet back in a Hashtable.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bcgWorker.DoWork
        ' store results of the search results into a DataSet   
        Dim results As New Hashtable
        Dim newDS As New DataSet

        ' filter results of the search by Structure type and damaged percent
        ' start of filtering 
        '-----------------------------------------------------------
        If viewAll Then
            ' The UI text "Non-Residential" differs from the stored value "NonResidential", so it
            ' is translated here and again in the filtered branch.
            Dim tempWhere As String = ""
            If StructureType = "Residential" Then
                tempWhere = "StructureType = 'Residential'"
            ElseIf StructureType = "Non-Residential" Then
                tempWhere = "StructureType = 'NonResidential'"
            End If
            newDS = Utilities.getSearchByWhere(tempWhere, "Active", MinPercentDamaged, MaxPercentDamaged)
        Else
            If CustomFieldID.Length > 7 Then
                ' The custom-field search ignores structure type, dates and damage range.
                newDS = Utilities.getSearchByCustomField(CustomFieldID, CustomFieldString, "Active")
            Else
                Dim whereString As String = ""

                ' IF not viewAll THEN buil the Where statement for query
                If viewAll = False Then
                    Dim strWhere As String = ""
                    If searchTable = 3 Then
                        ' Search item 3 matches the text anywhere in either address line; criteria
                        ' abc gives (tblPropertyAddress.AddressLine1 LIKE '%abc%' or
                        ' tblPropertyAddress.AddressLine2 LIKE '%abc%'). searchTable is text, so
                        ' the comparison with 3 goes through VB's implicit conversion.
                        strWhere &= "(tblPropertyAddress.AddressLine1 LIKE '%" & searchCriteria & "%' or "
                        strWhere &= "tblPropertyAddress.AddressLine2 LIKE '%" & searchCriteria & "%')"
                        whereString = strWhere

                    Else
                        ' Every "WHERE" is removed from getWherePart's fragment, because
                        ' getSearchByWhere receives only the condition. The code below then
                        ' appends the criteria to the fragment, as with "FirmPanel LIKE '%".
                        strWhere = SearchItems.getWherePart(CInt(searchTable)).Replace("WHERE", "")
                        If strWhere.Equals("FirmPanel LIKE '%") Then
                            'bug fround when FP# is searched for using % wild card at the end An error is thrown.
                            'In that case the caluse must be.FirmPAnelNumber LIKE '%+ FP#
                            'Check if the strWhere is FirmPanel like i.e the funtion getWherePart has to ouput by changing it to  FirmPanelNumber LIKE '%
                            strWhere = "FirmPanelNumber LIKE '%"

                        End If
                        ' fixed bug with square foot and year built
                        ' for these fields when searched since they are numeric not character there should be no % for 
                        'like clause and the string only needs to be = instead of LIKE
                        If searchTable = 7 Or searchTable = 8 Then
                            ' Items 7 and 8 take a number. Text that parses in the current culture
                            ' is appended in invariant form, so 12,5 typed in a comma-decimal
                            ' culture becomes 12.5.
                            Dim numericCriteria As Double
                            If Double.TryParse(searchCriteria, numericCriteria) Then
                                strWhere &= numericCriteria.ToString(System.Globalization.CultureInfo.InvariantCulture)
                            Else
                                ' text that is not a number matches no record
                                strWhere &= "NULL"
                            End If
                        ElseIf strWhere <> "" Then
                            ' Other items close the LIKE: the fragment OwnerName LIKE '% with
                            ' criteria abc becomes OwnerName LIKE '%abc%'. An empty fragment stays
                            ' empty, so no text filter is added.
                            strWhere &= searchCriteria & "%'"
                        End If
                        whereString = strWhere
                    End If
                End If

                ' Each added condition starts with a space and is joined with AND unless it is the
                ' first one.
                If StructureType = "Residential" Then
                    If whereString = "" Then
                        whereString &= " StructureType = 'Residential'"
                    Else
                        whereString &= " AND StructureType = 'Residential'"
                    End If

                End If
                If StructureType = "Non-Residential" Then
                    If whereString = "" Then
                        whereString &= " StructureType = 'NonResidential'"
                    Else
                        whereString &= " AND StructureType = 'NonResidential'"
                    End If
                End If
                ' variables needed to conver data from the query into a date since date>= or <= wont work with
                ' dates not formated with 0 in front of single digit Month, or day this does ot front enf in the databse
                ' but the date is not always guaranteedto have it. Strings need to be exactly same to work in Queries between
                ' dates so it not being formated in this case makes it fail
                Dim strng As String
                ' strng and tempDate are used only by the single-date branch below.
                Dim tempDate As String
                ' if both asessment dates are selected then to return the records between two dates
                If AssessmentDate.Length > 7 And AssessmentDate <> "1/2/1753" Then
                    If AssessmentDateTo.Length > 7 And AssessmentDateTo <> "1/2/1753" Then
                        ' between two dates
                        If whereString = "" Then
                            whereString &= " ( CDate(DateOfAssessment) >= CDate('" & AssessmentDate & "')"
                            whereString &= " AND CDate(DateOfAssessment) <= CDate('" & AssessmentDateTo & "'))"
                        Else
                            whereString &= " AND ( CDate(DateOfAssessment) >= CDate('" & AssessmentDate & "')"
                            whereString &= " AND CDate(DateOfAssessment) <= CDate('" & AssessmentDateTo & "'))"
                        End If
                    Else
                        ' For a single date, the shared Utilities.filterOutAssessmentDate is
                        ' cleared. For an eight-character date it is then given a LIKE pattern
                        ' with a zero-padded month and day, while the WHERE string itself compares
                        ' with CDate.
                        Utilities.filterOutAssessmentDate = ""
                        ' assessment date as a single date only
                        ' this will only work it the date has 0x/0x/20xx format
                        ' date defaults to this format so any input will give this format with 0 prior to Month and Day if less than Double digit
                        ' if date doesnt follow this all assessments will be pulled in which is not desirable
                        ' so we got to make sure that date has this.
                        ' for desktop version dates in filters can be checked to to have this format automatically. Only problem was one would probably b confused
                        ' for mapping. For desktop version that is fine.
                        If AssessmentDate.Length = 8 Then
                            ' Padding for the M/D/YYYY shape: prefixing "0" gives 0M/D/YYYY, and
                            ' Mid(1,3) & "0" & Mid(4,6) gives 0M/0D/YYYY. Only that
                            ' eight-character shape, with a single-digit month and day, is
                            ' handled.
                            tempDate = AssessmentDate
                            tempDate = "0" & AssessmentDate
                            strng = Mid(tempDate, 1, 3) & "0" & Mid(tempDate, 4, 6)
                            Utilities.filterOutAssessmentDate &= " A DateOfAssessment LIKE '%" & strng & "%' or "
                        End If
                        ' the where clause compares the dates themselves, so it does not rest on that format
                        whereString &= " AND CDate(DateOfAssessment) = CDate('" & AssessmentDate & "')"
                    End If
                End If
                ' The single-date clause is always appended with a leading " AND", so when it is
                ' the only condition the string starts with " AND" and index 1 is "A". Replace
                ' then takes out every "AND" in the string.
                If whereString.Length > 10 Then
                    If whereString(1) = "A" Then
                        whereString = whereString.Replace("AND", "")
                    End If
                End If

                ' Same query entry point as the list-all search, with "Active" and the damage
                ' range.
                newDS = Utilities.getSearchByWhere(whereString, "Active", MinPercentDamaged, MaxPercentDamaged)
            End If


        End If
        ' end of filtering
        '-----------------------------------------------------------

        ' Check if the holding dataset is empty
        ' if it is not empty set PropertyTableNotEmpty = true

        If newDS.Tables.Count > 0 Then
            ' The flag is set True only when table 0 has rows, and False only when there are no
            ' tables at all.
            If newDS.Tables(0).Rows.Count > 0 Then
                PropertyTableNotEmpty = True
            End If
        Else
            PropertyTableNotEmpty = False
        End If

        ' The DataSet travels back to RunWorkerCompleted through e.Result under the single key
        ' "newDataSet".
        results("newDataSet") = newDS

        Dim PropertyIDColumnToDisplay() As String
        Dim vw As DataView

        If newDS.Tables.Count > 0 Then

            ' Column 1 of table 0 holds the structure type. Stored NonResidential is rewritten to
            ' Non-Residential for the cards and grid; loadSearchResultsGrid's "Residential" test
            ' then chooses the icon.
            For Each dsr As DataRow In newDS.Tables(0).Rows
                If dsr.Item(1) = "NonResidential" Then
                    dsr.Item(1) = "Non-Residential"
                End If
            Next

            Dim TheDataTable As DataTable
            ' Table 0 can hold several rows per property, so the property count is the number of
            ' distinct PropertyIDs; rows for properties A, A and B count 2.
            vw = New DataView(newDS.Tables(0), "", "", DataViewRowState.CurrentRows)
            ReDim PropertyIDColumnToDisplay(0)
            PropertyIDColumnToDisplay(0) = "PropertyID"
            TheDataTable = vw.ToTable(True, PropertyIDColumnToDisplay)
            TotalNumofPropertyRecords = TheDataTable.Rows.Count
            ' The assessment count is table 1's row count, so any DataSet that has tables must
            ' carry a second one.
            TotalNumofAssessmentRecords = newDS.Tables(1).Rows.Count.ToString
        End If
        e.Result = results


    End Sub
    ''' <summary>
    ''' The expand/collapse button appears only when there are assessments. It reads the field
    ''' TotalNumofAssessmentRecords, which is also what callers pass in as AssessCount.
    ''' </summary>
    Public Sub setCount(ByVal PropCount As String, ByVal AssessCount As String)
        lblTotalNumofPropertyRecords.Text = PropCount
        lblTotalNumofAssessmentRecords.Text = AssessCount
        If CDbl(TotalNumofAssessmentRecords) > 0 Then
            btExpandCollapse.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Fills FlowLayoutPanel1 with the cards for the current page. Each row that starts a new
    ''' PropertyID takes the next of uc1 to uc10. A row whose PropertyID equals the one in the
    ''' previous card is skipped, so a page shows at most ten cards, and fewer when properties
    ''' repeat. An exception ends the loop silently, which leaves a partly filled page.
    ''' </summary>
    Public Sub loadSearchResultsGrid(ByVal PropertyAndAssessmentDataSet As DataSet)
        FlowLayoutPanel1.Controls.Clear()

        System.GC.Collect()
        Dim lineCount2 As Int32 = 1
        Dim viewCount As Int32 = 1
        Dim copySet As Boolean = True


        Dim uc As New ucSearchResultsView
        Dim allAssessments As Integer = 0
        uc.PropertyAndAssessmentDataSet = PropertyAndAssessmentDataSet
        Dim cuc As ucSearchResultsView

        Try

            For Each dr As DataRow In PropertyAndAssessmentDataSet.Tables(0).Rows
                copySet = True
                ' Only rows with index from lastRecordSet up to currentPage * recordsPerPage - 1
                ' are considered; on page 2 that is rows 10 to 19.
                If PropertyAndAssessmentDataSet.Tables(0).Rows.IndexOf(dr) < currentPage * recordsPerPage _
                               And PropertyAndAssessmentDataSet.Tables(0).Rows.IndexOf(dr) >= lastRecordSet Then

                    ' record is displayed if its not already been copied in the control.
                    ' containing the same PropertyID
                    Select Case lineCount2
                        ' The slot is chosen by lineCount2, which advances only when a card is
                        ' filled. At most ten rows fall in the window, so it never passes 10. uc1
                        ' has no previous card to compare with and is always filled.
                        Case 1
                            cuc = uc1
                        Case 2
                            cuc = uc2
                            If uc1.PropertyID = dr.Item("PropertyID") Then
                                copySet = False
                            End If
                        Case 3
                            cuc = uc3
                            If uc2.PropertyID = dr.Item("PropertyID") Then
                                copySet = False
                            End If
                        Case 4
                            cuc = uc4
                            If uc3.PropertyID = dr.Item("PropertyID") Then
                                copySet = False
                            End If
                        Case 5
                            cuc = uc5
                            If uc4.PropertyID = dr.Item("PropertyID") Then
                                copySet = False
                            End If
                        Case 6
                            cuc = uc6
                            If uc5.PropertyID = dr.Item("PropertyID") Then
                                copySet = False
                            End If
                        Case 7
                            cuc = uc7
                            If uc6.PropertyID = dr.Item("PropertyID") Then
                                copySet = False
                            End If
                        Case 8
                            cuc = uc8
                            If uc7.PropertyID = dr.Item("PropertyID") Then
                                copySet = False
                            End If
                        Case 9
                            cuc = uc9
                            If uc8.PropertyID = dr.Item("PropertyID") Then
                                copySet = False
                            End If
                        Case 10
                            cuc = uc10
                            If uc9.PropertyID = dr.Item("PropertyID") Then
                                copySet = False
                            End If
                    End Select
                    If copySet Then
                        ' Table 0 columns are read by position: 1 structure type, 2 and 3
                        ' community, 4 firm panel, 5 owner, 6 to 9 the address parts.
                        cuc.PropertyID = dr.Item("PropertyID")
                        cuc.StructureType = dr.ItemArray(1).ToString
                        cuc.lblStructureType.Text = dr.ItemArray(1).ToString
                        cuc.lblStructureType.Visible = False
                        ' Any value other than "Residential" shows the non-residential icon.
                        If dr.ItemArray(1).ToString = "Residential" Then
                            cuc.pbStructureType.Image = My.Resources.residential
                        Else
                            cuc.pbStructureType.Image = My.Resources.nonResidential
                        End If
                        cuc.lblCommunity.Text = dr.ItemArray(2).ToString & " - " & dr.ItemArray(3).ToString
                        cuc.lblFirmPanelNumber.Text = dr.ItemArray(4).ToString
                        cuc.lblOwnerName.Text = dr.ItemArray(5).ToString
                        cuc.lblPropertyAddress.Text = dr.ItemArray(6).ToString & ", " & dr.ItemArray(7).ToString _
                            & ", " & dr.ItemArray(8).ToString & " " & dr.ItemArray(9).ToString
                        ' this section assigns the Assessment Values to the Assessment Detailes grid
                        ' get the assessments detials and load to a datatable and load to the child grid filed.
                        ' INSERT GRID COLUMNS
                        Dim Assessments As DataTable = New DataTable()
                        ' Builds a fresh assessment table for each card, with string columns
                        ' except the two image columns.
                        Assessments.Columns.Add("Assessment Date")
                        Assessments.Columns.Add("Percent Damaged")
                        Assessments.Columns.Add("Inspector Name")
                        Assessments.Columns.Add("AssessmentID")
                        Assessments.Columns.Add("APropertyID")
                        Assessments.Columns.Add("Edit")
                        Assessments.Columns.Add("Delete")

                        ' Edit and Delete hold Bitmap values, so the card's grid can show the edit
                        ' and trash-can icons in those columns.
                        Assessments.Columns(5).DataType = GetType(System.Drawing.Bitmap)
                        Assessments.Columns(6).DataType = GetType(System.Drawing.Bitmap)

                        ' For each card, every row of table 1 is scanned, matching table 1 column
                        ' 1 against the property's column 0.
                        For Each dra As DataRow In PropertyAndAssessmentDataSet.Tables(1).Rows

                            If dra(1) = dr(0) Then
                                Dim TheDataRow As DataRow = Assessments.NewRow
                                TheDataRow.Item("AssessmentID") = dra(0)
                                TheDataRow.Item("APropertyID") = dra(1)
                                TheDataRow.Item("Assessment Date") = dra(2)
                                TheDataRow.Item("Percent Damaged") = dra(3)
                                TheDataRow.Item("Inspector Name") = dra(4)
                                TheDataRow.Item("Edit") = My.Resources.edit
                                ' insert trash can image
                                TheDataRow.Item("Delete") = My.Resources.trashcan

                                Assessments.Rows.Add(TheDataRow)
                                allAssessments += 1
                            End If

                        Next
                        ' The card shows its own assessment count; allAssessments is reset below
                        ' for the next card.
                        cuc.loadAssessments(Assessments)

                        cuc.lblNumberOfAssessmentsForProperty.Text = allAssessments
                        FlowLayoutPanel1.Controls.Add(cuc)

                        allAssessments = 0
                        lineCount2 += 1
                    End If


                End If
                viewCount += 1
            Next
        Catch ex As Exception


        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork, and reading e.Result rethrows any exception DoWork
    ''' raised. It resets to page 1, sizes the page count from table 0, keeps the DataSet in ds for
    ''' the page links, fills the cards and grid, and updates the counts.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bcgWorker.RunWorkerCompleted

        Dim theResults As Hashtable = e.Result
        currentPage = 1
        ' Pages step through the result rows (one per assessment), as loadSearchResultsGrid does.
        Dim resultSet As DataSet = theResults("newDataSet")
        ' The page count is the ceiling of rows divided by 10, so 23 rows give 3 pages. Zero rows
        ' or no table give 0, which is then shown as 1 page.
        numOfPagesToCreate = If(resultSet.Tables.Count > 0, CInt(Math.Ceiling(resultSet.Tables(0).Rows.Count / recordsPerPage)), 0)
        lastRecordSet = 0
        If numOfPagesToCreate = 0 Then
            numOfPagesToCreate = 1
        End If
        lblPageNum.Text = "Page " & currentPage.ToString & " of " & numOfPagesToCreate.ToString
        lnkPrev.Enabled = False
        ' Next is enabled only when there is more than one page.
        lnkNext.Enabled = numOfPagesToCreate > 1
        ' ds is the DataSet that lnkPrev and lnkNext page through without querying again.
        ds = theResults("newDataSet")
        loadSearchResultsGrid(theResults("newDataSet"))

        If PropertyTableNotEmpty Then
            UltraPanel1.Enabled = True
            UltraPanel2.Visible = True
            UltraPanel3.Visible = True
        Else
            UltraPanel1.Enabled = False
            UltraPanel2.Visible = False
            UltraPanel3.Visible = False
        End If
        ' The grid is bound to the whole DataSet. DoubleClickCell and UltraButton1_Click treat
        ' band 0 as properties and the child band as assessments.
        UltraGrid1.DataSource = theResults("newDataSet")
        UltraGrid1.DisplayLayout.Bands(0).HeaderVisible = False
        UltraGrid1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGrid1.DisplayLayout.Override.ExpansionIndicator = Infragistics.Win.UltraWinGrid.ShowExpansionIndicator.CheckOnExpand
        UltraGrid1.DisplayLayout.Bands(0).Columns(0).Hidden = True ' Hides the Assess ID Column


        If expanded Then
            UltraGrid1.Rows.ExpandAll(True)

        Else
            UltraGrid1.Rows.CollapseAll(True)
        End If
        setCount(TotalNumofPropertyRecords, TotalNumofAssessmentRecords)

        ' The parent must be a frmMDIParent; the text counts are converted with CInt.
        Dim theParent As frmMDIParent = Me.ParentForm()
        theParent.intTotalProp = CInt(TotalNumofPropertyRecords)
        theParent.intTotalAssess = CInt(TotalNumofAssessmentRecords)

        ' The banner is closed only after the cards, grid and counts are in place.
        popup.Close()
    End Sub

    ''' <summary>
    ''' Removes one assessment, or every assessment of a property, from the last-five list, then
    ''' reloads the list and writes it back. The Property case looks up assessments by property, so
    ''' it must run before the property is deleted, as UltraButton1_Click does.
    ''' </summary>
    Private Sub removeFromLastFive(ByVal PropertyOrAssessment As String, ByVal theID As String)

        Dim theLastFiveCollection As LastFiveAssessmentsCollection
        Dim theCollecttionOfAssessments As AssessmentCollection
        Dim theAssessment As Assessment
        Dim theLastFive As LastFiveAssessments
        Dim listOfAssessments As ArrayList
        Select Case PropertyOrAssessment
            ' in the case of a property all assessment must be deleted because there is no preiw for previous
            ' so if it is a property then delete all the assessmens fromthe list of LastFive
            Case "Property"
                theCollecttionOfAssessments = New AssessmentCollection()
                theCollecttionOfAssessments = AssessmentDB.getAllAssessmentsForProperty(theID)
                For Each theAssessment In theCollecttionOfAssessments
                    LastFiveAssessmentsDB.RemoveFromLAstFIve(theAssessment.AssessmentID)
                Next
            Case "Assessment"
                ' delete the speficic Assessment from the list of LastFive
                LastFiveAssessmentsDB.RemoveFromLAstFIve(theID)
        End Select

        ' The remaining entries are reloaded after the removals and passed to
        ' UpdateTheLastFiveAssessments as an ArrayList.
        theLastFiveCollection = New LastFiveAssessmentsCollection()
        theLastFiveCollection = LastFiveAssessments.getAssessments
        listOfAssessments = New ArrayList
        For Each theLastFive In theLastFiveCollection
            listOfAssessments.Add(theLastFive)

        Next
        LastFiveAssessments.UpdateTheLastFiveAssessments(listOfAssessments)

    End Sub

    ''' <summary>
    ''' Closes the banner if a search is still showing it, then refreshes the parent's status bar.
    ''' </summary>
    Private Sub frmSearchResults_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Try
            If popup.Visible Then
                popup.Close()
            End If

        Catch ex As Exception

        End Try
        frmMDIParent.loadStatusBar()
    End Sub

    ''' <summary>
    ''' Scans every data row in all bands and acts on the activated one. A row with no parent band
    ''' is a property; any other row is an assessment. After confirmation, the item is taken out of
    ''' the last-five list first and then deleted, and a failure shows a message.
    ''' </summary>
    Private Sub UltraButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraButton1.Click
        ' Code to remove record goes in here - 
        ' the data in the record i selected to be deleted
        ' then a confirbox will popup asking the user if they are
        ' sure they want to delete the record.  Yes Delete it - No Cancel.  

        For Each Row As Infragistics.Win.UltraWinGrid.UltraGridRow In UltraGrid1.Rows.GetRowEnumerator(Infragistics.Win.UltraWinGrid.GridRowType.DataRow, Nothing, Nothing)

            If Row.Activated Then
                If Row.Band.ParentBand Is Nothing Then
                    Dim confirm As Boolean = False
                    theConfirm = New frmConfirm
                    theConfirm.BannerText = "DELETE PROPERTY !!"
                    theConfirm.theMessage = "Are you sure you want to PERMANENTLY delete the selected property record and all assessments  associated with this property?"
                    theConfirm.bt1Text = "Delete Property"
                    theConfirm.bt2Text = "Cancel"
                    theConfirm.ShowDialog()
                    ' The dialog's result is read before the dialog is closed.
                    confirm = theConfirm.theResult
                    theConfirm.Close()
                    If confirm Then
                        Dim propertyID As String = Row.Cells("PropertyID").Text


                        Try
                            ' remove the proiperty from the last fove assessments  
                            removeFromLastFive("Property", propertyID)
                            ' Deletes only after the last-five removal, which still needs the
                            ' property's assessments.
                            ThePropertyDB.deleteProperty(propertyID)
                            theMessage = New frmMessage
                            theMessage.BannerText = "Search"
                            theMessage.theMessage = "The property record was PERMANENTLY deleted!"
                            theMessage.ShowDialog()
                            theMessage.Close()


                        Catch ex As Exception
                            theMessage = New frmMessage
                            theMessage.BannerText = "Search"
                            theMessage.theMessage = "The property record could not be deleted."
                            theMessage.ShowDialog()
                            theMessage.Close()
                        End Try
                    End If
                Else
                    Dim confirm As Boolean = False
                    theConfirm = New frmConfirm
                    theConfirm.BannerText = "DELETE ASSESSMENT!!"
                    theConfirm.theMessage = "Are you sure you want to PERMANENTLY delete the selected assessment?"
                    theConfirm.bt1Text = "Delete Assessment"
                    theConfirm.bt2Text = "Cancel"
                    theConfirm.ShowDialog()
                    confirm = theConfirm.theResult
                    theConfirm.Close()
                    If confirm Then
                        Dim assessmentID As String = Row.Cells("AssessmentID").Text


                        Try
                            ' REMOVE THE ASSES SENT FROM THE LIST OF LAST FIVE ASSESSMENTS
                            removeFromLastFive("Assessment", assessmentID)
                            AssessmentDB.DeleteAssessment(assessmentID)
                            theMessage = New frmMessage
                            theMessage.BannerText = "Search"
                            theMessage.theMessage = "The assessment was PERMANENTLY deleted!"
                            theMessage.ShowDialog()
                            theMessage.Close()


                        Catch ex As Exception
                            theMessage = New frmMessage
                            theMessage.BannerText = "Search"
                            theMessage.theMessage = "The assessment could not be deleted."
                            theMessage.ShowDialog()
                            theMessage.Close()
                        End Try
                    End If

                End If
            End If


        Next
        ' The form closes whether or not anything was deleted, and the search is not run again.
        Me.Close()

    End Sub

    Private Sub btExpandCollapse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExpandCollapse.Click

        ' Toggles each card. uc is late-bound, so the type-name test guards the cast.
        For Each uc In FlowLayoutPanel1.Controls
            If uc.GetType.Name = "ucSearchResultsView" Then
                Dim ucsrv As ucSearchResultsView
                ucsrv = DirectCast(uc, ucSearchResultsView)
                ucsrv.ExpandCollapse()


            End If
        Next

    End Sub

    Private Sub FlowLayoutPanel1_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FlowLayoutPanel1.SizeChanged
        ' Keeps each card 10 pixels narrower than the panel.
        For Each uc In FlowLayoutPanel1.Controls
            If uc.GetType.Name = "ucSearchResultsView" Then
                Dim ucsrv As ucSearchResultsView
                ucsrv = DirectCast(uc, ucSearchResultsView)
                ucsrv.Width = FlowLayoutPanel1.Width - 10


            End If
        Next


    End Sub

    Public Sub cbSortBy_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbSortBy.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim e As HandledMouseEventArgs = DirectCast(m, HandledMouseEventArgs)
        e.Handled = True
    End Sub

    Private Sub cbSortBy_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSortBy.ValueChanged
        ' Sets the sort column at once; getValuesForSearch then maps it again and re-reads the
        ' other filters.
        Select Case cbSortBy.Text
            Case "Structure Type"
                Utilities.PropertyColumnToSortBy = "StructureType"
            Case "NFIP Community ID"
                Utilities.PropertyColumnToSortBy = "CommunityID"
            Case "Firm Panel"
                Utilities.PropertyColumnToSortBy = "FirmPanelNumber"
            Case "Owners Name"
                Utilities.PropertyColumnToSortBy = "OwnerName"
            Case "Address"
                Utilities.PropertyColumnToSortBy = "PropertyAddress"
            Case "City"
                Utilities.PropertyColumnToSortBy = "City"
            Case "County"
                Utilities.PropertyColumnToSortBy = "County"
            Case "Zip"
                Utilities.PropertyColumnToSortBy = "Zip"
            Case Else
                Utilities.PropertyColumnToSortBy = ""
        End Select
        Try
            getValuesForSearch()
        Catch ex As Exception
        End Try

    End Sub

    Private Sub rbAscending_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbAscending.CheckedChanged
        ' Unchecking clears the order; getValuesForSearch then sets Asc or Desc again from
        ' whichever button is checked at that moment.
        If rbAscending.Checked = True Then
            Utilities.ColumnSortOrder = "Asc"
        Else
            Utilities.ColumnSortOrder = ""
        End If
        Try
            getValuesForSearch()
        Catch ex As Exception
        End Try

    End Sub

    Private Sub rbDescending_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbDescending.CheckedChanged
        If rbDescending.Checked = True Then
            Utilities.ColumnSortOrder = "Desc"
        Else
            Utilities.ColumnSortOrder = ""
        End If

        Try
            getValuesForSearch()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reads the controls first, so the worker sees the current filters.
    ''' </summary>
    Private Sub btnFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilter.Click
        getValuesForSearch()
        getResults()

    End Sub

    Private Sub btnClearAllFilters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearAllFilters.Click
        ' Resets the controls first and the fields afterwards. The control changes fire handlers
        ' that call getValuesForSearch, so the later field resets overwrite what those calls
        ' stored. viewAll is not set back to True, so this search takes the filtered branch with
        ' empty criteria.
        tbSearchCriteria.ReadOnly = True
        tbSearchCriteria.Text = ""
        cbMaxDamaged.Text = ""
        cbMinDamaged.Text = ""
        cbStructureType.SelectedIndex = 0
        cbTheCustomFields.SelectedIndex = 0

        cbSearchItems.SelectedIndex = 0
        cbSortBy.SelectedIndex = 0
        cbSortBy.Text = ""

        cbAssessmentDate.ResetText()
        cbAssessmentDateTo.ResetText()
        cbMinDamaged.Text = ""
        cbMaxDamaged.Text = ""

        tbSearchCriteria.Text = ""
        ' set default values
        searchCriteria = ""
        StructureType = "Select One"
        MinPercentDamaged = ""
        MaxPercentDamaged = ""
        AssessmentDate = ""
        AssessmentDateTo = ""

        getResults()
    End Sub

    Private Sub lnkPrev_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPrev.LinkClicked
        ' Page 1 is the floor; lnkPrev is disabled there anyway.
        If currentPage < 2 Then
            currentPage = 1
        Else
            currentPage = currentPage - 1
        End If

        ' Prev is off on page 1, Next is off on the last page, and both are on in between.
        If numOfPagesToCreate > 1 And currentPage = 1 Then
            lnkPrev.Enabled = False
            lnkNext.Enabled = True
        ElseIf currentPage > 1 And numOfPagesToCreate = currentPage Then
            lnkPrev.Enabled = True
            lnkNext.Enabled = False
        Else
            lnkPrev.Enabled = True
            lnkNext.Enabled = True
        End If
        ' Same start-row rule as RunWorkerCompleted: page 2 starts at row 10.
        If currentPage = 1 Then
            lastRecordSet = 0
        Else
            lastRecordSet = (currentPage - 1) * recordsPerPage
        End If
        lblPageNum.Text = "Page " & currentPage.ToString & " of " & numOfPagesToCreate.ToString
        ' Redraws only the cards from ds. The grid is not rebound.
        loadSearchResultsGrid(ds)
    End Sub

    Private Sub lnkNext_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkNext.LinkClicked
        ' Staying on the last page guards against a click that arrives while Next is still
        ' enabled.
        If currentPage = numOfPagesToCreate Then
            currentPage = numOfPagesToCreate
        Else
            currentPage = currentPage + 1
        End If

        If numOfPagesToCreate > 1 And currentPage = 1 Then
            lnkPrev.Enabled = True
            lnkNext.Enabled = True
        ElseIf currentPage > 1 And numOfPagesToCreate = currentPage Then
            lnkPrev.Enabled = True
            lnkNext.Enabled = False
        Else
            lnkPrev.Enabled = True
            lnkNext.Enabled = True
        End If
        If currentPage = 1 Then
            lastRecordSet = 0
        Else
            lastRecordSet = (currentPage - 1) * recordsPerPage
        End If
        lblPageNum.Text = "Page " & currentPage.ToString & " of " & numOfPagesToCreate.ToString
        loadSearchResultsGrid(ds)
    End Sub
    Public Sub cbStructureType_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbStructureType.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim e As HandledMouseEventArgs = DirectCast(m, HandledMouseEventArgs)
        e.Handled = True

    End Sub
    Public Sub cbTheCustomFields_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbTheCustomFields.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim e As HandledMouseEventArgs = DirectCast(m, HandledMouseEventArgs)
        e.Handled = True

    End Sub


End Class
