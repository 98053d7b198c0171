' Serves as the main menu window of an MDI application. It shows property and assessment totals
' taken from the parent window, fills the search and custom-field dropdowns, and opens other child
' forms from the toolbar, the explorer bar and buttons. Its largest job is the georeferenced
' export: btGeoRef_Click disables the form, shows a processing popup and starts bcgWorker1. DoWork
' builds a KML document with one placemark per property, stages icons and photos in a temp folder
' and zips that folder to the desktop. RunWorkerCompleted closes the popup, reports the result and
' replaces this form with a fresh instance.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.Collections.Specialized
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports Infragistics.Documents.Excel
Imports BELMETEC

Public Class frmMainMenu
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Reused for every modal notice this form shows; each use assigns a new frmMessage before
    ''' setting its banner and text.
    ''' </summary>
    Dim theMessage As frmMessage
    ''' <summary>
    ''' Set on the UI thread just before the worker starts, and read inside DoWork to choose between
    ''' "Server" and "Local" lookups.
    ''' </summary>
    Public theDataBaseType As String
    ''' <summary>
    ''' Created in btGeoRef_Click and closed in BackgroundWorker1_RunWorkerCompleted, so the
    ''' completion handler depends on the click handler having run first.
    ''' </summary>
    Private popup As frmProcessing
    Private thePoint As New Point
    ''' <summary>
    ''' Base name for the export archive: a fixed prefix plus the current short date with slashes
    ''' replaced by underscores, so the name holds no path separators. CheckFileName later appends
    ''' ".kmz" and, when needed, a numeric suffix.
    ''' </summary>
    Private FileName As String = "SDESpatialData_" + Now.ToShortDateString.Replace("/", "_")
    Private dataBaseType As CALMEVIO.BELMETEC.DataBaseInfo = New CALMEVIO.BELMETEC.DataBaseInfo()
    ''' <summary>
    ''' Handlers of ShowHelp receive a document key and a page.
    ''' </summary>
    Public Delegate Sub delShowHelp(ByVal theDoc As String, ByVal thePage As String)
    Public Event ShowHelp As delShowHelp

    ''' <summary>
    ''' Counts are loaded before the controls are prepared, and the form opens maximized inside its
    ''' MDI parent.
    ''' </summary>
    Private Sub frmMainMenu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        loadTotalCounts()
        doLoadStuff()
    End Sub


    ''' <summary>
    ''' Asks the MDI parent to refresh its totals, then copies intTotalProp and intTotalAssess into
    ''' the two labels. This assumes the form is hosted as a child of frmMDIParent; the cast needs
    ''' ParentForm to be that type.
    ''' </summary>
    Public Sub loadTotalCounts()
        Dim theparent As frmMDIParent = CType(Me.ParentForm, frmMDIParent)
        theparent.getValueCounts(lblNumOfProperties.Text, lblNumOfProperties.Text)
        lblNumOfProperties.Text = theparent.intTotalProp
        lblNumOfAssessments.Text = theparent.intTotalAssess
    End Sub

    ''' <summary>
    ''' Puts the search controls into their starting state: the search text is read-only, the
    ''' structure type shows its first entry, and both dropdowns are disabled. It then binds both
    ''' dropdowns.
    ''' </summary>
    Public Sub doLoadStuff()
        Me.Cursor = Cursors.Default
        tbSearchCriteria.ReadOnly = True
        cbStructureType.SelectedIndex = 0
        cbSearchItems.Enabled = False
        cbTheCustomFields.Enabled = False
        Dim db As New CALMEVIO.BELMETEC.DataBaseInfo
        db = CALMEVIO.BELMETEC.DataBaseInfo.getDataBaseType
        LoadSearchItems()
        Call loadCustomFields()

    End Sub

    ''' <summary>
    ''' Binds cbSearchItems to a new list that begins with a "Select One..." placeholder with
    ''' SearchItemID 0, followed by every search item whose IsAssignment is False. Selecting value 0
    ''' therefore means no real item has been chosen.
    ''' </summary>
    Private Sub LoadSearchItems()
        Dim tmpSearchItemsCollection As CALMEVIO.BELMETEC.SearchItemsCollection
        Dim tmpSelectOne As CALMEVIO.BELMETEC.SearchItems = New CALMEVIO.BELMETEC.SearchItems
        tmpSelectOne.SearchItemID = 0
        tmpSelectOne.DisplayMember = "Select One..."

        Dim tmpTheOriginalCollection As CALMEVIO.BELMETEC.SearchItemsCollection
        Dim tmpTheCollection As CALMEVIO.BELMETEC.SearchItemsCollection

        tmpTheOriginalCollection = New CALMEVIO.BELMETEC.SearchItemsCollection
        tmpTheCollection = New CALMEVIO.BELMETEC.SearchItemsCollection

        tmpTheCollection.add(tmpSelectOne)

        tmpTheOriginalCollection = CALMEVIO.BELMETEC.SearchItems.getSearchItems

        ' Assignment search items are filtered out here, so they never reach the dropdown.
        For Each tmpSearchItem As CALMEVIO.BELMETEC.SearchItems In tmpTheOriginalCollection
            If tmpSearchItem.IsAssignment = False Then

                tmpTheCollection.add(tmpSearchItem)

            End If

        Next

        With cbSearchItems
            .DataSource = tmpTheCollection
            .DisplayMember = "DisplayMember"
            .ValueMember = "SearchItemID"
        End With
    End Sub

    ''' <summary>
    ''' Binds cbTheCustomFields the same way as the search items, except that the placeholder's ID
    ''' is the string "Default" and no custom field is filtered out.
    ''' </summary>
    Private Sub loadCustomFields()
        Dim tmpSelectOne As CALMEVIO.BELMETEC.CustomField = New CALMEVIO.BELMETEC.CustomField
        tmpSelectOne.CustomFieldID = "Default"
        tmpSelectOne.CustomField = "Select One..."


        Dim tmpTheCollection As New CALMEVIO.BELMETEC.CustomFieldCollection
        tmpTheCollection.add(tmpSelectOne)


        Dim tmpTheOriginalCollection As New CALMEVIO.BELMETEC.CustomFieldCollection
        tmpTheOriginalCollection = CALMEVIO.BELMETEC.CustomField.getAllCustomFields

        For Each tmpCustomField As CALMEVIO.BELMETEC.CustomField In tmpTheOriginalCollection
            tmpTheCollection.add(tmpCustomField)
        Next

        With cbTheCustomFields
            .DataSource = tmpTheCollection
            .DisplayMember = "CustomField"
            .ValueMember = "CustomFieldID"
        End With
    End Sub

    Private Sub lnkAppManual_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAppManual.LinkClicked
        ' The integer page is passed to a String parameter, so subscribers receive "1".
        RaiseEvent ShowHelp("UM", 1)
    End Sub

    ''' <summary>
    ''' Tries three browser executables in turn, each only if the one before it threw. The last
    ''' attempt passes the address alone, so the shell opens it with its default handler. If every
    ''' attempt fails, the error is ignored.
    ''' </summary>
    Private Sub lnkWebReferences_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkWebReferences.LinkClicked
        Try
            System.Diagnostics.Process.Start("iexplore.exe", "www.fema.gov")
        Catch Ex1 As Exception
            Try
                System.Diagnostics.Process.Start("firefox.exe", "www.fema.gov")
            Catch Ex2 As Exception
                Try
                    System.Diagnostics.Process.Start("chrome.exe", "www.fema.gov")
                Catch Ex3 As Exception
                    Try
                        System.Diagnostics.Process.Start("www.fema.gov")
                    Catch Ex4 As Exception

                    End Try
                End Try
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Routes toolbar clicks by tool key. Most branches first close any open child with the same
    ''' form name, so at most one instance of that window stays open. They then show a new one with
    ''' a wait cursor.
    ''' </summary>
    Private Sub UltraToolbarsManager1_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles UltraToolbarsManager1.ToolClick

        Select Case e.Tool.Key

            Case "btDefaultData"
                ' MdiChildren returns an array, so closing a form during this loop does not
                ' disturb the iteration.
                For Each frm As Form In MdiParent.MdiChildren
                    If frm.Name = "frmDefaultValues" Then
                        frm.Close()
                    End If
                Next
                Dim theDefault As frmDefaultValues = New frmDefaultValues
                theDefault.MdiParent = MdiParent
                Me.Cursor = Cursors.WaitCursor
                theDefault.Show()
                Me.Cursor = Cursors.Default

            Case "btCreateRec"
                For Each tmpProperty As Form In MdiParent.MdiChildren
                    If tmpProperty.Name = "frmNewProperty" Then
                        tmpProperty.Close()
                    End If
                Next
                Dim theNewProp As frmNewProperty = New frmNewProperty
                theNewProp.MdiParent = MdiParent
                Me.Cursor = Cursors.WaitCursor
                theNewProp.Show()
                Me.Cursor = Cursors.Default

            Case "btAddResidential"
                ' Only this branch has its own error handling: a failure while building or showing
                ' the residential form is shown in a critical message box, and the cursor is
                ' reset.
                Try

                    Dim theResidential As New frmNewResidential
                    ' The residential and non-residential forms take their lat/long check flag and
                    ' database ID from the frmMDIParent default instance, not from this form's
                    ' MdiParent.
                    theResidential.CheckLatLong = frmMDIParent.checkLatLong
                    theResidential.DataBaseID = frmMDIParent.theDataBase.DataBaseID
                    theResidential.MdiParent = frmMDIParent
                    Me.Cursor = Cursors.WaitCursor
                    theResidential.Show()
                    Me.Cursor = Cursors.Default
                Catch ex As Exception

                    Me.Cursor = Cursors.Default
                    MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
                Finally
                    Me.Cursor = Cursors.Default
                End Try


            Case "btAddNonResidential"
                Dim theNREsidential As New frmNewCommercial
                theNREsidential.CheckLatLong = frmMDIParent.checkLatLong
                theNREsidential.DataBaseID = frmMDIParent.theDataBase.DataBaseID
                theNREsidential.MdiParent = frmMDIParent
                Me.Cursor = Cursors.WaitCursor
                theNREsidential.Show()
                Me.Cursor = Cursors.Default

            ' This key is matched on purpose and does nothing, so it does not fall through to the
            ' "alternative selection" message.
            Case "keyGenOther"

            Case "keyCreateRec"
                For Each tmpProperty As Form In MdiParent.MdiChildren
                    If tmpProperty.Name = "frmNewProperty" Then
                        tmpProperty.Close()
                    End If
                Next
                Dim theNewProp As frmNewProperty = New frmNewProperty()
                theNewProp.MdiParent = MdiParent
                Me.Cursor = Cursors.WaitCursor
                theNewProp.Show()
                Me.Cursor = Cursors.Default

            Case Else
                MsgBox("Please make an alternative selection")
        End Select

    End Sub

    ''' <summary>
    ''' Reuses an existing search-results window by maximizing it and returns early. A new one is
    ''' created only when no child named frmSearchResults is open.
    ''' </summary>
    Private Sub btnViewSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnViewSearch.Click
        Me.Cursor = Cursors.WaitCursor
        Dim theMDIParent As frmMDIParent = MdiParent

        For Each theChildForm As Form In theMDIParent.MdiChildren
            If theChildForm.Name = "frmSearchResults" Then
                theChildForm.WindowState = FormWindowState.Maximized
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        Next

        Dim FrmSearchResults As New frmSearchResults
        FrmSearchResults.MdiParent = Me.ParentForm
        FrmSearchResults.Show()
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick

        ' Keys are lower-cased before matching, so item keys are compared without regard to case.
        Select Case LCase(e.Item.Key)
            Case "exportdata"
                Dim theExportDataui As New frmExportData
                theExportDataui.MdiParent = frmMDIParent
                Me.Cursor = Cursors.WaitCursor
                theExportDataui.Show()
                Me.Cursor = Cursors.Default

            Case "importdata"
                Me.Cursor = Cursors.WaitCursor
                Dim theImportui As New frmImport
                ' The import form takes its database type from the parent's database info before
                ' it is shown.
                theImportui.DataBaseType = frmMDIParent.theDataBase.DataBaseType
                theImportui.MdiParent = Me.ParentForm
                theImportui.Show()
                Me.Cursor = Cursors.Default

            Case "importenterprise"
                For Each tmpProperty As Form In MdiParent.MdiChildren
                    If tmpProperty.Name = "frmEnterpriseImport" Then
                        tmpProperty.Close()
                    End If
                Next
                Dim theNewProp As frmEnterpriseImport = New frmEnterpriseImport()
                ' The enterprise import form needs the current database ID, which comes from the
                ' parent's database info.
                theNewProp.DataBaseID = frmMDIParent.theDataBase.DataBaseID
                theNewProp.MdiParent = MdiParent
                Me.Cursor = Cursors.WaitCursor
                theNewProp.Show()
                Me.Cursor = Cursors.Default

            Case "exportexcel"
                For Each tmpProperty As Form In MdiParent.MdiChildren
                    If tmpProperty.Name = "frmExcelExport" Then
                        tmpProperty.Close()
                    End If
                Next
                Dim theNewProp As frmExcelExport = New frmExcelExport()
                theNewProp.MdiParent = MdiParent
                Me.Cursor = Cursors.WaitCursor
                theNewProp.Show()
                Me.Cursor = Cursors.Default

            Case "communityreport"
                ' The three report branches each read the database type fresh. They open frmReport
                ' for all assessments only when the type is "Server", "Client" or "Stand Alone",
                ' and otherwise point the user to the Settings tab.
                theDataBaseType = CALMEVIO.BELMETEC.DataBaseInfo.getDataBaseType.DataBaseType
                If theDataBaseType = "Server" Or theDataBaseType = "Client" Or theDataBaseType = "Stand Alone" Then
                    Me.Cursor = Cursors.WaitCursor
                    Dim aReport As New frmReport
                    aReport.AssessmentID = "All"
                    aReport.MdiParent = Me.ParentForm
                    aReport.ReportTitle = "Community Report"
                    aReport.Show()
                    Me.Cursor = Cursors.Default
                Else
                    MsgBox("Please select a database type. You can find this under the 'Settings' tab in the menu bar", MsgBoxStyle.Information, "Select a task")
                End If

            Case "percentdamagedreport"
                theDataBaseType = CALMEVIO.BELMETEC.DataBaseInfo.getDataBaseType.DataBaseType
                If theDataBaseType = "Server" Or theDataBaseType = "Client" Or theDataBaseType = "Stand Alone" Then
                    Me.Cursor = Cursors.WaitCursor
                    Dim aReport As New frmReport
                    aReport.AssessmentID = "All"
                    aReport.MdiParent = Me.ParentForm
                    aReport.ReportTitle = "Structure & Percent Damaged Report"
                    aReport.Show()
                    Me.Cursor = Cursors.Default
                Else
                    MsgBox("Please select a database type. You can find this under the 'Settings' tab in the menu bar", MsgBoxStyle.Information, "Select a task")
                End If

            Case "summaryreport"
                theDataBaseType = CALMEVIO.BELMETEC.DataBaseInfo.getDataBaseType.DataBaseType
                If theDataBaseType = "Server" Or theDataBaseType = "Client" Or theDataBaseType = "Stand Alone" Then
                    Me.Cursor = Cursors.WaitCursor
                    Dim aReport As New frmReport
                    aReport.AssessmentID = "All"
                    aReport.MdiParent = Me.ParentForm
                    aReport.ReportTitle = "Summary Report"
                    aReport.Show()
                    Me.Cursor = Cursors.Default
                Else
                    MsgBox("Please select a database type. You can find this under the 'Settings' tab in the menu bar", MsgBoxStyle.Information, "Select a task")
                End If

            Case Else
                MsgBox("The code for this has not been written!")
        End Select
    End Sub

    Private Sub btnBulkEditor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBulkEditor.Click
        Me.Cursor = Cursors.WaitCursor
        Dim theBulkEditorForm As frmNewBulkEditor = New frmNewBulkEditor()
        theBulkEditorForm.MdiParent = Me.ParentForm
        theBulkEditorForm.Show()
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' The freeware notice is shown modally on every click, before the export runs. If a previous
    ''' export is still running, it is asked to cancel and no new run starts. Otherwise the popup is
    ''' centered, the form is disabled and the worker starts.
    ''' </summary>
    Private Sub btGeoRef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGeoRef.Click

        theMessage = New frmMessage
        theMessage.BannerText = "Freeware Use Permission"
        theMessage.theMessage = "The user is responsible for obtaining permission for use of Freeware for anything other than personal use."
        theMessage.ShowDialog()

        If bcgWorker1.IsBusy Then
            bcgWorker1.CancelAsync()

            theMessage.BannerText = "GeoReferenced File"
            theMessage.theMessage = "Please try again ..."
        Else

            'let's figure out where the progress bar should appear
            Dim pointonDevice As Point
            Dim left As Integer
            Dim top As Integer

            ' Centers the 300-pixel popup on the parent window. For example, a parent at screen
            ' point (100,50) that is 1200×800 gives left = 100+600−150 = 550 and top = 50+400−150
            ' = 300. The Double results are rounded when stored in the Integers.
            pointonDevice = frmMDIParent.PointToScreen(New Point(0, 0))
            left = pointonDevice.X + (frmMDIParent.Width / 2) - 150
            top = pointonDevice.Y + (frmMDIParent.Height / 2) - 150

            thePoint.X = left
            thePoint.Y = top
            popup = New frmProcessing

            popup.Parent = Nothing
            popup.TopLevel = True
            popup.BannerText = "Writing GeoReferenced File..."


            popup.Show()
            popup.Location = thePoint
            ' The form stays disabled until the completion handler closes it, which blocks a
            ' second export from this window.
            Me.Enabled = False

            ' The database type is captured here on the UI thread, so DoWork reads a ready value
            ' from the shared field.
            theDataBaseType = CALMEVIO.BELMETEC.DataBaseInfo.getDataBaseType.DataBaseType
            bcgWorker1.RunWorkerAsync()

        End If

    End Sub

    ''' <summary>
    ''' Runs on the worker thread and builds the whole KML text in PrintString. For each property it
    ''' adds one Placemark with an icon chosen by structure type and damage. Its description holds
    ''' the address, any open assignment and every assessment that passes CheckForKML. The result is
    ''' parsed, saved into the temp folder and zipped to the desktop. e.Result stays "True" unless
    ''' the outer Try catches an error, in which case it holds the error message. Failures inside a
    ''' single assessment are swallowed or logged and do not change the result.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bcgWorker1.DoWork
        Dim returnValue As Boolean = True
        e.Result = "True"

        Dim CanRun As Boolean = True

        Dim aPhoto As CALMEVIO.BELMETEC.PhotoOperationCollection

        Try
            'print out to xml

            Dim PrintString As String
            PrintString = "<?xml version='1.0' encoding='UTF-8'?><kml xmlns='http://earth.google.com/kml/2.2'><Document>"

            Dim theAssessments As New CALMEVIO.BELMETEC.AssessmentCollection
            Dim photos As New CALMEVIO.BELMETEC.PhotoOperationCollection
            Dim photooperation As New CALMEVIO.BELMETEC.PhotoOperation
            Dim thePropertyAddress As New CALMEVIO.BELMETEC.ThePropertyAddress
            Dim theAssessmentSummary As New CALMEVIO.BELMETEC.OutputSummary
            Dim Damage As String = ""
            Dim streetSuffix As New CALMEVIO.BELMETEC.StreetSuffix
            Dim damageType As New CALMEVIO.BELMETEC.DamageType
            Dim photo1 As String = ""
            Dim thePropertyID As String = ""
            Dim dirStore As String = System.AppDomain.CurrentDomain.BaseDirectory + "TempKMLInfo\"

            ' The staging folder is recreated empty on every run, so files from an earlier export
            ' are not packaged again. This also lets File.Copy succeed, since it throws when the
            ' target file already exists.
            If Not System.IO.Directory.Exists(dirStore) Then
                System.IO.Directory.CreateDirectory(dirStore)
            Else
                System.IO.Directory.Delete(dirStore, True)
                System.IO.Directory.CreateDirectory(dirStore)
            End If

            ' Every icon that a placemark or the legend can reference is copied next to the KML,
            ' so the relative href values resolve inside the archive.
            System.IO.File.Copy(System.AppDomain.CurrentDomain.BaseDirectory + "Images\n_txt_green.png", dirStore + "n_txt_green.png")
            System.IO.File.Copy(System.AppDomain.CurrentDomain.BaseDirectory + "Images\n_txt_yellow.png", dirStore + "n_txt_yellow.png")
            System.IO.File.Copy(System.AppDomain.CurrentDomain.BaseDirectory + "Images\n_txt_red.png", dirStore + "n_txt_red.png")
            System.IO.File.Copy(System.AppDomain.CurrentDomain.BaseDirectory + "Images\r_txt_green.png", dirStore + "r_txt_green.png")
            System.IO.File.Copy(System.AppDomain.CurrentDomain.BaseDirectory + "Images\r_txt_red.png", dirStore + "r_txt_red.png")
            System.IO.File.Copy(System.AppDomain.CurrentDomain.BaseDirectory + "Images\NonResAssignment.png", dirStore + "NonResAssignment.png")
            System.IO.File.Copy(System.AppDomain.CurrentDomain.BaseDirectory + "Images\ResAssignment.png", dirStore + "ResAssignment.png")
            System.IO.File.Copy(System.AppDomain.CurrentDomain.BaseDirectory + "Images\NonResProperty.png", dirStore + "NonResProperty.png")
            System.IO.File.Copy(System.AppDomain.CurrentDomain.BaseDirectory + "Images\ResProperty.png", dirStore + "ResProperty.png")
            System.IO.File.Copy(System.AppDomain.CurrentDomain.BaseDirectory + "Images\legend-transparent.png", dirStore + "legend-transparent.png")

            ' Screen overlay that pins the legend image to the top-left corner of the view
            ' (fraction 0,1).
            Dim legend As String = "<ScreenOverlay><name>Legend name</name><color>ffffffff</color><Icon><href>legend-transparent.png</href></Icon><overlayXY x='0' y='1' xunits='fraction' yunits='fraction'/><screenXY x='0' y='1' xunits='fraction' yunits='fraction'/><rotationXY x='0' y='0' xunits='fraction' yunits='fraction'/><size x='0' y='0' xunits='fraction' yunits='fraction'/></ScreenOverlay>"
            PrintString = PrintString + legend
            aPhoto = New CALMEVIO.BELMETEC.PhotoOperationCollection

            Dim basePath As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            Dim spatialDataDir As String = basePath + "\SDE Spatial Data\dir"
            Dim aCollection As CALMEVIO.BELMETEC.ThePropertyCollection
            aCollection = New CALMEVIO.BELMETEC.ThePropertyCollection
            aCollection = CALMEVIO.BELMETEC.TheProperty.getAllProperties
            Dim hasAssessment As Boolean = False

            For Each aProperty As CALMEVIO.BELMETEC.TheProperty In aCollection

                'print hash of Assessment IDs
                Dim aPreviewCollection As CALMEVIO.BELMETEC.AssessmentPreviewCollection
                aPreviewCollection = New CALMEVIO.BELMETEC.AssessmentPreviewCollection
                ' All assessment previews for the property are fetched up front. Their count later
                ' decides between a damage icon and a plain property or assignment icon.
                aPreviewCollection = CALMEVIO.BELMETEC.AssessmentPreview.getAssessmentPreviewsForProperty(aProperty.ThePropertyID)

                Dim theNewAssignment As CALMEVIO.BELMETEC.Assignment = New CALMEVIO.BELMETEC.Assignment
                ' On a server database, a failed assignment lookup is treated as no assignment.
                ' The local lookup has no handler of its own, so a failure there ends the whole
                ' export through the outer Catch.
                If theDataBaseType = "Server" Then
                    Try
                        theNewAssignment = CALMEVIO.BELMETEC.AssignmentDB.getCurrentAssignmentForProperty(aProperty.ThePropertyID, "Server")

                    Catch ex As Exception
                        theNewAssignment.AssignmentID = Nothing
                    End Try
                Else
                    theNewAssignment = CALMEVIO.BELMETEC.AssignmentDB.getCurrentAssignmentForProperty(aProperty.ThePropertyID, "Local")
                End If

                ' thePropertyID accumulates the Placemark markup for one property. The icon name
                ' is inserted between this opening and descriptionString, which begins with
                ' ".png</href>", so the href becomes, for example, "r_txt_red.png".
                thePropertyID = "<Placemark><Style><IconStyle><Icon><href>"
                Dim strSuffix As String = CALMEVIO.BELMETEC.StreetSuffix.getStreetSuffix(aProperty.ThePropertyAddress.StreetSuffixID).StreetSuffix
                Dim descriptionString As String = ".png</href><x>64</x><y>32</y><w>55</w><h>55</h></Icon></IconStyle></Style><name>Not Provided" & _
                                    "</name><description>"

                If Not aProperty.ThePropertyAddress.ThePropertyAddressID Is Nothing Then
                    descriptionString = ".png</href><x>64</x><y>32</y><w>55</w><h>55</h></Icon></IconStyle></Style><name>" + aProperty.ThePropertyAddress.AddressLine1 + " " + aProperty.ThePropertyAddress.AddressLine2.ToString + " " + strSuffix + "</name><description>"
                End If

                'handle assignment
                Dim assignString As String = ""
                ' An assignment section is added only when a current assignment exists. It shows
                ' the active status with its date and the inspector name, each looked up from the
                ' server or the local store according to the database type.
                If Not theNewAssignment.AssignmentID Is Nothing Then
                    Dim assignmentStatus As New CALMEVIO.BELMETEC.AssignmentStatus
                    If theDataBaseType = "Server" Then
                        assignmentStatus = CALMEVIO.BELMETEC.AssignmentStatusDB.getActiveStatusDefineDB(theNewAssignment.AssignmentID, "Server")
                    Else
                        assignmentStatus = CALMEVIO.BELMETEC.AssignmentStatusDB.getActiveStatusDefineDB(theNewAssignment.AssignmentID, "Local")
                    End If
                    Dim theSta As String = assignmentStatus.AssignmentStatusID
                    Dim theFieldInspector As String
                    If theDataBaseType = "Server" Then
                        theFieldInspector = CALMEVIO.BELMETEC.FieldInspectorDB.getFieldInspectorFromServer(theNewAssignment.FieldInspectorID).FieldInspectorName
                    Else
                        theFieldInspector = CALMEVIO.BELMETEC.FieldInspectorDB.getFieldInspector(theNewAssignment.FieldInspectorID).FieldInspectorName
                    End If
                    ' Status IDs 1 through 6 are replaced by readable labels. Any other ID is
                    ' shown as the raw value.
                    Select Case theSta

                        Case "1"
                            theSta = "Created"
                        Case "2"
                            theSta = "Assigned"
                        Case "3"
                            theSta = "Acknowledged"
                        Case "4"
                            theSta = "Assessment Started"
                        Case "5"
                            theSta = "Assessment Complete"
                        Case "6"
                            theSta = "Assignment Closed"

                    End Select

                    assignString = "<B><U>Open Assignment : </U></B><br></br> Current Status : " + theSta + " " + assignmentStatus.StatusDate.ToShortDateString + "<br></br> Inspector : " + theFieldInspector + "<br></br>"
                End If



                Dim Lat As Double
                Dim [Long] As Double
                ' A property whose latitude or longitude cannot be converted to Double gets no
                ' placemark at all. Continue For skips the rest of its processing.
                Try

                    Lat = CDbl(aProperty.Latitude)
                    [Long] = CDbl(aProperty.Longitude)

                Catch ex As Exception
                    Continue For

                End Try


                Dim pathList As New Hashtable
                Dim thePath As String = ""
                Dim assessmentString As String = ""
                Dim count As Integer = 0
                ' Despite its name, minDamage holds the highest PercentDamaged among the included
                ' assessments, and it drives the icon color. For example, assessments at "30%" and
                ' "55%" leave it at 55.
                Dim minDamage As Double = 0

                For Each theAssessment As CALMEVIO.BELMETEC.AssessmentPreview In aPreviewCollection
                    Try


                        ' Only assessments that pass CheckForKML are added. A failure inside the
                        ' inner Try skips that assessment quietly, while the outer Catch publishes
                        ' the error through ErrorWriter.
                        Dim okforkml As Boolean = CheckForKML(aProperty, theAssessment)
                        If okforkml = True Then


                            Dim line1 As String = ""

                            Try
                                Dim bmp As System.Drawing.Bitmap
                                Dim causeDamage As String
                                Dim width As Integer = 0
                                Dim height As Integer = 0

                                ' Per-assessment values are cleared so a photo or address from the
                                ' previous assessment is not carried into this one. Width and
                                ' height start at 0 for assessments without a default photo.
                                photooperation = Nothing
                                photo1 = ""
                                photos = Nothing
                                thePropertyAddress = Nothing
                                theAssessmentSummary = Nothing
                                streetSuffix = Nothing
                                Damage = Nothing
                                damageType = Nothing
                                causeDamage = Nothing
                                photos = CALMEVIO.BELMETEC.PhotoOperation.getAttachments(theAssessment.AssessmentID)

                                ' If several attachments are flagged DisplayDefault, the last one
                                ' in the collection is used.
                                For Each tmpPhoto As CALMEVIO.BELMETEC.PhotoOperation In photos
                                    If tmpPhoto.DisplayDefault = True Then
                                        photooperation = tmpPhoto
                                    End If
                                Next

                                If Not photooperation Is Nothing Then
                                    ' Scales the photo so its longer side is 200 pixels. For
                                    ' example, an 800×600 image gives a factor of 800/200 = 4, so
                                    ' width 200 and height 150. The bitmap is disposed as soon as
                                    ' its size is read.
                                    bmp = System.Drawing.Image.FromFile(photooperation.Path)
                                    Dim resizeFactor As Double
                                    If bmp.Height > bmp.Width Then
                                        resizeFactor = bmp.Height / 200
                                    Else
                                        resizeFactor = bmp.Width / 200
                                    End If
                                    height = bmp.Height / resizeFactor
                                    width = bmp.Width / resizeFactor
                                    bmp.Dispose()

                                    aPhoto.add(photooperation)
                                    Dim photoLocation As String = photooperation.Path.ToLower
                                    ' The file name is the last backslash-separated part of the
                                    ' lower-cased path. The photo is copied into the staging
                                    ' folder so the img src can be a bare file name. If two photos
                                    ' share a name, File.Copy throws and that assessment is
                                    ' skipped by the inner Catch.
                                    Dim photoParts() As String = photoLocation.Split("\")
                                    Dim photoLength As Integer = photoParts.Length
                                    photo1 = photoParts(photoLength - 1)

                                    System.IO.File.Copy(photooperation.Path, dirStore + photo1)

                                End If


                                causeDamage = theAssessment.CauseOfDamage
                                thePropertyAddress = aProperty.ThePropertyAddress
                                streetSuffix = CALMEVIO.BELMETEC.StreetSuffix.getStreetSuffix(thePropertyAddress.StreetSuffixID)
                                line1 = "<B><U>Assessment of : " + theAssessment.InspectionDate + "</U></B><br></br> Percent Damaged : " + theAssessment.PercentDamaged + "<br></br>Date of Damage : " + theAssessment.DateOfDamage + "<br></br>Date of Inspection : " + theAssessment.InspectionDate + "<br></br>Cause of Damage : " + causeDamage + "<br></br>"

                                assessmentString = line1 + "<![CDATA[<img src='" + photo1 + "' width='" + width.ToString + "' height='" + height.ToString + "'>]]><br></br><br></br> "

                                ' The "%" is stripped and the rest is converted to a number for
                                ' the comparison. The first included assessment sets the value,
                                ' and later ones replace it only when they are higher.
                                If count = 0 Then
                                    minDamage = theAssessment.PercentDamaged.Replace("%", "")
                                Else
                                    If minDamage < theAssessment.PercentDamaged.Replace("%", "") Then
                                        minDamage = theAssessment.PercentDamaged.Replace("%", "")
                                    End If
                                End If
                                count = count + 1

                                ' The Hashtable is keyed by AssessmentID, so a repeated ID makes
                                ' Add throw and that entry is dropped. Enumeration order over a
                                ' Hashtable is not defined, so assessments may appear in any
                                ' order.
                                pathList.Add(theAssessment.AssessmentID, assessmentString)
                                hasAssessment = True


                            Catch ex As Exception
                            End Try
                        End If

                    Catch ex3 As Exception
                        Dim theErrors6 As New NameValueCollection
                        theErrors6.Add("Form Name", Name)
                        theErrors6.Add("Date / Time", Now())
                        theErrors6.Add("Stack Trace", ex3.StackTrace)
                        theErrors6.Add("The Source", ex3.Source)
                        ErrorWriter.Publish(ex3, theErrors6)

                    End Try

                Next

                ' Residential properties with assessments are green below 50 percent and red from
                ' 50 up. Properties without assessments show a property icon, or an assignment
                ' icon when one is open. If previews exist but none passed the check, minDamage
                ' stays 0 and the green icon is used.
                If aProperty.StructureType = "Residential" Then
                    If aPreviewCollection.Count > 0 Then
                        If minDamage < 50 Then
                            thePath = "r_txt_green"
                        Else
                            thePath = "r_txt_red"
                        End If

                    Else
                        If theNewAssignment.AssignmentID Is Nothing Then
                            thePath = "ResProperty"
                        Else
                            thePath = "ResAssignment"
                        End If
                    End If

                Else
                    If aPreviewCollection.Count > 0 Then
                        ' Non-residential markers are green below 40 percent, yellow from 40 up to
                        ' 60 and red at 60 or more.
                        If minDamage < 40 Then
                            thePath = "n_txt_green"
                        ElseIf minDamage < 60 Then
                            thePath = "n_txt_yellow"
                        Else
                            thePath = "n_txt_red"

                        End If

                    Else
                        If theNewAssignment.AssignmentID Is Nothing Then
                            thePath = "NonResProperty"
                        Else
                            thePath = "NonResAssignment"
                        End If
                    End If


                End If

                thePropertyID = thePropertyID + thePath + descriptionString + assignString
                Dim count1 As Integer = 0
                For Each e1 As DictionaryEntry In pathList
                    If count1 = 0 Then
                        thePropertyID = thePropertyID + e1.Value
                    Else
                        thePropertyID = thePropertyID + "<br></br>" + thePropertyID = thePropertyID + e1.Value

                    End If
                Next

                ' KML coordinates are written longitude first, then latitude, then altitude 0,
                ' using the raw property strings.
                thePropertyID = thePropertyID + "</description><Point><coordinates>" + aProperty.Longitude + "," + aProperty.Latitude + ",0</coordinates></Point></Placemark>"


                PrintString = PrintString + thePropertyID
                thePropertyID = ""


            Next

            PrintString = PrintString + "</Document></kml>"

            Dim doc As New Xml.XmlDocument()
            ' With no resolver, parsing does not fetch any external resource. Loading the text
            ' through XmlDocument also checks that the built markup is well formed before it is
            ' saved.
            doc.XmlResolver = Nothing
            doc.LoadXml(removeAllControlChars(PrintString))
            doc.Save(dirStore + "KMZInfo.kml")

            Dim basePathSave As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            ' The chosen name, including its ".kmz" extension, is stored back in FileName so the
            ' completion message can report it.
            FileName = CheckFileName(FileName)
            ZipTool.ZipThisFile(dirStore, (basePathSave + "\" + FileName))


        Catch ex As Exception
            returnValue = False
            e.Result = ex.Message
        End Try

    End Sub
    ''' <summary>
    ''' Finds a desktop file name that is not yet taken. It tries the base name with ".kmz", then
    ''' "_2", "_3" and so on; "_1" is never produced because the counter jumps from 1 to 2. For
    ''' example, if "X.kmz" and "X_2.kmz" exist, it returns "X_3.kmz". The result is a file name
    ''' only, not a full path.
    ''' </summary>
    Private Function CheckFileName(ByVal theFileName As String) As String
        Dim foundFile As Boolean = False

        Dim basePath As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        basePath = basePath + "\" + theFileName
        Dim i As Integer = 1
        Dim aCount As String = ""

        Do
            If i = 1 Then
                If System.IO.File.Exists(basePath + ".kmz") Then
                    i += 1
                Else
                    theFileName = theFileName + ".kmz"
                    foundFile = True
                End If
            Else
                If System.IO.File.Exists(basePath + "_" + i.ToString + ".kmz") Then
                    i += 1
                Else
                    theFileName = theFileName + "_" + i.ToString + ".kmz"
                    foundFile = True
                End If
            End If
        Loop Until foundFile = True

        Return theFileName
    End Function

    Private Function CheckForKML(ByVal aProperty As CALMEVIO.BELMETEC.TheProperty, ByVal thePreview As CALMEVIO.BELMETEC.AssessmentPreview) As Boolean
        Dim returnValue As Boolean = True

        Try

            If CType(thePreview.PercentDamaged.Replace("%", ""), Double) < 0 Or CType(thePreview.PercentDamaged.Replace("%", ""), Double) > 100 Then
                returnValue = False
            End If
            If aProperty.Latitude.Trim.Length < 1 Or aProperty.Longitude.Trim.Length < 1 Then
                returnValue = False
            End If

            If aProperty.ThePropertyAddress.AddressLine1.Trim.Length < 1 Or aProperty.ThePropertyAddress.AddressLine2.Trim.Length < 1 Then
                returnValue = False
            End If
            If thePreview.CauseOfDamage.Trim.Length < 1 Or thePreview.CauseOfDamage.Contains("Select") Then
                returnValue = False
            End If

        Catch ex As Exception
            returnValue = False

        End Try


        Return returnValue

    End Function

    ''' <summary>
    ''' Removes line breaks, tabs and other control characters and all double quotes, and replaces
    ''' every ampersand with " and " so the text parses as XML. The generated markup uses
    ''' single-quoted attributes, so removing double quotes does not break it.
    ''' </summary>
    Private Function removeAllControlChars(ByVal theString As String) As String

        theString = theString.Replace(vbCrLf, "")
        theString = theString.Replace(vbNewLine, "")
        theString = theString.Replace(vbTab, "")
        theString = theString.Replace(vbBack, "")
        theString = theString.Replace(vbCr, "")
        theString = theString.Replace(vbFormFeed, "")
        theString = theString.Replace(vbLf, "")
        theString = theString.Replace(vbNullChar, "")
        theString = theString.Replace(ControlChars.Quote, "")
        theString = theString.Replace(vbVerticalTab, "")
        '& -> and
        theString = theString.Replace(Chr(38), " and ")

        Return theString

    End Function

    ''' <summary>
    ''' Runs on the UI thread after DoWork. Any result other than "True" is shown as an error
    ''' together with the message. Afterwards this disabled form is closed and a new main menu is
    ''' opened under frmMDIParent in its place.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bcgWorker1.RunWorkerCompleted
        popup.Close()

        If e.Result <> "True" Then
            theMessage = New frmMessage
            theMessage.BannerText = "GeoReferenced File"
            theMessage.theMessage = "There was an error, Please try again. " + e.Result
            theMessage.ShowDialog()


        Else
            theMessage = New frmMessage
            theMessage.BannerText = "GeoReferenced File"
            theMessage.theMessage = "Your data was exported to " + FileName + ", which is located on your desktop."
            theMessage.ShowDialog()
        End If
        Me.Close()

        Dim main As New frmMainMenu
        main.MdiParent = frmMDIParent

        main.Show()

    End Sub

    ''' <summary>
    ''' Counts are reloaded on gaining focus or activation and on losing focus so the labels reflect
    ''' records added in other child windows.
    ''' </summary>
    Private Sub frmMainMenu_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus, Me.Activated
        Call loadTotalCounts()

    End Sub

    Private Sub frmMainMenu_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        Call loadTotalCounts()
    End Sub

    ''' <summary>
    ''' Opens the bulk editor the same way btnBulkEditor_Click does.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor
        Dim theBulkEditorForm As frmNewBulkEditor = New frmNewBulkEditor
        theBulkEditorForm.MdiParent = Me.ParentForm
        theBulkEditorForm.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens the detailed-report generator as a new MDI child each time it is clicked; no existing
    ''' instance is closed first.
    ''' </summary>
    Private Sub btnExportDetailedReports_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExportDetailedReports.Click
        Me.Cursor = Cursors.WaitCursor
        Dim theBulkEditorForm As frmGenerateDetailedReports = New frmGenerateDetailedReports
        theBulkEditorForm.MdiParent = Me.ParentForm
        theBulkEditorForm.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens the missing-photos window as a new MDI child each time it is clicked.
    ''' </summary>
    Private Sub btnMissingPhoto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMissingPhoto.Click
        Me.Cursor = Cursors.WaitCursor
        Dim theBulkEditorForm As New frmMissingPhotos
        theBulkEditorForm.MdiParent = Me.ParentForm
        theBulkEditorForm.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens the refreshAllTables window as a new MDI child each time it is clicked.
    ''' </summary>
    Private Sub btnRefreshAllTables_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefreshAllTables.Click
        Me.Cursor = Cursors.WaitCursor
        Dim theBulkEditorForm As New refreshAllTables
        theBulkEditorForm.MdiParent = Me.ParentForm
        theBulkEditorForm.Show()
        Me.Cursor = Cursors.Default
    End Sub

End Class
