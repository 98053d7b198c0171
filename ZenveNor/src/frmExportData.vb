Imports BELMETEC.CALMEVIO.BELMETEC
Imports Infragistics.Win
Imports Microsoft.ApplicationBlocks.ExceptionManagement

Public Class frmExportData

    Private TheData As New DataSet
    ''' <summary>
    ''' Working result set from the last search. Table 0 holds properties and table 1 holds
    ''' assessments, and each has an added Boolean export column. It keeps the check marks for every
    ''' page, because the ten view controls are reused from page to page.
    ''' </summary>
    Dim ds As New DataSet
    ''' <summary>
    ''' Rebuilt by CreateSummaryDataSet at the start of each export, filled by updatePropertyTable
    ''' and updateAssessmentTable, and written as SummaryData.xml.
    ''' </summary>
    Dim SummaryDataSet As DataSet
    ''' <summary>
    ''' Property IDs gathered during export for properties that have a current local assignment. It
    ''' is written as DeletionData.xml only when it has rows.
    ''' </summary>
    Dim deletionDataSet As New DataSet
    ''' <summary>
    ''' Export root folder. bcgWorker7_RunWorkerCompleted sets it to the chosen folder plus an SDE
    ''' Assessments subfolder, and every exported file path starts here.
    ''' </summary>
    Dim SelectedPath As String = ""
    ''' <summary>
    ''' Subfolder name of the property being exported. createFileAdd may add a numeric suffix to it,
    ''' and updatePropertyTable and the assessment file references read it afterwards. It must
    ''' therefore be set, and any suffix applied, before those calls for each property.
    ''' </summary>
    Dim PropertyPathPart As String = ""
    ''' <summary>
    ''' Set True in BackgroundWorker1_DoWork when a search returns at least one property. It decides
    ''' whether the result controls are shown.
    ''' </summary>
    Dim PropertyTableNotEmpty As Boolean = False
    ''' <summary>
    ''' These where-clause fragments are rebuilt from empty at the start of each search in
    ''' BackgroundWorker1_DoWork and passed to the search query as text.
    ''' </summary>
    Public Shared filterByStructureType As String = ""
    Public Shared filterByAssessmentDate As String = ""
    Public Shared filterByNFIPInfo As String = ""
    Public Shared filterByPropertyInfo As String = ""
    Public Shared filterByAssessmentInfo As String = ""
    Public Shared filterByNFIPInfoForPropertyTable As String = ""
    Public Shared filterByZip As Boolean = False
    Public Shared zipFilter As String = String.Empty
    Private theMessage As frmMessage
    Private thePopup As New frmProcessing
    Private thePopup1 As frmProcessing
    ''' <summary>
    ''' Search inputs copied from the controls by getValuesForSearch. The background search reads
    ''' these fields, not the controls, so they must be captured before a search starts.
    ''' </summary>
    Public StructureType As String
    Public searchItem As String
    Public MinPercentDamaged As String = String.Empty
    Public MaxPercentDamaged As String = String.Empty
    Public AssessmentDate As String = String.Empty
    Public AssessmentDateTo As String = String.Empty
    Public TotalNumRecords As String = "0"
    Public searchCriteria As String
    Public searchTable As String
    Public viewAll As Boolean = False
    Private expanded As Boolean = True
    Public checkAllChecked As Boolean = False
    Public stillLoading As Boolean = False
    ''' <summary>
    ''' Paging state. numOfPagesToCreate is set after each search and currentPage counts from 1.
    ''' lastRecordSet is the index of the first property row on the current page, equal to
    ''' (currentPage - 1) * recordsPerPage.
    ''' </summary>
    Private numOfPagesToCreate As Integer = 1
    ''' <summary>
    ''' loadExportGrid places a page's rows into the ten pooled controls uc1 to uc10. This page size
    ''' keeps a page within those ten slots.
    ''' </summary>
    Private recordsPerPage As Integer = 10
    Private currentPage As Integer = 1
    Private lastRecordSet As Integer = 0
    Public TotalNumofPropertyRecords As String = "0"
    ''' <summary>
    ''' Created once in the Load handler and reused for every page. loadExportGrid overwrites their
    ''' contents rather than creating new controls.
    ''' </summary>
    Private uc1, uc2, uc3, uc4, uc5, uc6, uc7, uc8, uc9, uc10 As ucExportView

    ''' <summary>
    ''' Refreshes the parent's status bar once this form has gone, as Load does when it opens.
    ''' </summary>
    Private Sub frmExportData_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        frmMDIParent.loadStatusBar()
    End Sub

    Private Sub frmExportData_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' Creates the ten reusable view controls and hides every result control until a search returns
    ''' rows. BackgroundWorker1_RunWorkerCompleted shows them again.
    ''' </summary>
    Private Sub frmExport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lnkPrev.Enabled = False
        lnkNext.Enabled = False
        ' The pool is filled in a fixed order, and loadExportGrid relies on it when it compares
        ' each control with the one before it.
        uc1 = New ucExportView
        uc2 = New ucExportView
        uc3 = New ucExportView
        uc4 = New ucExportView
        uc5 = New ucExportView
        uc6 = New ucExportView
        uc7 = New ucExportView
        uc8 = New ucExportView
        uc9 = New ucExportView
        uc10 = New ucExportView
        ugRecords.Visible = False
        UltraPanel1.Visible = False
        btnExport.Visible = False
        btCheckAll.Visible = False
        lnkPrev.Visible = False
        lnkNext.Visible = False
        btUnCheckAll.Visible = False
        btExpandCollapse.Visible = False
        UltraPanel3.Visible = False
        Me.Name = "frmExportData"
        frmMDIParent.loadStatusBar()
        ' Setup errors are logged with the form name, time, stack trace and source, and loading
        ' continues.
        Try
            Me.tbSearchCriteria.ReadOnly = True
            ' Index 0 is the placeholder, which cbStructureType_SelectionChanged treats as no
            ' structure type chosen.
            cbStructureType.SelectedIndex = 0
            Call LoadSearchItems()
            Call LoadDefaultValuesForSearch()

        Catch ex As Exception
            Dim info As New System.Collections.Specialized.NameValueCollection()
            info.Add("Form Name", Me.Name)
            info.Add("Date / Time", Now)
            info.Add("Stack Trace", ex.StackTrace)
            info.Add("The Source", ex.Source)
            ErrorWriter.Publish(ex, info)
        End Try
        ' Fits any view control already in the panel to the panel width less 10 pixels. The same
        ' sizing runs after each page load and on resize.
        Dim o As Object
        For Each o In Me.FlowLayoutPanel1.Controls
            If o.GetType().Name = "ucExportView" Then
                Dim TempC As ucExportView
                TempC = o
                TempC.Width = FlowLayoutPanel1.Width - 10
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fills the search-field combo with a placeholder entry of ID 0, followed by each search item
    ''' not flagged IsAssignment. Index 0 therefore means no field chosen, which is why other code
    ''' resets SelectedIndex to 0 to clear the choice.
    ''' </summary>
    Private Sub LoadSearchItems()

        'Load search Combo
        Dim os As New BELMETEC.CALMEVIO.BELMETEC.SearchItems
        os.SearchItemID = 0
        os.DisplayMember = "Select One..."
        Dim AllItems As SearchItemsCollection
        Dim NewItems As SearchItemsCollection
        AllItems = New SearchItemsCollection
        NewItems = New SearchItemsCollection
        NewItems.add(os)
        AllItems = BELMETEC.CALMEVIO.BELMETEC.SearchItems.getSearchItems()
        For Each item As BELMETEC.CALMEVIO.BELMETEC.SearchItems In AllItems
            If Not item.IsAssignment Then
                NewItems.add(item)
            End If
        Next
        ' The display text becomes searchItem, which the Select Case in BackgroundWorker1_DoWork
        ' matches, and the ID becomes searchTable.
        With cbSearchItems
            .DataSource = NewItems
            .DisplayMember = "DisplayMember"
            .ValueMember = "SearchItemID"
        End With
    End Sub
    ''' <summary>
    ''' Resets the captured values. "Select One" is one of the StructureType values that
    ''' BackgroundWorker1_DoWork treats as no structure filter.
    ''' </summary>
    Public Sub LoadDefaultValuesForSearch()
        MinPercentDamaged = ""
        MaxPercentDamaged = ""
        searchCriteria = ""
        searchTable = "0"
        StructureType = "Select One"
        viewAll = True
    End Sub

    ''' <summary>
    ''' Index 0 of the structure combo means no type chosen, so the other filters are disabled and
    ''' the search field is reset. Any other choice enables them and recaptures every value.
    ''' Exceptions are swallowed so a failed read does not block the selection.
    ''' </summary>
    Private Sub cbStructureType_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbStructureType.SelectionChanged
        Try

            tbSearchCriteria.ReadOnly = False
            If cbSearchItems.Enabled = False Then
                cbSearchItems.SelectedIndex = 0
                cbSearchItems.Enabled = True
                cbMinDamaged.Enabled = True
                cbMaxDamaged.Enabled = True
                cbAssessmentDate.Enabled = True
                cbAssessmentDateTo.Enabled = True
                tbSearchCriteria.Enabled = True
            End If
            ' Both branches reset the search-field combo to its placeholder, so changing the
            ' structure type always clears the chosen search field.
            If cbStructureType.SelectedIndex = 0 Then
                cbSearchItems.SelectedIndex = 0
                cbSearchItems.Enabled = False
                cbMinDamaged.Enabled = False
                cbMaxDamaged.Enabled = False
                cbAssessmentDate.Enabled = False
                cbAssessmentDateTo.Enabled = False
                tbSearchCriteria.Enabled = False
            Else
                cbSearchItems.SelectedIndex = 0
                cbSearchItems.Enabled = True
                cbMinDamaged.Enabled = True
                cbMaxDamaged.Enabled = True
                cbAssessmentDate.Enabled = True
                cbAssessmentDateTo.Enabled = True
                tbSearchCriteria.Enabled = True
                getValuesForSearch()
            End If

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Passes the wheel to the form and marks the event handled so the wheel does not step through
    ''' the combo's items. The assignment converts the arguments to HandledMouseEventArgs, so the
    ''' arguments raised at run time must be of that type.
    ''' </summary>
    Public Sub cbMaxDamaged_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbMaxDamaged.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim mWheel As System.Windows.Forms.HandledMouseEventArgs
        mWheel = m
        mWheel.Handled = True
    End Sub
    ''' <summary>
    ''' Same wheel handling as cbMaxDamaged_MouseWheel.
    ''' </summary>
    Public Sub cbMinDamaged_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbMinDamaged.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim mWheel As System.Windows.Forms.HandledMouseEventArgs
        mWheel = m
        mWheel.Handled = True
    End Sub
    ''' <summary>
    ''' Any filter change recaptures every search value, so the fields match all the controls
    ''' together, not only the one that changed.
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
    ''' <summary>
    ''' An underscore marks an unfilled position in the date mask, so a partly typed date is ignored
    ''' until it is complete.
    ''' </summary>
    Private Sub cbAssessmentDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbAssessmentDate.ValueChanged
        Dim dateAssessment As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor = sender
        If dateAssessment.Text.Contains("_") Then

        Else
            Try
                getValuesForSearch()
            Catch ex As Exception
            End Try
        End If
        ' A completely empty mask contains underscores and so skips the branch above. This check
        ' still recaptures the values when the date is blanked.
        If dateAssessment.Text = "__/__/____" Then
            Try
                getValuesForSearch()
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same rule as cbAssessmentDate_ValueChanged, for the upper end of the date range.
    ''' </summary>
    Private Sub cbAssessmentToDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbAssessmentDateTo.ValueChanged
        Dim assessmentDateTo As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor = sender
        If assessmentDateTo.Text.Contains("_") Then

        Else
            Try
                getValuesForSearch()
            Catch ex As Exception
            End Try
        End If
        If assessmentDateTo.Text = "__/__/____" Then
            Try
                getValuesForSearch()
            Catch ex As Exception
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Same wheel handling as cbMaxDamaged_MouseWheel.
    ''' </summary>
    Public Sub cbSearchItems_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbSearchItems.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim mWheel As System.Windows.Forms.HandledMouseEventArgs
        mWheel = m
        mWheel.Handled = True
    End Sub
    Private Sub cbSearchItems_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSearchItems.ValueChanged
        Try
            getValuesForSearch()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Runs on each change to the criteria text, so searchCriteria follows the box as the user
    ''' types.
    ''' </summary>
    Private Sub tbSearchCriteria_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbSearchCriteria.TextChanged
        Try
            getValuesForSearch()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Copies the control values into the public fields that the background search reads. The dates
    ''' are read only while their editors are in edit mode; otherwise the previous AssessmentDate
    ''' and AssessmentDateTo are kept. A percentage is blank only when nothing is selected and the
    ''' text is empty; typed text is used otherwise.
    ''' </summary>
    Public Sub getValuesForSearch()
        ' The text goes through the utility's sQuote before BackgroundWorker1_DoWork places it
        ' inside LIKE filters.
        searchCriteria = BELMETEC.CALMEVIO.BELMETEC.Utilities.sQuote(tbSearchCriteria.Text)
        If cbSearchItems.SelectedItem Is Nothing Then
            searchTable = "0"
        Else
            ' searchTable takes the item's ID. searchItem takes the display text, which
            ' BackgroundWorker1_DoWork matches exactly, spaces included.
            searchTable = CStr(cbSearchItems.SelectedItem.DataValue)
            searchItem = cbSearchItems.SelectedItem.DisplayText
        End If
        ' The structure filter compares against the spelling without a hyphen, so Non-Residential
        ' is mapped to NonResidential.
        StructureType = cbStructureType.SelectedItem.ToString
        If StructureType = "Non-Residential" Then
            StructureType = "NonResidential"
        End If
        If cbAssessmentDate.IsInEditMode Then
            ' The Date becomes a string through VB conversion. With the time at midnight only the
            ' date part appears, for example 1/5/2020 under a US culture, and
            ' BackgroundWorker1_DoWork relies on this form when it checks the length.
            AssessmentDate = cbAssessmentDate.DateTime.Date
        End If
        If cbAssessmentDateTo.IsInEditMode Then
            AssessmentDateTo = cbAssessmentDateTo.DateTime.Date
        End If
        ' Both conditions are evaluated, but only their combination decides. A typed value with no
        ' selected item is still kept.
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

    ''' <summary>
    ''' Starts the background search. If a search is already running, it asks that run to cancel and
    ''' tells the user to try again, because RunWorkerAsync on a busy worker throws.
    ''' </summary>
    Public Sub getResults()

        'First Check to see if we are already running this process.  If so, let's cancel the run, and run again
        If bcgWorker1.IsBusy = True Then
            bcgWorker1.CancelAsync()
            MsgBox("Please try again ...", MsgBoxStyle.Information, "Export Preview")
            Exit Sub
        End If

        Dim f As Form = Me.ParentForm
        Dim ptf As Point = New Point(0, 0)
        Dim ptf1 As Point = f.PointToScreen(ptf)

        ' Offsets the popup 150 pixels up and left of the parent form's center. For a parent at
        ' screen point (100, 50) sized 1000 by 800 this gives (100 + 500 - 150, 50 + 400 - 150) =
        ' (450, 300). The / operator yields a Double that is converted back to Integer.
        Dim centerX1 As Integer = ptf1.X + (Me.ParentForm.Width / 2) - 150
        Dim centerY1 As Integer = ptf1.Y + (Me.ParentForm.Height / 2) - 150

        Dim newpoint1 = New Point(centerX1, centerY1)
        ' The popup is reused while it exists and recreated only after a Close has disposed it.
        If thePopup.IsDisposed Then
            thePopup = New frmProcessing
        End If
        thePopup.Show()
        thePopup.Location = newpoint1

        ' BackgroundWorker1_DoWork runs the query, and BackgroundWorker1_RunWorkerCompleted binds
        ' the result and closes this popup.
        bcgWorker1.RunWorkerAsync()
    End Sub


    ''' <summary>
    ''' First stage of export. It disables the filter, action and result panels, then runs
    ''' bcgWorker7 to copy the visible page's check marks into ds. Its completion asks for a folder
    ''' and starts bcgWorker2, which writes the files.
    ''' </summary>
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click

        UltraPanel2.Enabled = False
        UltraPanel3.Enabled = False
        FlowLayoutPanel1.Enabled = False
        If bcgWorker7.IsBusy = True Then
            bcgWorker7.CancelAsync()
            MsgBox("Please try again ...", MsgBoxStyle.Information, "Exporting SDE Data")
            Exit Sub
        End If

        Dim f As Form = Me.ParentForm
        Dim ptf As Point = New Point(0, 0)
        Dim ptf1 As Point = f.PointToScreen(ptf)

        Dim centerX1 As Integer = ptf1.X + (Me.ParentForm.Width / 2) - 150
        Dim centerY1 As Integer = ptf1.Y + (Me.ParentForm.Height / 2) - 150

        Dim newpoint1 = New Point(centerX1, centerY1)
        If thePopup.IsDisposed Then
            thePopup = New frmProcessing
        End If
        thePopup.BannerText = "Getting Data To Export..."
        thePopup.Show()
        thePopup.Location = newpoint1

        bcgWorker7.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Runs the file writing off the UI thread and returns Complete or Error, which
    ''' BackgroundWorker2_RunWorkerCompleted reports.
    ''' </summary>
    Private Sub BackgroundWorker2_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bcgWorker2.DoWork
        Dim result As String = "Complete"
        result = ExportData()
        e.Result = result
    End Sub
    ''' <summary>
    ''' Writes one folder for each property whose Export this property is True in ds. The first such
    ''' property also writes CustomFieldData.xml at the root. Each property folder gets
    ''' PropertyData.xml and one AssessmentDataN.xml per checked assessment, numbered from 1 within
    ''' that property. SummaryData.xml indexes what was written. A failure on one property is logged
    ''' and the loop moves on; a failure outside the loop returns Error.
    ''' </summary>
    Private Function ExportData() As String
        Dim result As String = "Complete"
        Dim counter As Integer = 0
        Try
            ' Both sets are rebuilt here, so rows from an earlier export in the same form never
            ' carry over.
            SummaryDataSet = CreateSummaryDataSet()
            deletionDataSet = CreateDeletionDataSet()
            Dim propertyCounter As Integer = 1
            Dim exportProperty As Boolean = False
            ' The value is compared with the string True because a never-set Boolean column holds
            ' DBNull, whose string form is empty.
            For Each item As DataRow In ds.Tables(0).Rows

                If item("Export this property").ToString = "True" Then
                    Try
                        'save customfieldData
                        Dim customFieldSet As DataSet
                        ' exportProperty becomes True after the first exported property, so the
                        ' custom field file is written at most once, from that property's ID.
                        If exportProperty = False Then
                            Dim customFieldDirectories(0) As String
                            customFieldSet = New DataSet
                            customFieldDirectories(0) = "tblCustomField"
                            If Not IO.Directory.Exists(SelectedPath) Then
                                IO.Directory.CreateDirectory(SelectedPath)
                            End If

                            customFieldSet = BELMETEC.CALMEVIO.BELMETEC.ExportUtility.GetCustomFieldSet( _
                                        customFieldDirectories, _
                                        CType(item("PropertyID"), String), _
                                        " " & SelectedPath)
                            ' The custom field file is written only when the first table of the
                            ' returned set has rows.
                            If customFieldSet.Tables(0).Rows.Count <> 0 Then
                                Dim customFieldDataPath As String = SelectedPath & "\CustomFieldData.xml"
                                customFieldSet.WriteXml(customFieldDataPath)
                            End If
                            exportProperty = True
                        End If

                        ' Kept as a string for the local assignment lookup further down.
                        Dim propertyID As String = CType(item("PropertyID"), String)

                        counter = counter + 1
                        Dim ExportDataSet As DataSet
                        ExportDataSet = New DataSet
                        'load property file paths
                        Dim PropertyDirectories(10) As String
                        PropertyDirectories(0) = "tblProperty"
                        PropertyDirectories(1) = "tblPropertyAddress"
                        PropertyDirectories(2) = "tblOwnerAddress"
                        PropertyDirectories(3) = "tblNFIPInfo"
                        PropertyDirectories(4) = "tblAdjustments"
                        PropertyDirectories(5) = "tblSquareFoot_Property"
                        PropertyDirectories(6) = "tblSquareShape_Property"
                        PropertyDirectories(7) = "tblLShape_Property"
                        PropertyDirectories(8) = "tblTShape_Property"
                        PropertyDirectories(9) = "tblUShape_Property"
                        PropertyDirectories(10) = "tblPropertyValueOverrides"
                        ' The folder name joins the fourth and fifth columns of the property row
                        ' with a space. If that folder already exists, createFileAdd picks a free
                        ' suffixed name and updates PropertyPathPart to match. Later paths and the
                        ' summary FileReference then use the suffixed name.
                        PropertyPathPart = item.ItemArray(3).ToString & " " & item.ItemArray(4).ToString
                        If IO.Directory.Exists(SelectedPath & "\" & PropertyPathPart) = False Then
                            IO.Directory.CreateDirectory(SelectedPath & "\" & PropertyPathPart)
                        Else
                            IO.Directory.CreateDirectory(createFileAdd(SelectedPath & "\" & PropertyPathPart))
                        End If

                        ExportDataSet = BELMETEC.CALMEVIO.BELMETEC.ExportUtility.GetPropertySet( _
                                        PropertyDirectories, _
                                        CType(item("PropertyID"), String), _
                                        " " & SelectedPath)

                        Dim propertyDataPath As String = ""
                        ' updatePropertyTable must run before any updateAssessmentTable for this
                        ' property, because the summary relation needs each assessment's
                        ' APropertyID to exist in Properties.
                        If ExportDataSet.Tables(0).Rows.Count <> 0 Then
                            updatePropertyTable(ExportDataSet.Tables(0).Rows(0))
                            propertyDataPath = SelectedPath & "\" & PropertyPathPart & "\PropertyData.xml"
                            ExportDataSet.WriteXml(propertyDataPath)
                        End If

                        Dim assessmentCount As Integer = 1
                        ' Scans every assessment in ds for this property. assessmentCount advances
                        ' for each checked one, even when the utility returns no rows, so file
                        ' numbers follow the order of the checked assessments.
                        For Each row As DataRow In ds.Tables(1).Rows

                            ' Rows are matched on property ID, so an assessment's folder is always
                            ' the folder of the property it belongs to.
                            If row("propertyID") = item("PropertyID") Then
                                If row("Export this assessment") = True Then
                                    'save assessments
                                    Dim assessmentID As String = row("AssessmentID").ToString
                                    Dim ExportAssessmentDataSet As New DataSet
                                    Dim AssessmentDirectories(16) As String
                                    AssessmentDirectories(0) = "tblAssessment"
                                    AssessmentDirectories(1) = "tblAssessmentPreview"
                                    AssessmentDirectories(2) = "tblAssessment_CustomField"
                                    AssessmentDirectories(3) = "tblAssessment_Damage"
                                    AssessmentDirectories(4) = "tblAssessment_Refinement"
                                    AssessmentDirectories(5) = "tblAdditionalAdjustments"
                                    AssessmentDirectories(6) = "tblDepreciation"
                                    AssessmentDirectories(7) = "tblInspector"
                                    AssessmentDirectories(8) = "tblOutputSummary"
                                    AssessmentDirectories(9) = "tblAssessmentOverride"
                                    AssessmentDirectories(10) = "tblAttachment"
                                    AssessmentDirectories(11) = "tblSquareFoot_Assessment"
                                    AssessmentDirectories(12) = "tblLShape_Assessment"
                                    AssessmentDirectories(13) = "tblSquareShape_Assessment"
                                    AssessmentDirectories(14) = "tblTShape_Assessment"
                                    AssessmentDirectories(15) = "tblUShape_Assessment"
                                    AssessmentDirectories(16) = "tblSDEVersions"
                                    ExportAssessmentDataSet = BELMETEC.CALMEVIO.BELMETEC.ExportUtility.GetAssessmentSet( _
                                                            AssessmentDirectories, _
                                                            assessmentID, _
                                                            SelectedPath & "\" & PropertyPathPart)

                                    ' Table 0 of the assessment set supplies the assessment row
                                    ' and table 1 the preview row. Both must have a first row for
                                    ' the summary entry.
                                    If ExportAssessmentDataSet.Tables(0).Rows.Count <> 0 Then
                                        updateAssessmentTable(ExportAssessmentDataSet.Tables(0).Rows(0), ExportAssessmentDataSet.Tables(1).Rows(0))
                                        'save the assessment data
                                        Dim assessmentDataPath As String = SelectedPath & "\" & PropertyPathPart & "\AssessmentData" & CStr(assessmentCount) & ".xml"
                                        ExportAssessmentDataSet.WriteXml(assessmentDataPath)
                                        ' updateAssessmentTable has just added this row with an
                                        ' empty FileReferenceA, so it is found here and given the
                                        ' relative path. For example, the second checked
                                        ' assessment of a property whose folder needed a suffix
                                        ' gets 123 Main_0\AssessmentData2.xml.
                                        For Each assessmentRow As DataRow In SummaryDataSet.Tables(1).Rows
                                            If assessmentRow.Item(1) = assessmentID Then
                                                assessmentRow.Item(9) = PropertyPathPart & "\AssessmentData" & CStr(assessmentCount) & ".xml"
                                            End If
                                        Next

                                    End If
                                    ' Advances for every checked assessment, so the next file name
                                    ' never reuses a number within the same property folder.
                                    assessmentCount = assessmentCount + 1
                                End If


                                ' For each assessment row of this property, checked or not, the
                                ' current local assignment is looked up. When one exists, the
                                ' property ID is added to the deletion list.
                                Dim assessment As New BELMETEC.CALMEVIO.BELMETEC.Assignment
                                assessment = BELMETEC.CALMEVIO.BELMETEC.AssignmentDB.getCurrentAssignmentForProperty(propertyID, "Local")
                                If Not assessment.AssignmentID Is Nothing Then
                                    Dim newRow As DataRow = deletionDataSet.Tables(0).NewRow()
                                    newRow.Item(0) = propertyID
                                    deletionDataSet.Tables(0).Rows.Add(newRow)
                                End If

                            End If
                        Next
                        propertyCounter = propertyCounter + 1
                    Catch ex As Exception
                        Dim info As New System.Collections.Specialized.NameValueCollection()
                        info.Add("Form Name", Me.Name)
                        info.Add("Date / Time", Now)
                        info.Add("Stack Trace", ex.StackTrace)
                        info.Add("The Source", ex.Source)
                        ErrorWriter.Publish(ex, info)
                    End Try
                End If

            Next

            ' The summary is written whenever the loop finishes, even if no property was exported.
            Dim summaryDataPath As String = SelectedPath & "\SummaryData.xml"
            SummaryDataSet.WriteXml(summaryDataPath)
            ' The deletion file appears only when at least one property had a current local
            ' assignment.
            If deletionDataSet.Tables(0).Rows.Count > 0 Then
                Dim deletionDataPath As String = SelectedPath & "\DeletionData.xml"
                deletionDataSet.WriteXml(deletionDataPath)
            End If

        Catch ex As Exception
            Dim info As New System.Collections.Specialized.NameValueCollection()
            info.Add("Form Name", Me.Name)
            info.Add("Date / Time", Now)
            info.Add("Stack Trace", ex.StackTrace)
            info.Add("The Source", ex.Source)
            ErrorWriter.Publish(ex, info)
            ' Error makes BackgroundWorker2_RunWorkerCompleted delete the whole export folder.
            result = "Error"
        End Try
        Return result

    End Function
    ''' <summary>
    ''' Closes the file-writing popup, reports the outcome in a message dialog, and closes the form
    ''' whatever the result.
    ''' </summary>
    Private Sub BackgroundWorker2_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bcgWorker2.RunWorkerCompleted
        thePopup1.Close()
        theMessage = New frmMessage

        Dim ptf As Point = New Point(0, 0)
        Dim ptf1 As Point = Me.PointToScreen(ptf)

        Dim centerX1 As Integer = ptf1.X + (Me.Width / 2) - 150
        Dim centerY1 As Integer = ptf1.Y + (Me.Height / 2) - 150

        Dim newpoint1 = New Point(centerX1, centerY1)
        theMessage.BannerText = "Map to Server Database"
        ' e.Result is the string returned by ExportData through BackgroundWorker2_DoWork.
        If e.Result = "Complete" Then
            theMessage.theMessage = "The record(s) have been exported to " & SelectedPath & "."
        Else
            ' On Error the export folder and everything written into it are deleted recursively.
            If IO.Directory.Exists(SelectedPath) Then
                IO.Directory.Delete(SelectedPath, True)
                theMessage.theMessage = "There was an error, please try again."
            End If
        End If

        theMessage.ShowDialog()
        theMessage.Location = newpoint1
        UltraPanel2.Enabled = True
        UltraPanel3.Enabled = True
        FlowLayoutPanel1.Enabled = True
        Me.Close()

    End Sub
    ''' <summary>
    ''' Returns the first path of the form theDir_N, counting N from 0, that does not exist yet, and
    ''' adds the same _N to PropertyPathPart. For example, with 123 Main and 123 Main_0 present it
    ''' returns ...\123 Main_1, and PropertyPathPart becomes 123 Main_1. theDir must be built from
    ''' the current PropertyPathPart for the two to match.
    ''' </summary>
    Private Function createFileAdd(ByVal theDir As String) As String
        Dim retVal As String = ""
        Dim theCount As Integer = 0

        retVal = theDir & "_" & theCount.ToString
        While IO.Directory.Exists(retVal) = True
            theCount = theCount + 1
            retVal = theDir & "_" & theCount.ToString
        End While
        ' The caller then uses PropertyPathPart for the property and assessment file paths, so it
        ' has to carry the same suffix as the created folder.
        PropertyPathPart = PropertyPathPart & "_" & theCount.ToString
        Return retVal
    End Function
    ''' <summary>
    ''' Marks every property and assessment for export. bcgWorker5 sets the flags in ds for all
    ''' pages, and its completion ticks the controls on the visible page.
    ''' </summary>
    Private Sub btCheckAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCheckAll.Click
        UltraPanel2.Enabled = False
        UltraPanel3.Enabled = False
        FlowLayoutPanel1.Enabled = False
        If bcgWorker5.IsBusy = True Then
            bcgWorker5.CancelAsync()
            MsgBox("Please try again ...", MsgBoxStyle.Information, "Check All")
            Exit Sub
        End If

        Dim f As Form = Me.ParentForm
        Dim ptf As Point = New Point(0, 0)
        Dim ptf1 As Point = f.PointToScreen(ptf)

        Dim centerX1 As Integer = ptf1.X + (Me.ParentForm.Width / 2) - 150
        Dim centerY1 As Integer = ptf1.Y + (Me.ParentForm.Height / 2) - 150

        Dim newpoint1 = New Point(centerX1, centerY1)
        If thePopup.IsDisposed Then
            thePopup = New frmProcessing
        End If
        thePopup.BannerText = "Applying Check Marks..."
        thePopup.Show()
        thePopup.Location = newpoint1

        bcgWorker5.RunWorkerAsync()

    End Sub
    ''' <summary>
    ''' Mirror of btCheckAll_Click. bcgWorker6 clears the flags in ds, and its completion unticks
    ''' the visible controls.
    ''' </summary>
    Private Sub btUnCheckAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btUnCheckAll.Click
        UltraPanel2.Enabled = False
        UltraPanel3.Enabled = False
        FlowLayoutPanel1.Enabled = False
        If bcgWorker6.IsBusy = True Then
            bcgWorker6.CancelAsync()
            MsgBox("Please try again ...", MsgBoxStyle.Information, "UnCheck All")
            Exit Sub
        End If

        Dim f As Form = Me.ParentForm
        Dim ptf As Point = New Point(0, 0)
        Dim ptf1 As Point = f.PointToScreen(ptf)

        Dim centerX1 As Integer = ptf1.X + (Me.ParentForm.Width / 2) - 150
        Dim centerY1 As Integer = ptf1.Y + (Me.ParentForm.Height / 2) - 150

        Dim newpoint1 = New Point(centerX1, centerY1)
        If thePopup.IsDisposed Then
            thePopup = New frmProcessing
        End If
        thePopup.BannerText = "Removing Check Marks..."
        thePopup.Show()
        thePopup.Location = newpoint1

        bcgWorker6.RunWorkerAsync()

    End Sub
    Private Sub loadData()

        'First Check to see if we are already running this process.  If so, let's cancel the run, and run again
        If bcgWorker1.IsBusy = True Then
            bcgWorker1.CancelAsync()
            MsgBox("Please try again ...", MsgBoxStyle.Information, "Property Preview")
            Exit Sub
        End If
        Dim ptf As Point = New Point(0, 0)
        Dim ptf1 As Point = Me.PointToScreen(ptf)

        Dim centerX1 As Integer = ptf1.X + (Me.Width / 2) - 150
        Dim centerY1 As Integer = ptf1.Y + (Me.Height / 2) - 150

        Dim newpoint1 = New Point(centerX1, centerY1)
        thePopup = New frmProcessing
        thePopup.Show()
        thePopup.Location = newpoint1
        bcgWorker1.RunWorkerAsync()
    End Sub
    ''' <summary>
    ''' Builds the where-clause fragments from the captured search fields, runs the search and adds
    ''' the two Boolean export columns. The result is returned in a Hashtable under newDataSet. Only
    ''' fields are read here, never controls, so getValuesForSearch must have run first.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bcgWorker1.DoWork
        Dim argument As Hashtable = New Hashtable
        Dim newDataSet As DataSet = New DataSet

        Dim colExportProperty As DataColumn
        Dim colExportAssessment As DataColumn
        filterByStructureType = ""
        filterByAssessmentDate = ""
        filterByNFIPInfo = ""
        filterByPropertyInfo = ""
        filterByAssessmentInfo = ""
        filterByZip = False
        zipFilter = ""
        filterByNFIPInfoForPropertyTable = ""

        'check structure type
        If StructureType <> "Select One" And StructureType <> "Both" And StructureType <> "Select One..." Then
            filterByStructureType = filterByStructureType & " StructureType = '" & StructureType & "'"
        End If

        'Check AssessmentDate
        If (AssessmentDate.Length > 7) And AssessmentDate <> "1/2/1753" Then
            If filterByAssessmentDate = "" Then
                If AssessmentDate.Length = 8 Then
                    Dim newDate As String = AssessmentDate
                    newDate = "0" + AssessmentDate
                    newDate = Mid(newDate, 1, 3) + "0" + Mid(newDate, 4, 6)
                    filterByAssessmentDate = filterByAssessmentDate & " DateOfAssessment = '" & newDate & "' or "
                End If
                filterByAssessmentDate = "(" & filterByAssessmentDate & " DateOfAssessment = '" & AssessmentDate & "')"
            End If
        End If

        'Check AssessmentDateTo
        If (AssessmentDateTo.Length > 7) And AssessmentDateTo <> "1/2/1753" Then
            filterByAssessmentDate = "( CDate(DateOfAssessment) >= CDate('" & If(AssessmentDate = "", "1/2/1753", AssessmentDate) & "')"
            filterByAssessmentDate = filterByAssessmentDate & " AND CDate(DateOfAssessment) <= CDate('" & AssessmentDateTo & "'))"
        End If


        ' searchItem is matched exactly, including the double space in the community ID entry. The
        ' first three cases filter the NFIP info and the rest filter the property info. Building
        ' Address matches either address line. Any other text, such as the placeholder, adds no
        ' field filter.
        Select Case searchItem
            Case "NFIP Community  ID"
                filterByNFIPInfo = filterByNFIPInfo & " CommunityID LIKE '%" & searchCriteria & "%'"
            Case "NFIP Community Name"
                filterByNFIPInfo = filterByNFIPInfo & " CommunityName LIKE '%" & searchCriteria & "%'"
            Case "FIRM Panel"
                filterByNFIPInfo = filterByNFIPInfo & " FirmPanelNumber LIKE '%" & searchCriteria & "%'"
            Case "Building Address"
                filterByPropertyInfo = filterByPropertyInfo & "(tblPropertyAddress.AddressLine1 LIKE '%" & searchCriteria & "%' or "
                filterByPropertyInfo = filterByPropertyInfo & "tblPropertyAddress.AddressLine2 LIKE '%" & searchCriteria & "%')"
            Case "City"
                filterByPropertyInfo = filterByPropertyInfo & " City LIKE '%" & searchCriteria & "%'"
            Case "County"
                filterByPropertyInfo = filterByPropertyInfo & " County LIKE '%" & searchCriteria & "%'"
            Case "Zip Code"
                filterByPropertyInfo = filterByPropertyInfo & " Zip LIKE '%" & searchCriteria & "%'"
            Case "Owner's Name"
                filterByPropertyInfo = filterByPropertyInfo & " [OwnersName] LIKE '%" & searchCriteria & "%'"
        End Select
        'Call get search results
        newDataSet = BELMETEC.CALMEVIO.BELMETEC.Utilities.getSearchByWhereForExport("", "Active", filterByStructureType, filterByAssessmentDate, MinPercentDamaged, MaxPercentDamaged, filterByNFIPInfo, filterByPropertyInfo)
        'Adding Export Property column to Property Table
        colExportProperty = New DataColumn()
        ' The added columns start as DBNull in every row, and code elsewhere treats an empty
        ' string form the same as False.
        colExportProperty.DataType = System.Type.GetType("System.Boolean")
        colExportProperty.ColumnName = "Export this property"
        newDataSet.Tables(0).Columns.Add(colExportProperty)
        'Adding Export Assessment column to Assessment Table
        colExportAssessment = New DataColumn()
        colExportAssessment.DataType = System.Type.GetType("System.Boolean")
        colExportAssessment.ColumnName = "Export this assessment"
        newDataSet.Tables(1).Columns.Add(colExportAssessment)

        ' TotalNumofPropertyRecords feeds the page count in BackgroundWorker1_RunWorkerCompleted.
        If newDataSet.Tables(0).Rows.Count > 0 Then
            PropertyTableNotEmpty = True
            TotalNumofPropertyRecords = newDataSet.Tables(0).Rows.Count.ToString
        End If
        argument.Item("newDataSet") = newDataSet
        e.Result = argument
    End Sub
    ''' <summary>
    ''' Removes the Custom, Blanks and NonBlanks entries from each column's filter list, leaving
    ''' only value choices. FindString returns -1 when an entry is absent, so each removal is
    ''' guarded.
    ''' </summary>
    Private Sub ugRecords_BeforeRowFilterDropDown(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.BeforeRowFilterDropDownEventArgs) Handles ugRecords.BeforeRowFilterDropDown
        'Hide the "Custom" Drop Down Option 
        Dim i As Integer = e.ValueList.FindString("(Custom)")
        If i > -1 Then
            e.ValueList.ValueListItems.RemoveAt(i)
        End If
        'Hide the "Blank" Drop Down Option 
        i = e.ValueList.FindString("(Blanks)")
        If i > -1 Then
            e.ValueList.ValueListItems.RemoveAt(i)
        End If
        'Hide the "NonBlanks" Drop Down Option 
        i = e.ValueList.FindString("(NonBlanks)")
        If i > -1 Then
            e.ValueList.ValueListItems.RemoveAt(i)
        End If
    End Sub


    ''' <summary>
    ''' Fills the panel with the current page's properties, taking row indices from lastRecordSet up
    ''' to currentPage * recordsPerPage; page 3 takes indices 20 to 29. Each shown row goes into the
    ''' next pooled control. A row with the same PropertyID as the control filled just before it is
    ''' skipped without using a slot. Check marks come from ds, so updateDatasetFromUserControls
    ''' must save the visible page before this runs again.
    ''' </summary>
    Public Sub loadExportGrid(ByVal PropertyAndAssessmentDataSet As DataSet)
        ' Clear removes the pooled controls from the panel without disposing them, so they can be
        ' added again below.
        FlowLayoutPanel1.Controls.Clear()
        GC.Collect()
        Dim assessmentCounter As Integer = 0
        Dim _uc As ucExportView
        Dim scrollCounter As Integer = 1
        Dim navCounter As Integer = 1
        Dim goodToGo As Boolean = True
        _uc = New ucExportView
        _uc.PropertyAndAssessmentDataSet = PropertyAndAssessmentDataSet
        Try
            For Each item As DataRow In PropertyAndAssessmentDataSet.Tables(0).Rows
                goodToGo = True
                If PropertyAndAssessmentDataSet.Tables(0).Rows.IndexOf(item) < (currentPage * recordsPerPage) And PropertyAndAssessmentDataSet.Tables(0).Rows.IndexOf(item) >= lastRecordSet Then
                    ' scrollCounter picks uc1 to uc10 in order and advances only when a control is
                    ' filled. It stays within 10 because the page window is recordsPerPage rows
                    ' wide.
                    Select Case scrollCounter
                        Case 1
                            _uc = uc1
                        Case 2
                            _uc = uc2
                            If uc1.PropertyID = item("PropertyID") Then
                                goodToGo = False
                            End If
                        Case 3
                            _uc = uc3
                            If uc2.PropertyID = item("PropertyID") Then
                                goodToGo = False
                            End If
                        Case 4
                            _uc = uc4
                            If uc3.PropertyID = item("PropertyID") Then
                                goodToGo = False
                            End If
                        Case 5
                            _uc = uc5
                            If uc4.PropertyID = item("PropertyID") Then
                                goodToGo = False
                            End If
                        Case 6
                            _uc = uc6
                            If uc5.PropertyID = item("PropertyID") Then
                                goodToGo = False
                            End If
                        Case 7
                            _uc = uc7
                            If uc6.PropertyID = item("PropertyID") Then
                                goodToGo = False
                            End If
                        Case 8
                            _uc = uc8
                            If uc7.PropertyID = item("PropertyID") Then
                                goodToGo = False
                            End If
                        Case 9
                            _uc = uc9
                            If uc8.PropertyID = item("PropertyID") Then
                                goodToGo = False
                            End If
                        Case 10
                            _uc = uc10
                            If uc9.PropertyID = item("PropertyID") Then
                                goodToGo = False
                            End If
                    End Select
                    ' A skipped row leaves scrollCounter unchanged, so the next row reuses the
                    ' same control slot.
                    If goodToGo Then
                        _uc.PropertyID = CType(item("PropertyID"), String)
                        _uc.lblStructureType.Text = CType(item("StructureType"), String)
                        _uc.lblOwnersName.Text = CType(item("OwnersName"), String)
                        _uc.lblPropertyAddress.Text = CType(item("StreetAddress"), String)
                        _uc.lblCity.Text = CType(item("City"), String)
                        _uc.lblCounty.Text = CType(item("County"), String)
                        Try
                            ' An unset flag is DBNull and falls to unchecked, and the Catch also
                            ' unchecks if the column cannot be read.
                            If item("Export this property").ToString = "True" Then
                                _uc.cbExportProperty.Checked = True
                            Else
                                _uc.cbExportProperty.Checked = False
                            End If
                        Catch ex As Exception
                            _uc.cbExportProperty.Checked = False
                        End Try

                        ' Any structure type other than Residential gets the non-residential
                        ' image.
                        If item("StructureType") = "Residential" Then
                            _uc.pbStructureType.Image = My.Resources.residential
                        Else
                            _uc.pbStructureType.Image = My.Resources.nonResidential
                        End If

                        ' Per-property assessment table for the control.
                        ' updateDatasetFromUserControls later reads its Export Assessment and
                        ' AssessmentID columns back by name.
                        Dim Assessments As New DataTable
                        Assessments.Columns.Add("Export Assessment")
                        Assessments.Columns.Add("Assessment Date")
                        Assessments.Columns.Add("Percent Damaged")
                        Assessments.Columns.Add("Inspector Name")
                        Assessments.Columns.Add("AssessmentID")
                        Assessments.Columns.Add("APropertyID")

                        For Each lcAssessment As DataRow In PropertyAndAssessmentDataSet.Tables(1).Rows

                            ' Assessment column 1 holds the property ID and property column 0
                            ' holds the ID. Columns 0 to 4 of an assessment row are taken as ID,
                            ' property ID, date, percent and inspector.
                            If lcAssessment(1) = item(0) Then

                                Dim newRow As DataRow = Assessments.NewRow()

                                newRow("AssessmentID") = lcAssessment(0)
                                newRow("APropertyID") = lcAssessment(1)
                                newRow("Assessment Date") = lcAssessment(2)
                                newRow("Percent Damaged") = lcAssessment(3)
                                newRow("Inspector Name") = lcAssessment(4)
                                ' DataRow column names are matched without regard to case, so this
                                ' reads the Export this assessment column. DBNull gives an empty
                                ' string and counts as not exported.
                                If lcAssessment("Export this Assessment").ToString = "" Or lcAssessment("Export this Assessment").ToString = "False" Then
                                    newRow("Export Assessment") = False
                                Else
                                    newRow("Export Assessment") = True
                                End If
                                Assessments.Rows.Add(newRow)
                            End If
                        Next
                        _uc.loadAssessments(Assessments)
                        FlowLayoutPanel1.Controls.Add(_uc)
                        assessmentCounter = 0
                        ' Advances only after a control has been added, so each pooled control
                        ' appears at most once on a page.
                        scrollCounter = scrollCounter + 1
                    End If
                End If
                navCounter = navCounter + 1
            Next
            For Each o As Object In Me.FlowLayoutPanel1.Controls
                If o.GetType().Name = "ucExportView" Then
                    Dim TempC As ucExportView
                    TempC = o
                    TempC.Width = FlowLayoutPanel1.Width - 10
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Resets paging to page 1, stores the result in ds, fills the first page, and binds the same
    ''' data set to ugRecords. The result controls appear only when the search found properties;
    ''' otherwise a message says there is nothing to export.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bcgWorker1.RunWorkerCompleted
        Dim resultList As Hashtable = CType(e.Result, Hashtable)
        currentPage = 1
        'NumOfPagesToCreate
        numOfPagesToCreate = (Math.Round((CType(TotalNumofPropertyRecords, Double) / recordsPerPage) + 0.4, MidpointRounding.AwayFromZero))
        lastRecordSet = 0
        If numOfPagesToCreate = 0 Then
            numOfPagesToCreate = 1
        End If
        lblPageNum.Text = "Page " + currentPage.ToString + " of " + numOfPagesToCreate.ToString
        ' Next is enabled only when a second page exists. Prev stays disabled from Load until a
        ' page move.
        If numOfPagesToCreate > 1 Then
            lnkNext.Enabled = True
        End If
        ' ds must be set before any page move or export, since those read it instead of the grid.
        ds = CType(resultList("newDataSet"), DataSet)
        Call loadExportGrid(CType(resultList("newDataSet"), DataSet))
        If PropertyTableNotEmpty = True Then
            UltraPanel1.Visible = True
            UltraPanel2.Enabled = True
            UltraPanel3.Visible = True
            btnExport.Visible = True
            btCheckAll.Visible = True
            lnkPrev.Visible = True
            lnkNext.Visible = True
            btUnCheckAll.Visible = True
            btExpandCollapse.Visible = True
        Else
            MsgBox("No records to Export.")
        End If

        ugRecords.DataSource = resultList("newDataSet")
        ugRecords.DataBind()
        ' Band 0 column 0 is hidden and column 6 is shown first as a check box. Column 6 is
        ' expected to be the added Export this property column, and columns 1 to 5 are made
        ' read-only.
        ugRecords.DisplayLayout.Bands(0).Columns(0).Hidden = True
        ugRecords.DisplayLayout.Bands(0).Columns(6).Header.VisiblePosition = 0
        ugRecords.DisplayLayout.Bands(0).Columns(6).Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox
        'Turn off cell activation to disable in place edit text box
        ugRecords.DisplayLayout.Bands(0).Columns(1).CellActivation = _
            Infragistics.Win.UltraWinGrid.Activation.[NoEdit]
        ugRecords.DisplayLayout.Bands(0).Columns(2).CellActivation = _
            Infragistics.Win.UltraWinGrid.Activation.[NoEdit]
        ugRecords.DisplayLayout.Bands(0).Columns(3).CellActivation = _
            Infragistics.Win.UltraWinGrid.Activation.[NoEdit]
        ugRecords.DisplayLayout.Bands(0).Columns(4).CellActivation = _
            Infragistics.Win.UltraWinGrid.Activation.[NoEdit]
        ugRecords.DisplayLayout.Bands(0).Columns(5).CellActivation = _
            Infragistics.Win.UltraWinGrid.Activation.[NoEdit]

        With ugRecords
            .Rows.ExpandAll(True)
        End With

        ' Resize all the columns in the grid
        ugRecords.DisplayLayout.AutoFitStyle = _
                      Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns

        ' Starts every property row unchecked in the grid.
        Dim ugr As Infragistics.Win.UltraWinGrid.UltraGridRow
        ' Loop over all the rows and make the Export Property unchecked
        For Each ugr In ugRecords.DisplayLayout.Bands(0).GetRowEnumerator( _
            Infragistics.Win.UltraWinGrid.GridRowType.DataRow)
            ugr.Cells("Export this property").Value = False
        Next ugr

        thePopup.Close()
        UltraPanel2.Enabled = True
        UltraPanel3.Enabled = True
    End Sub

    ''' <summary>
    ''' Builds the empty index written as SummaryData.xml: a Properties table and an Assessments
    ''' table joined from PropertyID to APropertyID. updatePropertyTable and updateAssessmentTable
    ''' fill the columns by position, so the column order here must stay as it is.
    ''' </summary>
    Private Function CreateSummaryDataSet() As DataSet
        Dim SummaryDataSet As DataSet
        SummaryDataSet = New DataSet
        Dim PropertiesTable As DataTable
        PropertiesTable = New DataTable()
        PropertiesTable.TableName = "Properties"
        ' Create the property columns.
        Dim propertyIDColumn As DataColumn = New DataColumn()
        propertyIDColumn.DataType = System.Type.GetType("System.String")
        propertyIDColumn.ColumnName = "PropertyID"
        Dim addressColumn As DataColumn = New DataColumn()
        addressColumn.DataType = System.Type.GetType("System.String")
        addressColumn.ColumnName = "StreetAddress"
        Dim isOverwriteableColumn As DataColumn = New DataColumn()
        isOverwriteableColumn.DataType = System.Type.GetType("System.Boolean")
        isOverwriteableColumn.ColumnName = "IsOverwriteable"
        Dim dateOfLastModificationColumn As DataColumn = New DataColumn()
        dateOfLastModificationColumn.DataType = System.Type.GetType("System.DateTime")
        dateOfLastModificationColumn.ColumnName = "DateOfLastModification"
        Dim fileReferenceColumn As DataColumn = New DataColumn()
        fileReferenceColumn.DataType = System.Type.GetType("System.String")
        fileReferenceColumn.ColumnName = "FileReference"

        ' Add the column to the table.
        PropertiesTable.Columns.Add(propertyIDColumn)
        PropertiesTable.Columns.Add(addressColumn)
        PropertiesTable.Columns.Add(isOverwriteableColumn)
        PropertiesTable.Columns.Add(dateOfLastModificationColumn)
        PropertiesTable.Columns.Add(fileReferenceColumn)

        ' Create the assessments table.
        Dim AssessmentsTable As DataTable
        AssessmentsTable = New DataTable()
        AssessmentsTable.TableName = "Assessments"

        ' Create the assessment columns.
        Dim APropertyIDColumn As DataColumn = New DataColumn()
        APropertyIDColumn.DataType = System.Type.GetType("System.String")
        APropertyIDColumn.ColumnName = "APropertyID"

        Dim AssessmentIDColumn As DataColumn = New DataColumn()
        AssessmentIDColumn.DataType = System.Type.GetType("System.String")
        AssessmentIDColumn.ColumnName = "AssessmentID"

        Dim InspectorColumn As DataColumn = New DataColumn()
        InspectorColumn.DataType = System.Type.GetType("System.String")
        InspectorColumn.ColumnName = "Inspector"

        Dim dateOfDamageColumn As DataColumn = New DataColumn()
        dateOfDamageColumn.DataType = System.Type.GetType("System.String")
        dateOfDamageColumn.ColumnName = "DateOfDamage"

        Dim causeOfDamageColumn As DataColumn = New DataColumn()
        causeOfDamageColumn.DataType = System.Type.GetType("System.String")
        causeOfDamageColumn.ColumnName = "CauseOfDamage"

        Dim dateOfAssessmentColumn As DataColumn = New DataColumn()
        dateOfAssessmentColumn.DataType = System.Type.GetType("System.String")
        dateOfAssessmentColumn.ColumnName = "DateOfAssessment"

        Dim percentDamagedColumn As DataColumn = New DataColumn()
        percentDamagedColumn.DataType = System.Type.GetType("System.String")
        percentDamagedColumn.ColumnName = "PercentDamaged"

        Dim isCompleteColumn As DataColumn = New DataColumn()
        isCompleteColumn.DataType = System.Type.GetType("System.String")
        isCompleteColumn.ColumnName = "IsComplete"

        Dim dateOfLastModificationAColumn As DataColumn = New DataColumn()
        dateOfLastModificationAColumn.DataType = System.Type.GetType("System.String")
        dateOfLastModificationAColumn.ColumnName = "DateOfLastModification"

        Dim fileReferenceAColumn As DataColumn = New DataColumn()
        fileReferenceAColumn.DataType = System.Type.GetType("System.String")
        fileReferenceAColumn.ColumnName = "FileReferenceA"

        ' Add the column to the table.
        AssessmentsTable.Columns.Add(APropertyIDColumn)
        AssessmentsTable.Columns.Add(AssessmentIDColumn)
        AssessmentsTable.Columns.Add(InspectorColumn)
        AssessmentsTable.Columns.Add(dateOfDamageColumn)
        AssessmentsTable.Columns.Add(causeOfDamageColumn)
        AssessmentsTable.Columns.Add(dateOfAssessmentColumn)
        AssessmentsTable.Columns.Add(percentDamagedColumn)
        AssessmentsTable.Columns.Add(isCompleteColumn)
        AssessmentsTable.Columns.Add(dateOfLastModificationAColumn)
        AssessmentsTable.Columns.Add(fileReferenceAColumn)
        ' Add the table to the DataSet.
        SummaryDataSet.Tables.Add(PropertiesTable)
        SummaryDataSet.Tables.Add(AssessmentsTable)

        ' Create a relation.
        Dim myRelation As DataRelation
        ' Adding the relation also adds a unique constraint on PropertyID and a foreign key on
        ' APropertyID. A property can therefore be added only once, and an assessment row is
        ' refused unless its property row is already present.
        myRelation = New DataRelation("MyRelationName", _
                  SummaryDataSet.Tables("Properties").Columns("PropertyID"), _
                  SummaryDataSet.Tables("Assessments").Columns("APropertyID"))
        ' Add the relation to the DataSet.
        SummaryDataSet.Relations.Add(myRelation)


        Return SummaryDataSet

    End Function
    ''' <summary>
    ''' Adds a summary row from the property table's row. The ID comes from column 0 and the address
    ''' from getAddress. IsOverwriteable comes from column 16 and the modification date from column
    ''' 17. FileReference is the current PropertyPathPart, which already includes any suffix from
    ''' createFileAdd.
    ''' </summary>
    Private Sub updatePropertyTable(ByVal theRow As DataRow)
        Dim newRow As DataRow = SummaryDataSet.Tables("Properties").NewRow()
        newRow.Item(0) = theRow.Item(0)
        newRow.Item(1) = getAddress(CType(theRow.Item(0), String))
        newRow.Item(2) = theRow.Item(16)
        newRow.Item(3) = theRow.Item(17)
        newRow.Item(4) = PropertyPathPart
        SummaryDataSet.Tables(0).Rows.Add(newRow)

    End Sub
    Private Function getAddress(ByVal PropertyID As String) As String
        Dim theAddressLine As String
        Dim ThePropertyAddress As New BELMETEC.CALMEVIO.BELMETEC.ThePropertyAddress()
        ThePropertyAddress = BELMETEC.CALMEVIO.BELMETEC.ThePropertyAddress.getPropertyAddress_PropertyID(PropertyID)
        theAddressLine = ThePropertyAddress.AddressLine1 & " " & _
                         ThePropertyAddress.AddressLine2 & " " & _
                        BELMETEC.CALMEVIO.BELMETEC.StreetSuffix.getStreetSuffix(ThePropertyAddress.StreetSuffixID).StreetSuffix & " " & _
                         ThePropertyAddress.City

        Return theAddressLine
    End Function
    ''' <summary>
    ''' Adds a summary assessment row by position. The property and assessment IDs come from columns
    ''' 1 and 0 of the assessment row. Preview columns 2, 6, 5, 4 and 15 fill Inspector,
    ''' DateOfDamage, CauseOfDamage, DateOfAssessment and PercentDamaged, and completion and
    ''' modification date are read by name. FileReferenceA stays empty here and ExportData sets it
    ''' immediately after.
    ''' </summary>
    Private Sub updateAssessmentTable(ByVal assessmentRow As DataRow, ByVal previewRow As DataRow)
        Dim newRow As DataRow = SummaryDataSet.Tables("Assessments").NewRow()
        newRow.Item(0) = assessmentRow.Item(1)
        newRow.Item(1) = assessmentRow.Item(0)
        newRow.Item(2) = previewRow.Item(2)
        newRow.Item(3) = previewRow.Item(6)
        newRow.Item(4) = previewRow.Item(5)
        newRow.Item(5) = previewRow.Item(4)
        newRow.Item(6) = previewRow.Item(15)
        newRow.Item(7) = assessmentRow.Item("IsComplete")
        newRow.Item(8) = assessmentRow.Item("DateOfLastModification")
        SummaryDataSet.Tables(1).Rows.Add(newRow)
    End Sub
    ''' <summary>
    ''' Keeps the grid's check marks consistent. Ticking an assessment (band 1, column 7) ticks its
    ''' property row, and unticking a property (band 0, column 6) unticks all of its assessments.
    ''' Other edits are ignored.
    ''' </summary>
    Private Sub ugRecords_CellChange(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles ugRecords.CellChange
        Dim propertyID As String = ""

        If e.Cell.Band.Index = 1 Then
            If e.Cell.Column.Index = 7 Then


                If e.Cell.Text = "True" Then
                    propertyID = CType(e.Cell.Row.Cells("PropertyID").Value, String)

                    Dim ugr1 As Infragistics.Win.UltraWinGrid.UltraGridRow
                    For Each ugr1 In ugRecords.DisplayLayout.Bands(0).GetRowEnumerator( _
                        Infragistics.Win.UltraWinGrid.GridRowType.DataRow)
                        ' Every property row with this ID is ticked, so duplicate property rows
                        ' stay in step.
                        If ugr1.Cells("PropertyID").Value = propertyID Then
                            ugr1.Cells(6).Value = True
                        End If


                    Next ugr1
                End If
            End If
        Else
                ' Unticking a property clears every assessment row with the same PropertyID,
                ' across all properties in the grid.
                If e.Cell.Column.Index = 6 Then
                    If e.Cell.Text = "False" Then
                        propertyID = CType(e.Cell.Row.Cells("PropertyID").Value, String)

                        Dim ugr1 As Infragistics.Win.UltraWinGrid.UltraGridRow
                        For Each ugr1 In ugRecords.DisplayLayout.Bands(1).GetRowEnumerator( _
                            Infragistics.Win.UltraWinGrid.GridRowType.DataRow)
                            If ugr1.Cells("PropertyID").Value = propertyID Then
                                ugr1.Cells(7).Value = False
                            End If
                        Next ugr1
                    End If
                End If
        End If
    End Sub
    ''' <summary>
    ''' Creates the single-column table of property IDs that ExportData fills and writes as
    ''' DeletionData.xml.
    ''' </summary>
    Public Function CreateDeletionDataSet() As DataSet
        Dim deletionDataSet = New DataSet
        Dim PropertyIDTable As DataTable
        PropertyIDTable = New DataTable()
        PropertyIDTable.TableName = "PropertyIDTable"
        Dim propertyIDColumn As DataColumn = New DataColumn()
        propertyIDColumn.DataType = System.Type.GetType("System.String")
        propertyIDColumn.ColumnName = "PropertyID"
        PropertyIDTable.Columns.Add(propertyIDColumn)
        deletionDataSet.Tables.Add(PropertyIDTable)
        Return deletionDataSet
    End Function
    ''' <summary>
    ''' Turns on row filtering; ugRecords_BeforeRowFilterDropDown trims the drop-down lists.
    ''' </summary>
    Private Sub ugRecords_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugRecords.InitializeLayout
        e.Layout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
    End Sub

    ''' <summary>
    ''' Toggles each view control through its own ExpandCollapse while the filter and action panels
    ''' are disabled.
    ''' </summary>
    Private Sub btExpandCollapse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExpandCollapse.Click
        UltraPanel2.Enabled = False
        UltraPanel3.Enabled = False
        Dim o As Object
        For Each o In Me.FlowLayoutPanel1.Controls
            If o.GetType().Name = "ucExportView" Then
                Dim TempC As ucExportView
                TempC = o
                TempC.ExpandCollapse()

            End If
        Next
        UltraPanel2.Enabled = True
        UltraPanel3.Enabled = True
    End Sub

    ''' <summary>
    ''' Keeps each view control 10 pixels narrower than the panel whenever the panel resizes.
    ''' </summary>
    Private Sub FlowLayoutPanel1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FlowLayoutPanel1.SizeChanged
        Dim o As Object
        For Each o In Me.FlowLayoutPanel1.Controls
            If o.GetType().Name = "ucExportView" Then
                Dim TempC As ucExportView
                TempC = o
                TempC.Width = FlowLayoutPanel1.Width - 10

            End If
        Next
    End Sub
    ''' <summary>
    ''' Recaptures the inputs and searches only when a structure type other than the placeholder is
    ''' chosen. With index 0 the click does nothing.
    ''' </summary>
    Private Sub btnFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilter.Click
        getValuesForSearch()
        If cbStructureType.SelectedIndex > 0 Then
            UltraPanel2.Enabled = False
            UltraPanel3.Enabled = False
            getResults()
        End If

    End Sub

    ''' <summary>
    ''' Resets every filter control, then sets the search fields themselves. The fields are assigned
    ''' after any change handlers raised by the control resets, so the search that follows uses
    ''' empty criteria and no structure filter.
    ''' </summary>
    Private Sub btnClearAllFilters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearAllFilters.Click
        tbSearchCriteria.ReadOnly = True
        tbSearchCriteria.Text = ""
        cbMaxDamaged.Text = ""
        cbMinDamaged.Text = ""
        cbStructureType.SelectedIndex = 0
        cbSearchItems.SelectedIndex = 0
        cbAssessmentDate.ResetText()
        cbAssessmentDateTo.ResetText()
        cbMinDamaged.Text = ""
        cbMaxDamaged.Text = ""
        tbSearchCriteria.Text = ""
        searchCriteria = ""
        StructureType = "Select One"
        MinPercentDamaged = ""
        MaxPercentDamaged = ""
        AssessmentDate = ""
        AssessmentDateTo = ""

        getResults()


    End Sub

    ''' <summary>
    ''' Moves back one page. bcgWorker4 first saves the visible check marks into ds, and its
    ''' completion changes the page and reloads the controls. stillLoading stays True until that
    ''' completion.
    ''' </summary>
    Private Sub lnkPrev_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPrev.LinkClicked
        UltraPanel2.Enabled = False
        UltraPanel3.Enabled = False
        FlowLayoutPanel1.Enabled = False
        If bcgWorker4.IsBusy = True Then
            bcgWorker4.CancelAsync()
            MsgBox("Please try again ...", MsgBoxStyle.Information, "Page Navigation")
            Exit Sub
        End If

        Dim f As Form = Me.ParentForm
        Dim ptf As Point = New Point(0, 0)
        Dim ptf1 As Point = f.PointToScreen(ptf)

        Dim centerX1 As Integer = ptf1.X + (Me.ParentForm.Width / 2) - 150
        Dim centerY1 As Integer = ptf1.Y + (Me.ParentForm.Height / 2) - 150

        Dim newpoint1 = New Point(centerX1, centerY1)
        If thePopup.IsDisposed Then
            thePopup = New frmProcessing
        End If
        stillLoading = True
        thePopup.Show()
        thePopup.Location = newpoint1

        bcgWorker4.RunWorkerAsync()


    End Sub

    ''' <summary>
    ''' Moves forward one page in the same way, through bcgWorker3.
    ''' </summary>
    Private Sub lnkNext_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkNext.LinkClicked
        UltraPanel2.Enabled = False
        UltraPanel3.Enabled = False
        FlowLayoutPanel1.Enabled = False
        If bcgWorker3.IsBusy = True Then
            bcgWorker3.CancelAsync()
            MsgBox("Please try again ...", MsgBoxStyle.Information, "Page Navigation")
            Exit Sub
        End If

        Dim f As Form = Me.ParentForm
        Dim ptf As Point = New Point(0, 0)
        Dim ptf1 As Point = f.PointToScreen(ptf)

        Dim centerX1 As Integer = ptf1.X + (Me.ParentForm.Width / 2) - 150
        Dim centerY1 As Integer = ptf1.Y + (Me.ParentForm.Height / 2) - 150

        Dim newpoint1 = New Point(centerX1, centerY1)
        If thePopup.IsDisposed Then
            thePopup = New frmProcessing
        End If
        thePopup.Show()
        thePopup.Location = newpoint1

        bcgWorker3.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Copies check marks from each view control in the panel into ds. The property flag goes into
    ''' Export this property of the row with the same ID. Each assessment grid row's Export
    ''' Assessment goes into the ds assessment row with the same AssessmentID. Properties not on the
    ''' page keep their values, which is how selections survive page changes.
    ''' </summary>
    Public Sub updateDatasetFromUserControls()
        Dim o As Object

        For Each o In Me.FlowLayoutPanel1.Controls
            If o.GetType().Name = "ucExportView" Then
                Dim TempC As ucExportView
                TempC = o
                Dim counter As Integer = 0
                For Each item As DataRow In ds.Tables(0).Rows
                    ' The comparison relies on VB's loose equality between the control's ID string
                    ' and the row value.
                    If TempC.PropertyID = item("propertyID") Then
                        If TempC.exportProperty = True Then
                            item("Export this property") = True
                        Else
                            item("Export this property") = False
                        End If
                    End If
                    For Each item2 As DataRow In ds.Tables(1).Rows
                        If item("propertyID") = item2("propertyID") Then
                            If TempC.PropertyID = item2("propertyID") Then
                                Dim counter1 As Integer = 0
                                For Each ugr1 As Infragistics.Win.UltraWinGrid.UltraGridRow In TempC.UltraGrid1.DisplayLayout.Bands(0).GetRowEnumerator( _
                                         Infragistics.Win.UltraWinGrid.GridRowType.DataRow)

                                    ' Matching is by AssessmentID, so the order of rows in the
                                    ' control's grid does not matter.
                                    If item2.Item("AssessmentID") = ugr1.Cells("AssessmentID").Value Then
                                        If ugr1.Cells("Export Assessment").Value = True Then
                                            item2.Item("Export this assessment") = True
                                        Else
                                            item2.Item("Export this assessment") = False
                                        End If
                                    End If
                                    counter1 = counter1 + 1
                                Next

                            End If
                        End If
                    Next
                    counter = counter + 1
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Saves the visible page's marks before a forward move.
    ''' </summary>
    Private Sub bcgWorker3_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bcgWorker3.DoWork
        updateDatasetFromUserControls()
    End Sub

    ''' <summary>
    ''' Advances one page unless already on the last, then sets the links and the first row index
    ''' and reloads the controls. For example, with 3 pages, page 2 becomes page 3 with
    ''' lastRecordSet 20, Prev enabled and Next disabled.
    ''' </summary>
    Private Sub bcgWorker3_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bcgWorker3.RunWorkerCompleted
        clearAllCheckMarks()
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
            ' First row index of the new page, e.g. page 3 starts at (3 - 1) * 10 = 20.
            lastRecordSet = (currentPage - 1) * recordsPerPage
        End If
        lblPageNum.Text = "Page " + currentPage.ToString + " of " + numOfPagesToCreate.ToString
        loadExportGrid(ds)
        thePopup.Close()
        UltraPanel2.Enabled = True
        UltraPanel3.Enabled = True
        FlowLayoutPanel1.Enabled = True

    End Sub
    ''' <summary>
    ''' Unticks the property box on each view control in the panel. Assessment rows are left as they
    ''' are.
    ''' </summary>
    Public Sub clearAllCheckMarks()
        Dim o As Object
        For Each o In Me.FlowLayoutPanel1.Controls
            If o.GetType().Name = "ucExportView" Then
                Dim TempC As ucExportView
                TempC = o
                TempC.cbExportProperty.CheckState = CheckState.Unchecked
            End If
        Next
    End Sub
    Private Sub bcgWorker4_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bcgWorker4.DoWork
        updateDatasetFromUserControls()
    End Sub

    ''' <summary>
    ''' Goes back one page, never below 1. For example, from page 2 it moves to page 1, sets
    ''' lastRecordSet to 0, disables Prev, and enables Next when there is more than one page.
    ''' </summary>
    Private Sub bcgWorker4_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bcgWorker4.RunWorkerCompleted
        clearAllCheckMarks()
        If currentPage < 2 Then
            currentPage = 1
        Else
            currentPage = currentPage - 1
        End If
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
        If currentPage = 1 Then
            lastRecordSet = 0
        Else
            lastRecordSet = (currentPage - 1) * recordsPerPage
        End If
        lblPageNum.Text = "Page " + currentPage.ToString + " of " + numOfPagesToCreate.ToString
        loadExportGrid(ds)
        stillLoading = False
        thePopup.Close()
        UltraPanel2.Enabled = True
        UltraPanel3.Enabled = True
        FlowLayoutPanel1.Enabled = True

    End Sub

    ''' <summary>
    ''' Sets Export this property and each matching Export this assessment to True on every row of
    ''' ds, not only on the visible page.
    ''' </summary>
    Private Sub bcgWorker5_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bcgWorker5.DoWork
        For Each item As DataRow In ds.Tables(0).Rows
            ' DBNull reads as an empty string, so never-set flags are caught along with False.
            If item("Export this property").ToString = "False" Or item("Export this property").ToString = "" Then
                item("Export this property") = True
            End If
            For Each item2 As DataRow In ds.Tables(1).Rows
                If item("propertyID").ToString = item2("propertyID").ToString Then
                    If item2("Export this assessment").ToString = "False" Or item2("Export this assessment").ToString = "" Then
                        item2("Export this assessment") = True
                    End If
                End If
            Next
        Next


    End Sub

    ''' <summary>
    ''' Ticks the controls on the visible page after the data change; other pages pick up the flags
    ''' from ds when loaded.
    ''' </summary>
    Private Sub bcgWorker5_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bcgWorker5.RunWorkerCompleted
        Dim o As Object
        For Each o In Me.FlowLayoutPanel1.Controls
            If o.GetType().Name = "ucExportView" Then
                Dim TempC As ucExportView
                TempC = o
                TempC.CheckAll()
            End If
        Next
        checkAllChecked = True
        thePopup.Close()
        UltraPanel2.Enabled = True
        UltraPanel3.Enabled = True
        FlowLayoutPanel1.Enabled = True

    End Sub

    ''' <summary>
    ''' Sets every property and assessment flag in ds to False.
    ''' </summary>
    Private Sub bcgWorker6_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bcgWorker6.DoWork
        For Each item As DataRow In ds.Tables(0).Rows
            item("Export this property") = False
            For Each item2 As DataRow In ds.Tables(1).Rows
                If item("propertyID") = item2("propertyID") Then
                    item2("Export this assessment") = False
                End If
            Next
        Next
    End Sub

    Private Sub bcgWorker6_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bcgWorker6.RunWorkerCompleted
        Dim o As Object
        For Each o In Me.FlowLayoutPanel1.Controls
            If o.GetType().Name = "ucExportView" Then
                Dim TempC As ucExportView
                TempC = o
                TempC.UnCheckAll()
            End If
        Next
        checkAllChecked = False
        thePopup.Close()
        UltraPanel2.Enabled = True
        UltraPanel3.Enabled = True
        FlowLayoutPanel1.Enabled = True

    End Sub

    ''' <summary>
    ''' ExportData reads only ds, so without this pass ticks made on the visible page would be
    ''' missed.
    ''' </summary>
    Private Sub bcgWorker7_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bcgWorker7.DoWork
        'First need to go from userControl to ds temporarily for immediate check mark problem to prevent duplicates in folder.
        updateDatasetFromUserControls()

    End Sub
    ''' <summary>
    ''' Asks for a parent folder and exports into an SDE Assessments subfolder of it. A chosen path
    ''' that already contains SDE Assessments is refused with a message. Cancelling the dialog
    ''' closes the form.
    ''' </summary>
    Private Sub bcgWorker7_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bcgWorker7.RunWorkerCompleted
        thePopup.Close()
        Dim createDir As Boolean = True
        Dim counter As Integer = 0

        If FolderBrowserDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then


            SelectedPath = FolderBrowserDialog1.SelectedPath
            If SelectedPath.Contains("SDE Assessments") Then
                Dim ptf As Point = New Point(0, 0)
                Dim ptf1 As Point = Me.PointToScreen(ptf)

                Dim centerX1 As Integer = ptf1.X + (Me.Width / 2) - 150
                Dim centerY1 As Integer = ptf1.Y + (Me.Height / 2) - 150

                Dim newpoint1 = New Point(centerX1, centerY1)

                theMessage = New frmMessage
                theMessage.BannerText = "Export SDE Records"
                theMessage.theMessage = "Please select another directory."
                theMessage.ShowDialog()
                theMessage.Location = newpoint1
                createDir = False
                UltraPanel2.Enabled = True
                UltraPanel3.Enabled = True
                FlowLayoutPanel1.Enabled = True
            ElseIf IO.Directory.Exists(SelectedPath & "\SDE Assessments") Then
                counter = 1
                Dim keepGoing As Boolean = False
                While (keepGoing <> True)
                    If IO.Directory.Exists(SelectedPath & "\SDE Assessments_" & counter) = False Then
                        keepGoing = True
                    Else
                        counter = counter + 1
                    End If
                End While
            End If


        Else
            Me.Close()
            Exit Sub
        End If


        If counter > 0 Then
            SelectedPath = SelectedPath & "\SDE Assessments_" & counter
        Else
            SelectedPath = SelectedPath & "\SDE Assessments"
        End If
        ' Only an accepted folder is created and passed to bcgWorker2.
        If createDir Then
            IO.Directory.CreateDirectory(SelectedPath)

            If bcgWorker2.IsBusy = True Then
                bcgWorker2.CancelAsync()
                MsgBox("Please try again ...", MsgBoxStyle.Information, "Property Preview")
                Exit Sub
            End If

            Dim ptf As Point = New Point(0, 0)
            Dim ptf1 As Point = Me.PointToScreen(ptf)

            Dim centerX1 As Integer = ptf1.X + (Me.Width / 2) - 150
            Dim centerY1 As Integer = ptf1.Y + (Me.Height / 2) - 150

            Dim newpoint1 = New Point(centerX1, centerY1)
            ' thePopup1 is kept separate from thePopup, and BackgroundWorker2_RunWorkerCompleted
            ' closes this one.
            thePopup1 = New frmProcessing
            thePopup1.BannerText = "Writing Files..."
            thePopup1.Show()
            thePopup1.Location = newpoint1

            bcgWorker2.RunWorkerAsync()
        End If

    End Sub

    ''' <summary>
    ''' Same wheel handling as cbMaxDamaged_MouseWheel.
    ''' </summary>
    Public Sub cbStructureType_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbStructureType.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim mWheel As System.Windows.Forms.HandledMouseEventArgs
        mWheel = m
        mWheel.Handled = True
    End Sub
End Class
