' Drives the import screen of this form in two background passes. The first pass (bcgWorker)
' checks each incoming property and assessment row against the database and marks it as new or
' already present. Its completion handler then builds a two-band grid, sets up paging and reveals
' the import controls. The second pass (bcgWorker1) loads custom fields from XML, imports
' properties and assessments, and deletes listed properties on server databases; its completion
' handler reports counts and closes the form. The steps share form-level state: SummaryDataSet,
' showOverwriteAll, ds, importDeletes, doDeletes, the progress fields and the before/after record
' counts.
Imports System.IO
Imports System.Xml
Imports BELMETEC.CALMEVIO.BELMETEC
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports Microsoft.ApplicationBlocks.ExceptionManagement
Imports Infragistics.Win.UltraWinGrid
Imports System.ComponentModel
Imports Infragistics.Win

Partial Public Class frmImport
    Inherits System.Windows.Forms.Form


#Region "Resolve Import Function"

    'the purpose of this function is to test all of the records to find out which records
    'already exist in the database and which are new.  It cannot completely delete records
    'because they could be used by other users on the server.  So the Resolve code is 
    'very important.

    Private Function ResolveImport() As DataSet

        ' Reset here and set True as soon as any property or assessment already exists; the
        ' completion handler uses it to enable the Overwrite All checkbox.
        showOverwriteAll = False

        ' Table 0 of SummaryDataSet holds the incoming property rows, looked up one at a time by
        ' PropertyID.
        For Each aRow As DataRow In SummaryDataSet.Tables(0).Rows

            Dim aProperty As New TheProperty
            ' The new instance is replaced by the lookup result, and a missing record is detected
            ' by a Nothing ThePropertyID rather than a Nothing object.
            aProperty = TheProperty.getTheProperty(aRow.Item("PropertyID"))

            ' New property: the Import box is allowed and the Overwrite box is flagged as not
            ' needed, with both boxes starting unticked.
            If aProperty.ThePropertyID Is Nothing Then
                aRow.Item("AllowImportProp") = True
                aRow.Item("ShowOverwriteProp") = False
                ' The stored date is replaced by display text in "short date @ short time" form,
                ' so anything reading this column afterwards sees a string.
                aRow.Item("DateOfLastModification") = CDate(aRow.Item("DateOfLastModification")).ToShortDateString & " @ " & CDate(aRow.Item("DateOfLastModification")).ToShortTimeString
                aRow.Item("RecordDateExisting") = "N/A"
                aRow.Item("Import Property") = False
                aRow.Item("OverwriteProp") = False
            Else
                ' Existing property: direct import is blocked and only overwrite is offered; the
                ' database record's modification date is shown beside the incoming one so the user
                ' can compare them.
                showOverwriteAll = True
                aRow.Item("RecordDateExisting") = "N/A"
                aRow.Item("AllowImportProp") = False
                aRow.Item("ShowOverwriteProp") = True
                aRow.Item("DateOfLastModification") = CDate(aRow.Item("DateOfLastModification")).ToShortDateString & " @ " & CDate(aRow.Item("DateOfLastModification")).ToShortTimeString
                aRow.Item("RecordDateExisting") = aProperty.DateOfModification.ToShortDateString & " @ " & aProperty.DateOfModification.ToShortTimeString
                aRow.Item("Import Property") = False
                aRow.Item("OverwriteProp") = False
            End If
        Next

        ' Table 1 holds assessment rows. There is no separate Allow flag here;
        ' ShowAssessmentOverwrite alone tells the grid which checkbox to enable.
        For Each theRow As DataRow In SummaryDataSet.Tables(1).Rows
            Dim aAssessment As New Assessment
            aAssessment = AssessmentDB.getAssessment(theRow.Item("AssessmentID"))
            If aAssessment.AssessmentID Is Nothing Then
                theRow.Item("ShowAssessmentOverwrite") = False
                theRow.Item("Overwrite Assessment") = False
                theRow.Item("Import Assessment") = False
                ' If the incoming value cannot be converted to a date, today's date (without a
                ' time) is shown instead so the row still displays.
                Try
                    theRow.Item("DateOfLastModification") = CDate(theRow.Item("DateOfLastModification")).ToShortDateString & " @ " & CDate(theRow.Item("DateOfLastModification")).ToShortTimeString
                Catch ex As Exception
                    theRow.Item("dateOfLastModification") = Today.ToShortDateString
                End Try

            Else
                showOverwriteAll = True
                theRow.Item("ShowAssessmentOverwrite") = True
                theRow.Item("Overwrite Assessment") = False
                theRow.Item("Import Assessment") = False
                Try
                    theRow.Item("DateOfLastModification") = CDate(theRow.Item("DateOfLastModification")).ToShortDateString & " @ " & CDate(theRow.Item("DateOfLastModification")).ToShortTimeString
                Catch ex As Exception
                    theRow.Item("dateOfLastModification") = Today.ToShortDateString
                End Try

                ' The same fallback applies to the date of the assessment already in the database.
                Try
                    theRow.Item("RecordDateExistingAss") = aAssessment.DateOfLastModification.ToShortDateString & " @ " & aAssessment.DateOfLastModification.ToShortTimeString
                Catch ex As Exception
                    theRow.Item("RecordDateExistingAss") = Today.ToShortDateString
                End Try

            End If
        Next

        ' The same SummaryDataSet instance is returned after being changed in place.
        Return SummaryDataSet

    End Function

#End Region

#Region "UltraGrid Initialize Row"

    ''' <summary>
    ''' Runs for each row as the grid binds. Band 0 holds properties and band 1 assessments,
    ''' matching the relation built in BackgroundWorker_DoWork.
    ''' </summary>
    Private Sub UltraGrid1_InitializeRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles ugRecords.InitializeRow

        If e.Row.Band.Index = 0 Then
            ' Only one of Import and Overwrite stays editable: an existing property
            ' (AllowImportProp False) keeps only Overwrite, and a new one keeps only Import.
            If e.Row.Cells("AllowImportProp").Value = False Then
                e.Row.Cells("Import Property").Activation = Activation.Disabled
                e.Row.ToolTipText = "This property already exists in the database. To import it, check the Overwrite box."

            Else

                e.Row.Cells("OverwriteProp").Activation = Activation.Disabled
            End If
            ' Descriptive columns are made read-only so that only the checkbox columns can be
            ' edited.
            e.Row.Cells("StreetAddress").Activation = Activation.Disabled
            e.Row.Cells("RecordDateExisting").Activation = Activation.Disabled
            e.Row.Cells("DateOfLastModification").Activation = Activation.Disabled
        Else

            ' Assessments use the inverse flag: ShowAssessmentOverwrite True means the record
            ' exists, so Import is locked.
            If e.Row.Cells("ShowAssessmentOverwrite").Value = True Then
                e.Row.Cells("Import Assessment").Activation = Activation.Disabled
                e.Row.ToolTipText = "This assessment already exists in the database. To import it, check the Overwrite box."

            Else

                e.Row.Cells("Overwrite Assessment").Activation = Activation.Disabled
            End If

            e.Row.Cells("Inspector").Activation = Activation.Disabled
            e.Row.Cells("DateOfDamage").Activation = Activation.Disabled
            e.Row.Cells("DateOfAssessment").Activation = Activation.Disabled
            e.Row.Cells("PercentDamaged").Activation = Activation.Disabled
            e.Row.Cells("RecordDateExistingAss").Activation = Activation.Disabled
            e.Row.Cells("DateOfLastModification").Activation = Activation.Disabled
            e.Row.Cells("CauseOfDamage").Activation = Activation.Disabled

        End If

    End Sub

#End Region

#Region "Background Worker for Summary"

    ''' <summary>
    ''' Runs on a worker thread. ResolveImport changes SummaryDataSet directly, so that data must
    ''' not be edited from the UI while this runs.
    ''' </summary>
    Private Sub BackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bcgWorker.DoWork

        Dim aHashTable As New Hashtable
        Dim theSummaryDataSet As New DataSet

        theSummaryDataSet = ResolveImport()

        ' With no property rows, TotalNumofPropertyRecords keeps its previous value; the
        ' completion handler divides it by recordsPerPage to count pages.
        If theSummaryDataSet.Tables(0).Rows.Count > 0 Then
            TotalNumofPropertyRecords = theSummaryDataSet.Tables(0).Rows.Count.ToString
        End If

        ' The views copy the tables, with properties sorted by street address and assessments kept
        ' in their order. ToTable gives new tables that are not in any DataSet, which lets them be
        ' added to theImportDS.
        Dim theView1 As New DataView(theSummaryDataSet.Tables(0), "", "StreetAddress Asc", DataViewRowState.CurrentRows)
        Dim theTable1 As DataTable = theView1.ToTable

        Dim theView2 As New DataView(theSummaryDataSet.Tables(1), "", "", DataViewRowState.CurrentRows)
        Dim theTable2 As DataTable = theView2.ToTable
        ' Clears the rows of the source tables; the copies made above keep theirs.
        theSummaryDataSet.Clear()

        Dim theImportDS As New DataSet
        theImportDS.Tables.Add(theTable1)
        theImportDS.Tables.Add(theTable2)

        ' Links the first column of the property table to the first column of the assessment
        ' table, which gives the grid its child band. The default constraints make the parent
        ' column unique, so duplicate parent keys or child rows without a parent make Add throw.
        Dim theDataRelation As New DataRelation("theRelation", theImportDS.Tables(0).Columns(0), theImportDS.Tables(1).Columns(0))
        theImportDS.Relations.Add(theDataRelation)

        ' The DataSet goes back to the UI thread in a Hashtable under "newDataSet".
        aHashTable("newDataSet") = theImportDS

        e.Result = aHashTable

    End Sub

    ''' <summary>
    ''' Runs on the UI thread. If DoWork threw, reading e.Result raises that error here.
    ''' </summary>
    Private Sub BackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bcgWorker.RunWorkerCompleted

        Dim aHashTable As Hashtable = e.Result

        If showOverwriteAll Then
            cbOverwriteAll.Enabled = True
        End If


        'used to set pages and page label
        currentPage = 1
        ' For example, 45 property records with recordsPerPage of 20 gives Ceiling(2.25) = 3
        ' pages; zero records are forced to one page so the label reads "Page 1 of 1".
        numOfPagesToCreate = CInt(Math.Ceiling(TotalNumofPropertyRecords / recordsPerPage))
        lastRecordSet = 0
        If numOfPagesToCreate = 0 Then
            numOfPagesToCreate = 1
        End If
        lblPageNum.Text = "Page " & currentPage.ToString & " of " & numOfPagesToCreate.ToString
        ' The Next link is enabled only when there is more than one page.
        If numOfPagesToCreate > 1 Then
            lnkNext.Enabled = True
        End If


        'set the ds from result
        ds = aHashTable("newDataSet")

        'send result to grid for display
        loadImportGrid(aHashTable("newDataSet"))
        ' The Hashtable holds the single entry added in DoWork, so the import controls appear
        ' whenever the worker returned a result.
        If aHashTable.Count > 0 Then
            UltraPanel1.Visible = True
            Panel1.Visible = True
            btnCheck.Visible = True
            btnUncheck.Visible = True
            btnImport.Visible = True
            btExpandCollapse.Visible = True
            btnSelectFile.Visible = False
        End If


        'set grid datasource and binding
        ugRecords.DataSource = aHashTable("newDataSet")
        ' Binding raises InitializeRow for each row, which locks the cells set up in
        ' ResolveImport.
        ugRecords.DataBind()

        ' Expands every property so its assessments are visible.
        ugRecords.Rows.ExpandAll(True)
        'hide unneeded columns on property band
        ugRecords.DisplayLayout.Bands(0).Columns("PropertyID").Hidden = True
        ugRecords.DisplayLayout.Bands(0).Columns("AllowImportProp").Hidden = True
        ugRecords.DisplayLayout.Bands(0).Columns("ShowOverwriteProp").Hidden = True
        ugRecords.DisplayLayout.Bands(0).Columns("StreetAddress").Header.Caption = "Street Address"
        ugRecords.DisplayLayout.Bands(0).Columns("FileReference").Hidden = True
        'hide unneeded columns on assessment band
        ugRecords.DisplayLayout.Bands(1).Columns("APropertyID").Hidden = True
        ugRecords.DisplayLayout.Bands(1).Columns("AssessmentID").Hidden = True
        ugRecords.DisplayLayout.Bands(1).Columns("ShowAssessmentOverwrite").Hidden = True
        ugRecords.DisplayLayout.Bands(1).Columns("FileReferenceA").Hidden = True

        ugRecords.DisplayLayout.Bands(0).Header.Appearance.TextHAlign = HAlign.Center
        ugRecords.DisplayLayout.Bands(0).Header.Appearance.TextVAlign = VAlign.Middle

        ugRecords.DisplayLayout.Override.WrapHeaderText = DefaultableBoolean.True

        ugRecords.DisplayLayout.Scrollbars = ScrollBars.Both

        ' Closes the progress popup stored in popup.
        popup.Close()

    End Sub

#End Region

#Region "Import Wizard"

    ''' <summary>
    ''' Import pass. updateDatasetFromUserControls runs first, before any record is written.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bcgWorker1.DoWork

        updateDatasetFromUserControls()

        ' Stays True for the whole pass; it is cleared together with the progress fields at the
        ' end.
        inProgress = True


        Try

            Dim modifierDS As New DataSet
            Dim bContinueImport As Boolean

            'read in the custom fields for import
            Try
                ' A missing or unreadable file is ignored. modifierDS then has no tables, so
                ' Tables(0) throws in the loop below, the outer Catch absorbs it and custom fields
                ' are skipped while properties and assessments still import.
                Using fs As New FileStream(selectedPath & "\CustomFieldData.xml", FileMode.Open)
                    modifierDS.ReadXml(fs)
                End Using
            Catch ex As Exception
            End Try

            Try
                ' importDeletes receives the IDs listed for deletion; if the file cannot be read
                ' it keeps its current contents.
                Using fs2 As New FileStream(selectedPath & "\DeletionData.xml", FileMode.Open)
                    importDeletes.ReadXml(fs2)
                End Using
            Catch ex As Exception

            End Try

            'import custom fields based on user selections
            For Each aRow As DataRow In modifierDS.Tables(0).Rows

                ' Columns are read by position: ID, field name, original database ID, default
                ' flag, unique flag and modification date.
                bContinueImport = True
                'create a custom field object to pass to the feature class save function
                Dim aCustomField As New CustomField
                aCustomField.CustomFieldID = aRow(0)
                aCustomField.CustomField = aRow(1)
                aCustomField.OriginalDatabaseID = aRow(2)
                aCustomField.IsDefault = aRow(3)
                aCustomField.IsUnique = aRow(4)
                aCustomField.DateOfLastMod = aRow(5)

                'check for acceptance of change
                bContinueImport = CheckCustomField(aCustomField)

                'if action has been accepted then import records as need be
                If bContinueImport = True Then


                    ' CFHash, keyed by the field's ID, chooses between adding a new field (value
                    ' "Add") and updating an existing one (any other value); importCustomCount
                    ' counts both cases.
                    If CFHash(aRow(0)) = "Add" Then
                        CustomField.AddCustomField(aCustomField.CustomFieldID, aCustomField.CustomField, aCustomField.OriginalDatabaseID, aCustomField.IsDefault, aCustomField.IsUnique)
                    Else
                        CustomField.updCustomField(aCustomField.CustomFieldID, aCustomField.CustomField, aCustomField.IsDefault, aCustomField.IsUnique)
                    End If
                    'add one to the count of totalfeatureclasses imported
                    importCustomCount = importCustomCount + 1
                End If
            Next

        Catch ex As Exception
        End Try

        ' Runs whether or not the custom-field block succeeded; server deletions come last, after
        ' all imports.
        ImportProperties()
        ImportAssessments()

        DeleteFromServer()

        ' Resets the progress state so the next pass starts from zero.
        incrementProgress = 0
        onePercentValue = 0
        maxProgressValue = 0

        inProgress = False
        incrementProgressValue = False

    End Sub

    ''' <summary>
    ''' Import counts come from the table totals: 120 properties now and 100 before gives 20. A
    ''' before-count of 0 uses the whole total. Overwrites do not change the totals, so they are
    ''' reported on separate lines.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bcgWorker1.RunWorkerCompleted

        Dim assessmentCount As Integer
        Dim propertyCount As Integer

        propertyCount = CInt(Utilities.getTotalPropertyCount())
        assessmentCount = CInt(Utilities.getTotalAssessmentCount())

        'get the total num of property records now and subtract from record count to get num imported
        If propCountBeforeImport = 0 Then
            importPropertyCount = propertyCount
        Else
            importPropertyCount = propertyCount - propCountBeforeImport
        End If

        'get the total num of assessment records now and subtract from record count to get num imported
        If assessCountBeforeImport = 0 Then
            importAssessmentCount = assessmentCount
        Else
            importAssessmentCount = assessmentCount - assessCountBeforeImport
        End If

        'close the progress form
        popup1.Close()

        'enable the buttons
        Panel1.Enabled = True
        ' Re-enables the panels so the form can be used again behind the summary dialog.
        UltraPanel1.Enabled = True
        FlowLayoutPanel1.Enabled = True

        'create a new form
        theMessage = New frmMessage

        ' The overwrite lines are added only when importedOverwrites is set.
        theMessage.BannerText = "Import Function Complete"
        'set the message
        If importedOverwrites Then
            theMessage.theMessage = "Import Summary" & vbNewLine & vbNewLine & "Custom Fields Imported : " & importCustomCount & vbNewLine & _
            "Properties Imported : " & importPropertyCount & vbNewLine & "Assessments Imported : " & importAssessmentCount & vbNewLine & _
            "Properties Overwritten : " & numOfPropOverwrites & vbNewLine & "Assessments Overwritten : " & numOfAssessOverwrites
        Else
            theMessage.theMessage = "Import Summary" & vbNewLine & vbNewLine & "Custom Fields Imported : " & importCustomCount & vbNewLine & _
            "Properties Imported : " & importPropertyCount & vbNewLine & "Assessments Imported : " & importAssessmentCount
        End If
        'display the dialog
        theMessage.ShowDialog()

        ' For a form shown modelessly, Close also disposes it, which raises frmImport_Disposed.
        Close()

    End Sub


#End Region

#Region "Button Click Events"

    ''' <summary>
    ''' Check All disables the panels and runs bcgWorker5 behind a progress popup. If that worker is
    ''' still busy, cancellation is requested and the user is asked to click again.
    ''' </summary>
    Private Sub btnCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheck.Click

        Panel1.Enabled = False
        UltraPanel1.Enabled = False
        FlowLayoutPanel1.Enabled = False
        If bcgWorker5.IsBusy Then
            bcgWorker5.CancelAsync()
            MsgBox("Please try again ...", MsgBoxStyle.Information, "Check All")
        Else
            Dim pt As Point = Me.ParentForm.PointToScreen(New Point(0, 0))
            ' Puts the popup's top-left corner 150 pixels left of and above the parent's centre: a
            ' parent at screen (100, 50) sized 1000×700 gives (450, 250).
            Dim x As Integer = CInt(pt.X + (Me.ParentForm.Width / 2) - (150))
            Dim y As Integer = CInt(pt.Y + (Me.ParentForm.Height / 2) - (150))
            Dim loc As New Point(x, y)

            ' A closed popup is disposed and cannot be shown again, so a fresh one is created.
            If thePopup.IsDisposed Then 'testing if already spawned window is closed
                thePopup = New frmProcessing
            End If
            thePopup.BannerText = "Applying Check Marks..."
            thePopup.Show()
            thePopup.Location = loc

            bcgWorker5.RunWorkerAsync()
        End If

    End Sub

    ''' <summary>
    ''' Same flow as Check All, using bcgWorker6 and its own banner text.
    ''' </summary>
    Private Sub btnUncheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUncheck.Click

        Panel1.Enabled = False
        UltraPanel1.Enabled = False
        FlowLayoutPanel1.Enabled = False
        If bcgWorker6.IsBusy Then
            bcgWorker6.CancelAsync()
            MsgBox("Please try again ...", MsgBoxStyle.Information, "UnCheck All")
        Else
            Dim pt As Point = Me.ParentForm.PointToScreen(New Point(0, 0))
            Dim x As Integer = CInt(pt.X + (Me.ParentForm.Width / 2) - (150))
            Dim y As Integer = CInt(pt.Y + (Me.ParentForm.Height / 2) - (150))
            Dim loc As New Point(x, y)

            If thePopup.IsDisposed Then 'testing if already spawned window is closed
                thePopup = New frmProcessing
            End If
            thePopup.BannerText = "Removing Check Marks..."
            thePopup.Show()
            thePopup.Location = loc

            bcgWorker6.RunWorkerAsync()
        End If

    End Sub

#End Region

#Region "Form Disposed"

    Private Sub frmImport_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

        ' Called after this form is disposed, including after the import completes.
        frmMDIParent.loadStatusBar()

    End Sub

#End Region

#Region "Form Closing"

    Private Sub frmImport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

#End Region

#Region "UltraGrid Cell Change"

    ''' <summary>
    ''' Ticking the third column of an assessment row also selects its parent property. A new
    ''' property gets its Import box (cell 1) ticked directly, and an existing one prompts whether
    ''' to overwrite and stores the answer in OverwriteProp.
    ''' </summary>
    Private Sub ugRecords_CellChange(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles ugRecords.CellChange

        Dim theCaption As String

        If e.Cell.Row.Band.Index = 1 Then
            If e.Cell.Column.Index = 2 Then
                ' Compares the cell's text, so the check uses the value as displayed during the
                ' edit.
                If e.Cell.Text = "True" Then
                    theCaption = e.Cell.Row.Cells("APropertyID").Value
                    ' Scans every property row for the one whose PropertyID equals the
                    ' assessment's APropertyID.
                    For Each aRow As Infragistics.Win.UltraWinGrid.UltraGridRow In ugRecords.DisplayLayout.Bands(0).GetRowEnumerator(GridRowType.DataRow)
                        If aRow.Cells("PropertyID").Value = theCaption Then
                            If aRow.Cells("AllowImportProp").Value = True Then
                                aRow.Cells(1).Value = True
                            Else
                                theConfirm = New frmConfirm
                                theConfirm.BannerText = "Import SDE Data"
                                theConfirm.bt1Text = "Yes"
                                theConfirm.bt2Text = "No"
                                theConfirm.theQuestion = "Do you want to overwrite the existing Property Data for this Assessment?"
                                Dim pt As Point = Me.ParentForm.PointToScreen(New Point(0, 0))
                                Dim x As Integer = CInt(pt.X + (Me.ParentForm.Width / 2) - (150))
                                Dim y As Integer = CInt(pt.Y + (Me.ParentForm.Height / 2) - (150))
                                Dim loc As New Point(x, y)
                                theConfirm.StartPosition = FormStartPosition.Manual
                                theConfirm.Location = loc
                                theConfirm.ShowDialog()
                                ' The dialog's theResult is written as is, so answering No leaves
                                ' OverwriteProp unticked.
                                aRow.Cells("OverwriteProp").Value = theConfirm.theResult
                            End If
                        End If
                    Next
                End If
            End If
        End If

    End Sub


#End Region

#Region "Create DataSet for Deleting Records"

    ''' <summary>
    ''' Builds an empty one-table DataSet with a string PropertyID column; CheckForDeletion and
    ''' DeleteFromServer read Tables(0) and column 0, which matches this layout.
    ''' </summary>
    Public Function CreateDeletionDataSet() As DataSet
        Dim theDataSet As New DataSet
        Dim theTable As New DataTable
        theTable.TableName = "PropertyIDTable"
        Dim theColumn As New DataColumn
        theColumn.DataType = Type.GetType("System.String")
        theColumn.ColumnName = "PropertyID"
        theTable.Columns.Add(theColumn)
        theDataSet.Tables.Add(theTable)

        Return theDataSet

    End Function

#End Region

#Region "Check List for Deletion"

    ''' <summary>
    ''' Copies PropertyID into doDeletes only when importDeletes lists it. The scan stops at the
    ''' first match, but calling this twice with one ID adds two rows.
    ''' </summary>
    Private Sub CheckForDeletion(ByVal PropertyID As String)


        Dim foundKey As Boolean = False
        For Each aRow As DataRow In importDeletes.Tables(0).Rows
            If aRow(0).ToString = PropertyID Then
                foundKey = True
                Exit For
            End If
        Next

        If foundKey Then
            Dim aRow1 As DataRow
            aRow1 = doDeletes.Tables(0).NewRow()
            aRow1(0) = PropertyID
            doDeletes.Tables(0).Rows.Add(aRow1)
        End If



    End Sub

#End Region

#Region "Delete Objects from SDE"

    ''' <summary>
    ''' Works through every row of doDeletes, using column 0 as the property ID.
    ''' </summary>
    Private Sub DeleteFromServer()

        Dim failedDeletes As Integer = 0
        Try
            ' Deletion happens only for server databases. A failed ID is counted and the loop
            ' moves on to the next one.
            If DataBaseType = "Server" Then
                For Each theRow As DataRow In doDeletes.Tables(0).Rows
                    Try
                        ThePropertyDB.deletePropertyFromServer(theRow.Item(0))
                    Catch ex As Exception
                        failedDeletes = failedDeletes + 1
                    End Try
                Next
            End If

        Catch ex As Exception
        End Try

        ' The message appears only when at least one delete failed; success is silent.
        If failedDeletes > 0 Then
            MsgBox(failedDeletes.ToString & " record(s) could not be deleted from the server.", MsgBoxStyle.Exclamation, "Import")
        End If

    End Sub

#End Region

#Region "Expand/Collapse Click"

    Private Sub btExpandCollapse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btExpandCollapse.Click

        ' Controls are matched by type name, so other controls in the panel are skipped.
        For Each theControl In FlowLayoutPanel1.Controls

            If theControl.GetType.Name = "ucPropertyView" Then
                Dim theProperty As ucPropertyView = theControl
                theProperty.ExpandCollapse()
            End If
        Next

    End Sub

#End Region

#Region "Build the Property Preview View ( 'Wheel' )"

    Private Sub FlowLayoutPanel1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FlowLayoutPanel1.SizeChanged

        ' Keeps each preview control 10 pixels narrower than the panel: a panel 800 wide gives
        ' controls 790 wide.
        For Each theControl In FlowLayoutPanel1.Controls

            If theControl.GetType.Name = "ucPropertyView" Then
                Dim theProperty As ucPropertyView = theControl
                theProperty.Width = FlowLayoutPanel1.Width - 10
            End If
        Next

    End Sub

#End Region

#Region "Page Navigation"

    ''' <summary>
    ''' Previous page runs bcgWorker4 and sets stillLoading first. Next page uses bcgWorker3 and
    ''' does not set that flag.
    ''' </summary>
    Private Sub lnkPrev_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPrev.LinkClicked
        Panel1.Enabled = False
        FlowLayoutPanel1.Enabled = False
        If bcgWorker4.IsBusy Then
            bcgWorker4.CancelAsync()
            MsgBox("Please try again ...", MsgBoxStyle.Information, "Page Navigation")
        Else
            Dim pt As Point = Me.ParentForm.PointToScreen(New Point(0, 0))
            Dim x As Integer = CInt(pt.X + (Me.ParentForm.Width / 2) - (150))
            Dim y As Integer = CInt(pt.Y + (Me.ParentForm.Height / 2) - (150))
            Dim loc As New Point(x, y)

            If thePopup.IsDisposed Then 'testing if already spawned window is closed
                thePopup = New frmProcessing
            End If
            stillLoading = True
            thePopup.Show()
            thePopup.Location = loc
            bcgWorker4.RunWorkerAsync()
        End If

    End Sub

    ''' <summary>
    ''' Same flow as Previous, using bcgWorker3; neither link changes currentPage itself.
    ''' </summary>
    Private Sub lnkNext_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkNext.LinkClicked
        Panel1.Enabled = False
        FlowLayoutPanel1.Enabled = False
        If bcgWorker3.IsBusy Then
            bcgWorker3.CancelAsync()
            MsgBox("Please try again ...", MsgBoxStyle.Information, "Page Navigation")
        Else
            Dim pt As Point = Me.ParentForm.PointToScreen(New Point(0, 0))
            Dim x As Integer = CInt(pt.X + (Me.ParentForm.Width / 2) - (150))
            Dim y As Integer = CInt(pt.Y + (Me.ParentForm.Height / 2) - (150))
            Dim loc As New Point(x, y)

            If thePopup.IsDisposed Then 'testing if already spawned window is closed
                thePopup = New frmProcessing
            End If
            thePopup.Show()
            thePopup.Location = loc
            bcgWorker3.RunWorkerAsync()
        End If

    End Sub

#End Region

End Class
