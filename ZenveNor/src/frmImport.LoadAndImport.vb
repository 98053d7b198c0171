' Loads exported property and assessment data from a chosen folder, shows it one page at a time
' for the user to pick what to import, and starts the import on background workers. Choosing a
' folder reads SummaryData.xml into a new dataset and starts bcgWorker behind a popup.
' loadImportGrid fills the flow panel for the current page from a two-table dataset, reusing the
' ten views created at load. The import button sizes the shared progress values from ds and starts
' bcgWorker1. ImportAssessments walks ds.Tables(1) to create or overwrite assessments and ticks
' the shared progress counters.
Option Explicit On
Imports System.Data
Imports System.Data.OleDb
Imports BELMETEC
Imports Microsoft.ApplicationBlocks.ExceptionManagement

Partial Public Class frmImport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared, so one set of progress values exists for all instances of the form; btnImport_Click
    ''' sizes maxProgressValue and onePercentValue, and ImportAssessments counts rows in
    ''' incrementProgress and raises incrementProgressValue when the count reaches onePercentValue.
    ''' </summary>
    Public Shared incrementProgress As Integer = 0
    Public Shared incrementProgressValue As Boolean = False
    Public Shared minProgressValue As Integer = 0
    Public Shared maxProgressValue As Integer = 0
    Public Shared onePercentValue As Double = 0
    Public Shared inProgress As Boolean = True

    Private Sub frmImport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        lnkPrev.Enabled = False
        lnkNext.Enabled = False
        cbOverwriteAll.Enabled = False

        ' These ten views are created once and reused by loadImportGrid, which hands them out by
        ' position on the page, so one page holds at most ten properties.
        uc1 = New ucPropertyView()
        uc2 = New ucPropertyView()
        uc3 = New ucPropertyView()
        uc4 = New ucPropertyView()
        uc5 = New ucPropertyView()
        uc6 = New ucPropertyView()
        uc7 = New ucPropertyView()
        uc8 = New ucPropertyView()
        uc9 = New ucPropertyView()
        uc10 = New ucPropertyView()

        ugRecords.Visible = False
        UltraPanel1.Visible = False
        Panel1.Visible = False
        btnCheck.Visible = False
        btnUncheck.Visible = False
        btExpandCollapse.Visible = False
        btnImport.Visible = False


        ' If either count fails, the exception is ignored and the fields keep their previous
        ' values, so the form still opens.
        Try
            propCountBeforeImport = CInt(BELMETEC.CALMEVIO.BELMETEC.Utilities.getTotalPropertyCount())
            assessCountBeforeImport = CInt(BELMETEC.CALMEVIO.BELMETEC.Utilities.getTotalAssessmentCount())
        Catch ex As Exception

        End Try

        ' Two separate datasets with the same layout, both built by CreateDeletionDataSet.
        importDeletes = CreateDeletionDataSet()
        doDeletes = CreateDeletionDataSet()

    End Sub

    Private Sub btnSelectFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFile.Click

        ' Only the OK branch below copies the chosen path into selPath.
        selectedPath = FolderBrowserDialog1.SelectedPath

        If (FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then

            selectedPath = FolderBrowserDialog1.SelectedPath
            selPath = selectedPath

            If selectedPath <> "" Then

                ' A fresh dataset is built on each selection, because ReadXml into an existing
                ' dataset would add the new rows to those from an earlier folder.
                SummaryDataSet = CreateSummaryDataSet()

                Try
                    ' A missing or unreadable SummaryData.xml throws into the Catch below, which
                    ' tells the user that no SDE data was found in the folder.
                    SummaryDataSet.ReadXml(selectedPath & "\SummaryData.xml")



                    ' RunWorkerAsync on a busy BackgroundWorker throws, so a busy worker is only
                    ' asked to cancel and the user must click again.
                    If bcgWorker.IsBusy Then
                        bcgWorker.CancelAsync()

                        theMessage = New frmMessage()
                        theMessage.BannerText = "Reading and Resolving Data..."
                        theMessage.theMessage = "Please try again..."
                        theMessage.ShowDialog()

                    Else


                        ' Centres on the parent form, then moves 150 pixels left and up; e.g.
                        ' parent at screen (100,50), 800 by 600, gives (350,200).
                        Dim p As Point = Me.ParentForm.PointToScreen(New Point(0, 0))
                        Dim x As Integer = p.X + Me.ParentForm.Width / 2 - 150
                        Dim y As Integer = p.Y + Me.ParentForm.Height / 2 - 150
                        Dim location As New Point(x, y)

                        'pop up progress bar
                        popup.BannerText = "Reading and Resolving Data..."
                        popup.Show()
                        popup.Location = location
                        bcgWorker.RunWorkerAsync()
                    End If
                Catch ex As Exception
                    ' The exception is published with form name, time, stack trace and source
                    ' before the user sees the message.
                    Dim additionalInfo As New Specialized.NameValueCollection
                    additionalInfo.Add("Form Name", Me.Name)
                    additionalInfo.Add("Date / Time", CStr(Now()))
                    additionalInfo.Add("Stack Trace", ex.StackTrace)
                    additionalInfo.Add("The Source", ex.Source)
                    ErrorWriter.Publish(ex, additionalInfo)
                    theMessage = New frmMessage()
                    theMessage.BannerText = "Import SDE Data"
                    theMessage.theMessage = "No SDE data was found in the directory you selected. Make sure you have selected the directory, not an individual property."
                    theMessage.ShowDialog()
                End Try

            End If

        End If

    End Sub

    ''' <summary>
    ''' Builds each property view on the current page from Tables(0) of the given dataset and
    ''' attaches that property's rows from Tables(1) as an assessment table.
    ''' </summary>
    Public Sub loadImportGrid(ByVal PropertyAndAssessmentDataSet As System.Data.DataSet)

        FlowLayoutPanel1.Controls.Clear()
        GC.Collect()

        Dim first = New ucPropertyView()
        Dim currenPanel As Integer = 0
        Dim count As Integer = 1
        Dim count2 As Integer = 1

        first.PropertyAndAssessmentDataSet = PropertyAndAssessmentDataSet

        Try
            For Each row As DataRow In PropertyAndAssessmentDataSet.Tables(0).Rows

                ' Only rows whose index lies in [lastRecordSet, currentPage * recordsPerPage) are
                ' shown; e.g. lastRecordSet 10, currentPage 2, recordsPerPage 10 shows rows 10 to
                ' 19.
                If PropertyAndAssessmentDataSet.Tables(0).Rows.IndexOf(row) < currentPage * recordsPerPage And PropertyAndAssessmentDataSet.Tables(0).Rows.IndexOf(row) >= lastRecordSet Then
                    Dim newView As ucPropertyView

                    ' count rises only for rows shown on this page, so the first shown row always
                    ' gets uc1.
                    Select Case count
                        Case 1
                            newView = uc1
                        Case 2
                            newView = uc2
                        Case 3
                            newView = uc3
                        Case 4
                            newView = uc4
                        Case 5
                            newView = uc5
                        Case 6
                            newView = uc6
                        Case 7
                            newView = uc7
                        Case 8
                            newView = uc8
                        Case 9
                            newView = uc9
                        Case 10
                            newView = uc10
                    End Select

                    ' Fields are read partly by name and partly by position (1, 2, 3, 4, 5, 6, 8),
                    ' so the column order of Tables(0) must match; a DBNull in a CType conversion
                    ' throws and ends the loop.
                    newView.PropertyID = CStr(row("PropertyID"))
                    newView.allowImportProperty = CType(row("AllowImportProp"), Boolean)
                    newView.importProperty = CType(row("Import Property"), Boolean)
                    newView.overwriteProperty = CType(row("OverwriteProp"), Boolean)
                    newView.streetAddress = row.ItemArray(2).ToString
                    newView.fileReference = row.ItemArray(3).ToString
                    newView.recordOfDateExisting = row.ItemArray(5).ToString
                    newView.dateOfLastMod = row.ItemArray(6).ToString
                    newView.showOverwriteProperty = row.ItemArray(8).ToString

                    'checkbox logic
                    If CType(row.ItemArray(4), Boolean) = True Then
                        ' When column 4 is True, the user may toggle the import box, which starts
                        ' from column 1, and the overwrite box is locked.
                        newView.cbImportProperty.AutoCheck = True
                        newView.cbOverwriteProperty.AutoCheck = False
                        ' An empty value or "False" leaves the box unchecked; any other text
                        ' checks it.
                        If row.ItemArray(1).ToString = "" Or row.ItemArray(1).ToString = "False" Then
                            newView.cbImportProperty.Checked = False
                        Else
                            newView.cbImportProperty.Checked = True
                        End If

                    Else
                        ' Otherwise only the overwrite box is clickable, and it starts from column
                        ' 8.
                        newView.cbImportProperty.AutoCheck = False
                        newView.cbOverwriteProperty.AutoCheck = True
                        If row.ItemArray(8).ToString = "" Or row.ItemArray(8).ToString = "False" Then
                            newView.cbOverwriteProperty.Checked = False
                        Else
                            newView.cbOverwriteProperty.Checked = True
                        End If
                    End If

                    newView.lblPropertyAddress.Text = row.ItemArray(2).ToString
                    newView.lblDateOfExisitingRecord.Text = row.ItemArray(5).ToString
                    newView.lblDateOfIncomingRecord.Text = row.ItemArray(6).ToString

                    ' Columns added by name only are String columns, so the True and False values
                    ' stored below are kept as text.
                    Dim dtNew As New DataTable
                    dtNew.Columns.Add("Import Assessment")
                    dtNew.Columns.Add("Inspector")
                    dtNew.Columns.Add("Date of Damaged")
                    dtNew.Columns.Add("Cause of Damage")
                    dtNew.Columns.Add("Date of Assessment")
                    dtNew.Columns.Add("Percent Damaged")
                    dtNew.Columns.Add("Date Of Last Modification")
                    dtNew.Columns.Add("Overwrite Assessment")
                    dtNew.Columns.Add("AssessmentID")
                    dtNew.Columns.Add("APropertyID")
                    dtNew.Columns.Add("ShowAssessmentOverwrite")
                    dtNew.Columns.Add("FileReferenceA")

                    ' Every property scans all of Tables(1), so the work grows with the rows on
                    ' the page times all assessment rows.
                    For Each row2 As DataRow In PropertyAndAssessmentDataSet.Tables(1).Rows

                        ' The first column of each table holds the property key; the Object values
                        ' are compared late-bound.
                        If row2(0) = row(0) Then
                            Dim dr As DataRow = dtNew.NewRow()
                            dr("APropertyID") = row2(0)
                            dr("AssessmentID") = row2(1)
                            dr("Inspector") = row2(3)
                            dr("Date of Damaged") = row2(4)
                            dr("Cause of Damage") = row2(5)
                            dr("Date of Assessment") = row2(6)
                            dr("Percent Damaged") = row2(7)
                            dr("Date Of Last Modification") = row2(9)
                            dr("Overwrite Assessment") = row2(12)
                            dr("ShowAssessmentOverwrite") = row2(11)
                            dr("FileReferenceA") = row2(10)

                            ' An empty value or "False" becomes False; anything else becomes True.
                            If row2(2).ToString = "" Or row2(2).ToString = "False" Then
                                dr("Import Assessment") = False
                            Else
                                dr("Import Assessment") = True
                            End If

                            ' When column 11 is True the overwrite flag is recomputed from column
                            ' 12 as True or False; otherwise it keeps the raw column 12 value set
                            ' above.
                            If row2(11) = True Then
                                dr("Overwrite Assessment") = False
                                If row2(12).ToString = "" Or row2(12).ToString = "False" Then
                                    dr("Overwrite Assessment") = False
                                Else
                                    dr("Overwrite Assessment") = True
                                End If
                            End If

                            dtNew.Rows.Add(dr)
                        End If

                    Next

                    ' The view gets its assessments before it joins the panel.
                    newView.loadAssessments(dtNew)
                    FlowLayoutPanel1.Controls.Add(newView)
                    count += 1

                End If

                count2 += 1

            Next

        Catch ex As Exception
            ' One failing row stops the rest of the page; views already added stay in the panel.
            Dim additionalInfo As New Specialized.NameValueCollection
            additionalInfo.Add("Form Name", Me.Name)
            additionalInfo.Add("Date / Time", CStr(Now()))
            additionalInfo.Add("Stack Trace", ex.StackTrace)
            additionalInfo.Add("The Source", ex.Source)
            ErrorWriter.Publish(ex, additionalInfo)
            theMessage = New frmMessage()
            theMessage.BannerText = "Import SDE Data"
            theMessage.theMessage = "Some records could not be displayed."
            theMessage.ShowDialog()
        End Try

    End Sub

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click

        Panel1.Enabled = False
        UltraPanel1.Enabled = False
        FlowLayoutPanel1.Enabled = False

        ' The result is converted to Integer; e.g. 100 property rows give 195 and a one-percent
        ' step of Round(1.95) = 2.
        maxProgressValue = (ds.Tables(0).Rows.Count) * 1.95
        onePercentValue = Math.Round(maxProgressValue * 0.01)

        ' The panels stay disabled in this branch as well, since they are disabled above before
        ' the busy check.
        If bcgWorker1.IsBusy Then
            bcgWorker1.CancelAsync()

            theMessage = New frmMessage()
            theMessage.BannerText = "Import SDE Data"
            theMessage.theMessage = "Please try again..."
            theMessage.ShowDialog()

        Else


            Dim p As Point = Me.ParentForm.PointToScreen(New Point(0, 0))
            Dim x As Integer = p.X + Me.ParentForm.Width / 2 - 150
            Dim y As Integer = p.Y + Me.ParentForm.Height / 2 - 150
            Dim location As New Point(x, y)

            popup1.BannerText = "Importing SDE data..."
            popup1.Show()
            popup1.Location = location
            bcgWorker1.RunWorkerAsync()
        End If

    End Sub

    ''' <summary>
    ''' Same start as btnImport_Click, but it does not disable the panels, recompute the progress
    ''' values or call popup1.Show, so it runs with whatever progress values were last set.
    ''' </summary>
    Public Sub doImport()
        If bcgWorker1.IsBusy Then
            bcgWorker1.CancelAsync()

            theMessage = New frmMessage()
            theMessage.BannerText = "Import SDE Data"
            theMessage.theMessage = "Please try again..."
            theMessage.ShowDialog()

        Else

            Dim p As Point = Me.ParentForm.PointToScreen(New Point(0, 0))
            Dim x As Integer = p.X + Me.ParentForm.Width / 2 - 150
            Dim y As Integer = p.Y + Me.ParentForm.Height / 2 - 150
            Dim location As New Point(x, y)

            popup1.BannerText = "Importing SDE data..."
            popup1.Location = location
            bcgWorker1.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Each assessment row is handled independently: any exception from CreateAssessment is
    ''' swallowed and the loop continues, so one bad row never stops the others.
    ''' </summary>
    Private Sub ImportAssessments()

        For Each row As DataRow In ds.Tables(1).Rows


            ' Import wins over overwrite, so a row flagged for both is created only as a new
            ' assessment. CreateAssessment logs and shows its own failures, so the loop goes on to
            ' the next row.
            If row.Item("Import Assessment") = True Then
                Try
                    CreateAssessment(row, "New")
                Catch ex As Exception

                End Try
            ElseIf row.Item("Overwrite Assessment") = True Then
                ' The overwrite is counted before it is tried, so a failed overwrite still adds to
                ' numOfAssessOverwrites.
                importedOverwrites = True
                numOfAssessOverwrites += 1
                Try
                    CreateAssessment(row, "Overwrite")
                Catch ex As Exception

                End Try
            End If

            ' With onePercentValue 2, incrementProgress runs 1, 2, then on the third row equals 2,
            ' raises the flag and restarts at 1, so the flag is raised on rows 3, 5, 7 and so on.
            If incrementProgress = onePercentValue Then
                incrementProgressValue = True
                incrementProgress = 0
            End If

            incrementProgress += 1

        Next


    End Sub

End Class
