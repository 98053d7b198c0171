' Drives the program's main task screen. It opens child forms inside the MDI parent for new
' records, imports, exports, reports and searches, and it builds a geo-referenced KMZ export. The
' search combo boxes are bound at load with a placeholder first, and their change handlers keep
' only one criterion active before btnSearch_Click passes the choices to a results form. An export
' starts from pbKML_Click or the toolbar and runs in bcgWorker1's DoWork, which writes KML, icons
' and photos to a temporary folder and zips it to the desktop. RunWorkerCompleted then closes the
' shared popup, reports the result and replaces this form.
Imports BELMETEC.CALMEVIO.BELMETEC
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.ExceptionManagement
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Xml

Public Class frmPick
    ''' <summary>
    ''' Reused for every notice dialog; the export handlers and the completion handler each assign a
    ''' new frmMessage here before showing it.
    ''' </summary>
    Dim theMessage As frmMessage
    ''' <summary>
    ''' Holds the database type text read from DataBaseInfo. DoWork reads it to choose between
    ''' server and local assignment lookups, and any value other than "Server" selects the local
    ''' ones. Within this form it is refreshed by Button1_Click, putStuffInDirectory and
    ''' cbSearchItems_SelectedIndexChanged, so the export uses whatever was last stored.
    ''' </summary>
    Public theDataBaseType As String
    ''' <summary>
    ''' Progress window shared between the start of an export and RunWorkerCompleted, which closes
    ''' it; it stays Nothing until the first export starts.
    ''' </summary>
    Dim popup As frmProcessing
    ''' <summary>
    ''' Screen position for the popup, recomputed just before each export starts.
    ''' </summary>
    Dim thePoint As Point = New Point
    ''' <summary>
    ''' Base name of the export file, built once when the form is created, with slashes in the short
    ''' date replaced by underscores so the text can be a file name. DoWork replaces it with the
    ''' unique .kmz name from CheckFileName, and the completion message reports that value.
    ''' </summary>
    Dim FileName As String = "SDESpatialData_" + Now.ToShortDateString.Replace("/", "_")
    Dim dataBaseType As New BELMETEC.CALMEVIO.BELMETEC.DataBaseInfo

    ''' <summary>
    ''' Signature of a help request: a document key and a page, which the listener interprets.
    ''' </summary>
    Public Delegate Sub delShowHelp(ByVal theDoc As String, ByVal thePage As String)

    ''' <summary>
    ''' Raised by the manual and help links; with no subscriber, RaiseEvent does nothing.
    ''' </summary>
    Public Event ShowHelp As delShowHelp

    ''' <summary>
    ''' Maximizes the form whenever it is entered within the MDI parent.
    ''' </summary>
    Private Sub frmPick_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
    End Sub

    Private Sub frmPick_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Binds the combo boxes, then widens toolbar tool 6 to 450, the same width ToolClick gives
        ' any clicked tool.
        doLoadStuff()
        Me.UltraToolbarsManager1.Tools(6).SharedProps.Width = 450

    End Sub

    ''' <summary>
    ''' Resets the search area. Report and structure type go to their first entries, and the search
    ''' text is made read-only. Both criteria combos are disabled until
    ''' cbStructureType_SelectedIndexChanged enables them. Finally the search item and custom field
    ''' lists are bound.
    ''' </summary>
    Sub doLoadStuff()

        cboReports.SelectedIndex = (0)
        Me.Cursor = Cursors.Default
        Me.tbSearchCriteria.ReadOnly = (True)
        cbStructureType.SelectedIndex = (0)
        Me.cbSearchItems.Enabled = (False)
        Me.cbTheCustomFields.Enabled = (False)
        Dim theDataBaseInfo As BELMETEC.CALMEVIO.BELMETEC.DataBaseInfo = New BELMETEC.CALMEVIO.BELMETEC.DataBaseInfo
        theDataBaseInfo = BELMETEC.CALMEVIO.BELMETEC.DataBaseInfo.getDataBaseType
        ' Both lists start with a placeholder at index 0, which the search and change handlers
        ' treat as nothing chosen.
        LoadSearchItems()
        loadCustomFields()

    End Sub

    ''' <summary>
    ''' Opens the residential entry form as an MDI child, passing the parent's lat/long check
    ''' setting and database ID; the Finally restores the cursor whether Show succeeds or throws.
    ''' </summary>
    Private Sub pbAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbAdd.Click

        Try
            Dim theAddForm As New frmNewResidential
            theAddForm.CheckLatLong = frmMDIParent.checkLatLong
            theAddForm.DataBaseID = frmMDIParent.theDataBase.DataBaseID
            theAddForm.MdiParent = frmMDIParent
            Me.Cursor = Cursors.WaitCursor
            theAddForm.Show()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
        Finally
            Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Same as pbAdd_Click for non-residential records, but with no exception handler around the
    ''' form creation and Show.
    ''' </summary>
    Private Sub pbNewNon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbNewNon.Click

        Dim theNonResForm As New frmNewCommercial
        theNonResForm.CheckLatLong = frmMDIParent.checkLatLong
        theNonResForm.DataBaseID = frmMDIParent.theDataBase.DataBaseID
        theNonResForm.MdiParent = frmMDIParent
        Me.Cursor = Cursors.WaitCursor
        theNonResForm.Show()
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Serves both search buttons. When a search item is chosen (index above 0), that table is sent
    ''' with the quoted criteria. Otherwise the custom field path also passes the raw text as
    ''' CustomFieldString when a real field is picked, and it sets viewAll when both lists sit on
    ''' their placeholders. Blank damage combos default to the full 0 to 100 percent range.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click, btnViewSearch.Click

        Me.Cursor = Cursors.WaitCursor
        ' Index 0 is the "Select One..." placeholder added by LoadSearchItems, whose ID is 0.
        If Me.cbSearchItems.SelectedIndex > 0 Then
            Dim searchForm As New frmSearchResults
            searchForm.searchCriteria = BELMETEC.CALMEVIO.BELMETEC.Utilities.sQuote(Me.tbSearchCriteria.Text)
            searchForm.searchTable = Me.cbSearchItems.SelectedValue
            searchForm.StructureType = cbStructureType.SelectedItem.ToString
            ' A blank selection sets the low end of the range to zero, so no record is excluded on
            ' that side.
            If Me.cbMinDamaged.SelectedItem = Nothing Then
                searchForm.MinPercentDamaged = "0.0 %"
            Else
                searchForm.MinPercentDamaged = cbMinDamaged.SelectedItem.ToString
            End If
            If Me.cbMaxDamaged.SelectedItem = Nothing Then
                searchForm.MaxPercentDamaged = "100 %"
            Else
                searchForm.MaxPercentDamaged = cbMaxDamaged.SelectedItem.ToString
            End If
            ' With cbTheCustomFields on its placeholder this passes "Default", the ID given by
            ' loadCustomFields.
            searchForm.CustomFieldID = CType(Me.cbTheCustomFields.SelectedValue, String)
            searchForm.MdiParent = ParentForm
            searchForm.Show()
        Else
            Dim searchForm As New frmSearchResults
            If Me.cbMinDamaged.SelectedItem = Nothing Then
                searchForm.MinPercentDamaged = "0.0 %"
            Else
                searchForm.MinPercentDamaged = cbMinDamaged.SelectedItem.ToString
            End If
            If Me.cbMaxDamaged.SelectedItem = Nothing Then
                searchForm.MaxPercentDamaged = "100 %"
            Else
                searchForm.MaxPercentDamaged = cbMaxDamaged.SelectedItem.ToString
            End If
            searchForm.CustomFieldID = CType(Me.cbTheCustomFields.SelectedValue, String)
            ' "Default" marks the placeholder, so the free text goes along only with a real custom
            ' field; the comparison is late-bound on the Object SelectedValue.
            If Me.cbTheCustomFields.SelectedValue <> "Default" Then searchForm.CustomFieldString = Me.tbSearchCriteria.Text
            searchForm.searchCriteria = BELMETEC.CALMEVIO.BELMETEC.Utilities.sQuote(Me.tbSearchCriteria.Text)
            searchForm.searchTable = Me.cbSearchItems.SelectedValue
            searchForm.StructureType = cbStructureType.SelectedItem.ToString
            searchForm.MdiParent = ParentForm
            ' With both lists at their placeholders no criterion is set, so the results form is
            ' asked to list everything.
            If Me.cbSearchItems.SelectedIndex = 0 And Me.cbTheCustomFields.SelectedIndex = 0 Then
                searchForm.viewAll = True
            End If
            searchForm.Show()
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds the search item list: a placeholder with ID 0 first, then every item from
    ''' getSearchItems whose IsAssignment is False, shown by DisplayMember text and valued by
    ''' SearchItemID.
    ''' </summary>
    Private Sub LoadSearchItems()
        Dim theSearchItem As BELMETEC.CALMEVIO.BELMETEC.SearchItems = New BELMETEC.CALMEVIO.BELMETEC.SearchItems
        theSearchItem.SearchItemID = 0
        theSearchItem.DisplayMember = "Select One..."
        Dim tempCollection As New BELMETEC.CALMEVIO.BELMETEC.SearchItemsCollection
        Dim returnCollection As New BELMETEC.CALMEVIO.BELMETEC.SearchItemsCollection
        returnCollection.add(theSearchItem)
        tempCollection = BELMETEC.CALMEVIO.BELMETEC.SearchItems.getSearchItems
        For Each aSearchItem As BELMETEC.CALMEVIO.BELMETEC.SearchItems In tempCollection
            ' Assignment items are left out of this search list.
            If aSearchItem.IsAssignment = False Then returnCollection.add(aSearchItem)
        Next
        With cbSearchItems
            .DataSource = returnCollection
            .DisplayMember = "DisplayMember"
            .ValueMember = "SearchItemID"
        End With
    End Sub

    ''' <summary>
    ''' Opens the export form; each click creates a new instance.
    ''' </summary>
    Private Sub lnkExportData_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkExportData2.LinkClicked
        Dim theForm As New frmExportData
        theForm.MdiParent = frmMDIParent
        Me.Cursor = Cursors.WaitCursor
        theForm.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens the import form with the database type of the MDI parent's current database.
    ''' </summary>
    Private Sub lnkImportData_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkImportData.LinkClicked
        Me.Cursor = Cursors.WaitCursor
        Dim importForm As New frmImport
        importForm.DataBaseType = frmMDIParent.theDataBase.DataBaseType
        importForm.MdiParent = ParentForm
        importForm.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens the report chosen in cboReports for all assessments, but only when the stored database
    ''' type is one of the three recognised values; otherwise the user is pointed to the settings.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Read again on each click, so the check always uses the current value from DataBaseInfo.
        theDataBaseType = BELMETEC.CALMEVIO.BELMETEC.DataBaseInfo.getDataBaseType.DataBaseType
        If theDataBaseType = "Server" Or theDataBaseType = "Client" Or theDataBaseType = "Stand Alone" Then

            Me.Cursor = Cursors.WaitCursor
            Dim reportForm As New frmReport
            reportForm.AssessmentID = "All"
            reportForm.MdiParent = ParentForm
            ' SelectedItem is an Object and is converted to the title string on assignment.
            reportForm.ReportTitle = cboReports.SelectedItem
            reportForm.Show()
            Me.Cursor = Cursors.Default

        Else

            MsgBox("Please select a database type. You can find this under the 'Settings' tab in the menu bar", MsgBoxStyle.Information, "Select a task")

        End If

    End Sub

    ''' <summary>
    ''' Any change makes the criteria box editable. Index 0 of the structure type resets both
    ''' criteria lists to their placeholders and disables them, while any other index enables them.
    ''' Exceptions are swallowed, so a failing step leaves the remaining controls as they were.
    ''' </summary>
    Private Sub cbStructureType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbStructureType.SelectedIndexChanged
        Try
            Me.tbSearchCriteria.ReadOnly = (False)
            If Me.cbTheCustomFields.Enabled = False And Me.cbSearchItems.Enabled = False Then
                Me.cbSearchItems.Enabled = (True)
                Me.cbTheCustomFields.Enabled = (True)
            End If
            If cbStructureType.SelectedIndex = 0 Then
                Me.cbTheCustomFields.SelectedIndex = (0)
                Me.cbTheCustomFields.Enabled = (False)
                Me.cbSearchItems.SelectedIndex = (0)
                Me.cbSearchItems.Enabled = (False)
                Exit Sub
            End If
            Me.cbTheCustomFields.Enabled = (True)
            Me.cbSearchItems.Enabled = (True)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Finds a .kmz name not yet on the desktop by trying the plain name, then _2, _3 and so on. If
    ''' the desktop holds Data.kmz and Data_2.kmz, the loop tests Data.kmz, Data_2.kmz and
    ''' Data_3.kmz, and returns "Data_3.kmz". Only the file name is returned, not the desktop path.
    ''' </summary>
    Private Function CheckFileName(ByVal theFileName As String) As String

        Dim bFileName As String
        Dim CheckTest As Boolean = False
        bFileName = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        bFileName = bFileName + "\" + theFileName
        ' Counter value 1 stands for the unsuffixed name, so the first numbered candidate is _2.
        Dim theInt As Integer = 1
        Dim charType As String = ""
        Do
            If theInt = 1 Then
                If System.IO.File.Exists(bFileName + ".kmz") Then
                    theInt += 1
                Else
                    theFileName = theFileName + ".kmz"
                    CheckTest = True
                End If
            Else
                If System.IO.File.Exists(bFileName + "_" + theInt.ToString + ".kmz") Then
                    theInt += 1
                Else
                    theFileName = theFileName + "_" + theInt.ToString + ".kmz"
                    CheckTest = True
                End If
            End If
        Loop Until CheckTest = True
        Return theFileName

    End Function

    ''' <summary>
    ''' Copies each attachment into theDirectory under its own file name, re-saved through Bitmap,
    ''' and copies the legend and marker icons there as well. Nothing is copied unless the stored
    ''' database type is one of the three recognised values.
    ''' </summary>
    Private Sub putStuffInDirectory(ByVal theDirectory As String, ByVal theAttachments As BELMETEC.CALMEVIO.BELMETEC.PhotoOperationCollection)
        theDataBaseType = BELMETEC.CALMEVIO.BELMETEC.DataBaseInfo.getDataBaseType.DataBaseType
        If theDataBaseType = "Server" Or theDataBaseType = "Client" Or theDataBaseType = "Stand Alone" Then

            For Each aPhoto As BELMETEC.CALMEVIO.BELMETEC.PhotoOperation In theAttachments
                Dim aFileName As String
                Dim bFileName As String = aPhoto.Path
                ' The last segment after a backslash is the file name; a path with no backslash
                ' yields the whole string.
                Dim theParts() As String = bFileName.Split("\")
                Dim theCount As Integer = theParts.Length
                aFileName = theParts(theCount - 1)
                ' The image is opened from its stored path and saved under aFileName in
                ' theDirectory.
                Dim theImage As New Bitmap(aPhoto.Path)
                theImage.Save(theDirectory + "\" + aFileName)
                Dim basePath As String = System.AppDomain.CurrentDomain.BaseDirectory + "Images\"
                MsgBox(basePath)
                ' Each icon copy has its own Try. File.Copy without overwrite throws when the
                ' target already exists, which happens from the second photo on, and the separate
                ' blocks also keep one missing icon from stopping the others.
                Try
                    System.IO.File.Copy(basePath + "n_txt_green.png", theDirectory + "\" + "n_txt_green.png")
                Catch ex As Exception
                End Try
                Try
                    System.IO.File.Copy(basePath + "n_txt_yellow.png", theDirectory + "\" + "n_txt_yellow.png")
                Catch ex As Exception
                End Try
                Try
                    System.IO.File.Copy(basePath + "n_txt_red.png", theDirectory + "\" + "n_txt_red.png")
                Catch ex As Exception
                End Try
                Try
                    System.IO.File.Copy(basePath + "r_txt_green.png", theDirectory + "\" + "r_txt_green.png")
                Catch ex As Exception
                End Try
                Try
                    System.IO.File.Copy(basePath + "r_txt_red.png", theDirectory + "\" + "r_txt_red.png")
                Catch ex As Exception
                End Try
                Try
                    System.IO.File.Copy(basePath + "NonResAssessment.png", theDirectory + "\" + "NonResAssessment.png")
                Catch ex As Exception
                End Try
                Try
                    System.IO.File.Copy(basePath + "ResAssessment.png", theDirectory + "\" + "ResAssessment.png")
                Catch ex As Exception
                End Try
                Try
                    System.IO.File.Copy(basePath + "NonResProperty.png", theDirectory + "\" + "NonResProperty.png")
                Catch ex As Exception
                End Try
                Try
                    System.IO.File.Copy(basePath + "ResProperty.png", theDirectory + "\" + "ResProperty.png")
                Catch ex As Exception
                End Try
                Try
                    System.IO.File.Copy(basePath + "legend-transparent.png", theDirectory + "\" + "legend-transparent.png")
                Catch ex As Exception
                End Try
            Next

        Else

            MsgBox("Please select a database type. You can find this under the 'Settings' tab in the menu bar", MsgBoxStyle.Information, "Select a task")

        End If
    End Sub

    ''' <summary>
    ''' Choosing a real search item resets the custom field list to its placeholder, keeping one
    ''' criterion at a time. That reset fires cbTheCustomFields_SelectedIndexChanged, which acts
    ''' only above index 0, so the two handlers do not loop. The handler also refreshes
    ''' theDataBaseType.
    ''' </summary>
    Private Sub cbSearchItems_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSearchItems.SelectedIndexChanged
        If Me.cbSearchItems.SelectedIndex > 0 Then
            Me.cbTheCustomFields.SelectedIndex = (0)
        End If
        theDataBaseType = BELMETEC.CALMEVIO.BELMETEC.DataBaseInfo.getDataBaseType.DataBaseType
    End Sub

    ''' <summary>
    ''' Mirror of the search item handler: picking a real custom field resets the search item list
    ''' to its placeholder.
    ''' </summary>
    Private Sub cbTheCustomFields_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbTheCustomFields.SelectedIndexChanged
        If Me.cbTheCustomFields.SelectedIndex > 0 Then
            Me.cbSearchItems.SelectedIndex = (0)
        End If
    End Sub

    ''' <summary>
    ''' Builds the custom field list: a placeholder whose ID is "Default", followed by every field
    ''' from getAllCustomFields. btnSearch_Click tests for that ID.
    ''' </summary>
    Private Sub loadCustomFields()

        Dim theCustomField As New BELMETEC.CALMEVIO.BELMETEC.CustomField
        theCustomField.CustomFieldID = "Default"
        theCustomField.CustomField = "Select One..."
        Dim returnCollection As New BELMETEC.CALMEVIO.BELMETEC.CustomFieldCollection
        returnCollection.add(theCustomField)
        Dim tempCollection As New BELMETEC.CALMEVIO.BELMETEC.CustomFieldCollection
        tempCollection = BELMETEC.CALMEVIO.BELMETEC.CustomField.getAllCustomFields
        For Each aField As BELMETEC.CALMEVIO.BELMETEC.CustomField In tempCollection
            returnCollection.add(aField)
        Next
        With cbTheCustomFields
            .DataSource = returnCollection
            .DisplayMember = "CustomField"
            .ValueMember = "CustomFieldID"
        End With

    End Sub

    ''' <summary>
    ''' Decides whether an assessment preview may appear in the export. It fails when the percent
    ''' damaged, with "%" removed, lies outside 0 to 100. It also fails when latitude, longitude or
    ''' either address line is blank, or when the cause of damage is blank or still contains
    ''' "Select". Any exception, such as a non-numeric percent or a Nothing field, also yields
    ''' False. Example: "45 %" becomes "45 ", converts to 45 and passes.
    ''' </summary>
    Private Function CheckForKML(ByVal aProperty As TheProperty, ByVal thePreview As AssessmentPreview) As Boolean

        Dim theTest As Boolean = True
        Try
            If CDbl(thePreview.PercentDamaged.Replace("%", "")) < 0 Or CDbl(thePreview.PercentDamaged.Replace("%", "")) > 100 Then
                theTest = False
            End If
            If aProperty.Latitude.Trim.Length < 1 Or aProperty.Longitude.Trim.Length < 1 Then
                theTest = False
            End If
            If aProperty.ThePropertyAddress.AddressLine1.Trim.Length < 1 Or aProperty.ThePropertyAddress.AddressLine2.Trim.Length < 1 Then
                theTest = False
            End If
            If thePreview.CauseOfDamage.Trim.Length < 1 Or thePreview.CauseOfDamage.Contains("Select") Then
                theTest = False
            End If
        Catch ex As Exception
            theTest = False
        End Try
        Return theTest

    End Function

    ''' <summary>
    ''' Prepares the assembled KML for XmlDocument.LoadXml. It strips CR, LF, tab, backspace, form
    ''' feed, vertical tab, NUL and double quotes, and it turns "&amp;" into " and " because a bare
    ''' ampersand is not well-formed XML. The generated markup quotes its attributes with single
    ''' quotes, so dropping double quotes leaves the tags intact. The replacements cover the whole
    ''' text, CDATA content included.
    ''' </summary>
    Private Function removeAllControlChars(ByVal theString As String) As String

        theString = theString.Replace(vbCrLf, "")
        theString = theString.Replace(Chr(13) & Chr(10), "")
        theString = theString.Replace(Chr(9), "")
        theString = theString.Replace(Chr(8), "")
        theString = theString.Replace(Chr(13), "")
        theString = theString.Replace(Chr(12), "")
        theString = theString.Replace(Chr(10), "")
        theString = theString.Replace(Chr(0), "")
        theString = theString.Replace("""", "")
        theString = theString.Replace(Chr(11), "")
        theString = theString.Replace("&", " and ")
        Return theString

    End Function

    ''' <summary>
    ''' Shows the freeware notice modally, then starts the export unless one is already running. The
    ''' popup is centred on the MDI parent as a 300 by 300 window. For example, a parent at screen
    ''' (100, 50) sized 1200 by 800 gives X = 100 + 600 - 150 = 550 and Y = 50 + 400 - 150 = 300.
    ''' This form is disabled while the worker runs, and RunWorkerCompleted replaces it rather than
    ''' re-enabling it.
    ''' </summary>
    Private Sub pbKML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbKML.Click

        theMessage = New frmMessage
        theMessage.BannerText = "Freeware Use Permission"
        theMessage.theMessage = "The user is responsible for obtaining permission for use of Freeware for anything other than personal use."
        theMessage.ShowDialog()

        ' A busy worker receives a cancel request and the user is asked to try again; DoWork reads
        ' no cancellation flag, so the running export goes on to its end.
        If bcgWorker1.IsBusy Then
            bcgWorker1.CancelAsync()
            theMessage.BannerText = "GeoReferenced File"
            theMessage.theMessage = "Please try again ..."
        Else

            Dim theParentLocation As Point = frmMDIParent.PointToScreen(New Point(0, 0))
            ' The division yields a Double, which is rounded when it is stored in the Integer.
            Dim theX As Integer = theParentLocation.X + frmMDIParent.Width / 2 - 300 / 2
            Dim theY As Integer = theParentLocation.Y + frmMDIParent.Height / 2 - 300 / 2
            thePoint.X = (theX)
            thePoint.Y = (theY)
            popup = New frmProcessing
            popup.Parent = Nothing
            popup.TopLevel = True
            popup.BannerText = "Writing GeoReferenced File..."
            popup.Show()
            popup.Location = thePoint
            Me.Enabled = False

            bcgWorker1.RunWorkerAsync()
        End If

    End Sub

    ''' <summary>
    ''' Runs on the worker thread and builds the whole export. It recreates a temporary folder under
    ''' the application directory and copies the legend and marker icons into it. It then writes one
    ''' Placemark per property with parseable coordinates, saves the parsed KML there as
    ''' KMZInfo.kml, and zips the folder to a unique desktop file. e.Result stays the string "True"
    ''' on success; any exception reaching the outer catch replaces it with the message, which
    ''' RunWorkerCompleted shows.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bcgWorker1.DoWork
        Dim theTest As Boolean = True
        e.Result = "True"
        Dim g1 As Boolean = True
        Dim theFileName, theComponent, theKML, theDirectory, theAddress As String
        Dim actualAssignment As Assignment
        Dim status As String
        Dim inspector As String
        Try
            ' The document is built as one string and is parsed as XML only at the end, after the
            ' control characters are removed.
            theKML = "<?xml version='1.0' encoding='UTF-8'?>" + _
                     "<kml xmlns='http://earth.google.com/kml/2.2'>" + _
                      "<Document>"
            Dim theAssessments As New AssessmentCollection
            Dim thePhotoOperations As New PhotoOperationCollection
            Dim thePhoto As New PhotoOperation
            Dim theAddressRecord As New ThePropertyAddress
            Dim theOutputSummary As New OutputSummary
            Dim theStructureView As String = ""
            Dim theStreetSuffix As New StreetSuffix
            Dim theDamageType As New DamageType
            Dim outputCauseOfDamage As String
            Dim imagePath As String = ""
            Dim thePlacemark As String = ""
            ' Deleting and recreating the folder on each run keeps photos and KML from an earlier
            ' export out of the new zip.
            theDirectory = System.AppDomain.CurrentDomain.BaseDirectory + "TempKMLInfo\"

            If Directory.Exists(theDirectory) = False Then
                Directory.CreateDirectory(theDirectory)
            Else
                Directory.Delete(theDirectory, True)
                Directory.CreateDirectory(theDirectory)
            End If

            ' Unlike the copies in putStuffInDirectory these are unguarded, so a missing icon
            ' aborts the export through the outer catch.
            System.IO.File.Copy(System.AppDomain.CurrentDomain.BaseDirectory + "Images\n_txt_green.png", theDirectory + "n_txt_green.png")
            System.IO.File.Copy(System.AppDomain.CurrentDomain.BaseDirectory + "Images\n_txt_yellow.png", theDirectory + "n_txt_yellow.png")
            System.IO.File.Copy(System.AppDomain.CurrentDomain.BaseDirectory + "Images\n_txt_red.png", theDirectory + "n_txt_red.png")
            System.IO.File.Copy(System.AppDomain.CurrentDomain.BaseDirectory + "Images\r_txt_green.png", theDirectory + "r_txt_green.png")
            System.IO.File.Copy(System.AppDomain.CurrentDomain.BaseDirectory + "Images\r_txt_red.png", theDirectory + "r_txt_red.png")
            System.IO.File.Copy(System.AppDomain.CurrentDomain.BaseDirectory + "Images\NonResAssignment.png", theDirectory + "NonResAssignment.png")
            System.IO.File.Copy(System.AppDomain.CurrentDomain.BaseDirectory + "Images\ResAssignment.png", theDirectory + "ResAssignment.png")
            System.IO.File.Copy(System.AppDomain.CurrentDomain.BaseDirectory + "Images\NonResProperty.png", theDirectory + "NonResProperty.png")
            System.IO.File.Copy(System.AppDomain.CurrentDomain.BaseDirectory + "Images\ResProperty.png", theDirectory + "ResProperty.png")
            System.IO.File.Copy(System.AppDomain.CurrentDomain.BaseDirectory + "Images\legend-transparent.png", theDirectory + "legend-transparent.png")

            ' The legend image is pinned to the top-left corner of the screen; a size of 0 by 0
            ' keeps the image at its own size.
            theComponent = "<ScreenOverlay>" + _
                             "<name>Legend name</name>" + _
                             "<color>ffffffff</color>" + _
                              "<Icon><href>legend-transparent.png</href></Icon>" + _
                              "<overlayXY x='0' y='1' xunits='fraction' yunits='fraction'/>" + _
                              "<screenXY x='0' y='1' xunits='fraction' yunits='fraction'/>" + _
                              "<rotationXY x='0' y='0' xunits='fraction' yunits='fraction'/>" + _
                              "<size x='0' y='0' xunits='fraction' yunits='fraction'/>" + _
                             "</ScreenOverlay>"

            theKML += theComponent

            Dim theAttachments As New PhotoOperationCollection
            theAddress = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Desktop)
            theFileName = theAddress + "\" + "SDE Spatial Data" + "\" + "dir"

            Dim thePropertyCollection As New ThePropertyCollection
            ' Every property is considered. One whose coordinates fail to parse is skipped
            ' entirely, while one with no valid assessments still gets a marker.
            thePropertyCollection = TheProperty.getAllProperties
            Dim recordsExist As Boolean = False
            For Each aProperty As TheProperty In thePropertyCollection

                Dim thePreviewCol As New AssessmentPreviewCollection
                thePreviewCol = AssessmentPreview.getAssessmentPreviewsForProperty(aProperty.ThePropertyID)
                actualAssignment = New Assignment
                ' Only the exact value "Server" reads from the server. There, a failed lookup
                ' leaves the property without an assignment, whereas a failed local lookup throws
                ' to the outer catch and aborts the whole export.
                If theDataBaseType = "Server" Then
                    Try
                        actualAssignment = AssignmentDB.getCurrentAssignmentForProperty(aProperty.ThePropertyID, "Server")
                    Catch ex As Exception
                        actualAssignment.AssignmentID = Nothing
                    End Try
                Else
                    actualAssignment = AssignmentDB.getCurrentAssignmentForProperty(aProperty.ThePropertyID, "Local")
                End If
                ' The placemark is assembled in three pieces. This opening ends inside href, the
                ' icon name chosen below is appended next, and theName supplies ".png</href>" and
                ' the rest. The href therefore names one of the icons copied into the folder root,
                ' for example "r_txt_green.png".
                thePlacemark = "<Placemark>" + _
                                "<Style>" + _
                                 "<IconStyle>" + _
                                  "<Icon>" + _
                                    "<href>"
                ' The suffix is looked up before the address check, so the lookup runs even for
                ' properties whose name falls back to "Not Provided".
                Dim theSuffixName As String = BELMETEC.CALMEVIO.BELMETEC.StreetSuffix.getStreetSuffix(aProperty.ThePropertyAddress.StreetSuffixID).StreetSuffix
                Dim theName As String = ".png</href>" + _
                                        "<x>64</x>" + _
                                        "<y>32</y>" + _
                                        "<w>55</w>" + _
                                        "<h>55</h>" + _
                                      "</Icon>" + _
                                     "</IconStyle>" + _
                                    "</Style>" + _
                                   "<name>Not Provided</name>" + _
                                   "<description>"

                ' Only a property with an address record gets its address lines and street suffix
                ' as the placemark name.
                If aProperty.ThePropertyAddress.ThePropertyAddressID IsNot Nothing Then

                    theName = ".png</href>" + _
                            "<x>64</x>" + _
                            "<y>32</y>" + _
                            "<w>55</w>" + _
                            "<h>55</h>" + _
                          "</Icon>" + _
                         "</IconStyle>" + _
                        "</Style>" + _
                       "<name>" + aProperty.ThePropertyAddress.AddressLine1 + " " + _
                                  aProperty.ThePropertyAddress.AddressLine2.ToString + " " + _
                                  theSuffixName + "</name>" + _
                       "<description>"
                End If

                Dim assignmentText As String = ""
                ' When there is an assignment, its current status, status date and field inspector
                ' are added to the description, each read from the server or the local store
                ' according to theDataBaseType.
                If actualAssignment.AssignmentID IsNot Nothing Then
                    Dim currentAssignment As New AssignmentStatus
                    If theDataBaseType = "Server" Then
                        currentAssignment = AssignmentStatusDB.getActiveStatusDefineDB(actualAssignment.AssignmentID, "Server")
                    Else
                        currentAssignment = AssignmentStatusDB.getActiveStatusDefineDB(actualAssignment.AssignmentID, "Local")
                    End If
                    status = currentAssignment.AssignmentStatusID
                    If theDataBaseType = "Server" Then
                        inspector = FieldInspectorDB.getFieldInspectorFromServer(actualAssignment.FieldInspectorID).FieldInspectorName
                    Else
                        inspector = FieldInspectorDB.getFieldInspector(actualAssignment.FieldInspectorID).FieldInspectorName
                    End If

                    ' Known status IDs 1 to 6 become labels; any other value is shown as the raw
                    ' ID.
                    Select Case status
                        Case "1" : status = "Created"
                        Case "2" : status = "Assigned"
                        Case "3" : status = "Acknowledged"
                        Case "4" : status = "Assessment Started"
                        Case "5" : status = "Assessment Complete"
                        Case "6" : status = "Assignment Closed"

                    End Select

                    assignmentText = "<B><U>Open Assignment : </U></B><br></br> Current Status : " + _
                                        status + " " + _
                                        currentAssignment.StatusDate.ToShortDateString + _
                                        "<br></br> Inspector : " + _
                                        inspector + "<br></br>"

                End If

                ' The conversion uses the current culture; text that does not convert skips the
                ' property, producing no placemark and no error.
                Dim theLat, theLong As Double
                Try
                    theLat = CDbl(aProperty.Latitude)
                    theLong = CDbl(aProperty.Longitude)
                Catch ex As Exception
                    Continue For
                End Try
                ' Collects one HTML snippet per valid assessment, keyed by AssessmentID, while
                ' theMax tracks the highest percent damaged among them for the icon colour. A
                ' Hashtable does not keep insertion order, so the snippets may appear in any order
                ' in the description.
                Dim hshAssessments As Hashtable = New Hashtable
                Dim thePercentDamaged As String = ""
                Dim theDamageSum As String = ""
                Dim theCount As Integer = 0
                Dim theMax As Double = 0
                For Each theAssessmentPreview As AssessmentPreview In thePreviewCol
                    Try

                        If CheckForKML(aProperty, theAssessmentPreview) = True Then

                            Dim theComment As String = ""
                            Try
                                ' Reset for each assessment so that a photo or path from the
                                ' previous assessment is not carried over.
                                thePhoto = Nothing
                                imagePath = ""
                                thePhotoOperations = Nothing
                                theAddressRecord = Nothing
                                theOutputSummary = Nothing
                                theStreetSuffix = Nothing
                                theStructureView = Nothing
                                theDamageType = Nothing
                                outputCauseOfDamage = Nothing

                                thePhotoOperations = PhotoOperation.getAttachments(theAssessmentPreview.AssessmentID)
                                ' When several photos are marked as default, the last one in the
                                ' collection is used.
                                For Each aPhotoOperation As PhotoOperation In thePhotoOperations
                                    If aPhotoOperation.DisplayDefault = True Then
                                        thePhoto = aPhotoOperation
                                    End If
                                Next
                                Dim nHeight As Integer = 0
                                Dim nWidth As Integer = 0
                                If thePhoto Is Nothing = False Then
                                    ' Scales the photo so that its longer side becomes 200 pixels.
                                    ' An 800 by 600 image gives ratio 800 / 200 = 4, so the width
                                    ' is 200 and the height 150. The bitmap is disposed once
                                    ' measured.
                                    Dim defaultImage As Bitmap = Bitmap.FromFile(thePhoto.Path)
                                    Dim ratio As Double
                                    If defaultImage.Height > defaultImage.Width Then
                                        ratio = defaultImage.Height / 200
                                    Else
                                        ratio = defaultImage.Width / 200
                                    End If
                                    nHeight = defaultImage.Height / ratio
                                    nWidth = defaultImage.Width / ratio
                                    defaultImage.Dispose()

                                    ' The photo is added to theAttachments and copied flat into
                                    ' the folder under its lower-cased file name, which the img
                                    ' tag refers to. A second photo with the same file name makes
                                    ' File.Copy throw, and the inner catch then drops that
                                    ' assessment from the description.
                                    theAttachments.add(thePhoto)
                                    Dim theImagePath As String = thePhoto.Path.ToLower
                                    Dim theImageParts() As String = theImagePath.Split("\")
                                    Dim theImageCount As Integer = theImageParts.Length
                                    imagePath = theImageParts(theImageCount - 1)
                                    System.IO.File.Copy(thePhoto.Path, theDirectory + imagePath)
                                End If

                                outputCauseOfDamage = theAssessmentPreview.CauseOfDamage
                                theAddressRecord = aProperty.ThePropertyAddress
                                theStreetSuffix = StreetSuffix.getStreetSuffix(theAddressRecord.StreetSuffixID)

                                theComment = "<B><U>Assessment of : " + theAssessmentPreview.InspectionDate + "</U></B>" + _
                                             "<br></br> Percent Damaged : " + theAssessmentPreview.PercentDamaged + _
                                             "<br></br>Date of Damage : " + theAssessmentPreview.DateOfDamage + _
                                             "<br></br>Date of Inspection : " + theAssessmentPreview.InspectionDate + _
                                             "<br></br>Cause of Damage : " + outputCauseOfDamage + _
                                             "<br></br>"

                                ' The image tag sits in a CDATA section, so it passes XML parsing
                                ' as text. With no default photo the src is empty and both sizes
                                ' are 0.
                                theComment &= "<![CDATA[<img src='" & imagePath & "' width='" & nWidth & "' height='" & nHeight & "'>]]>" & _
                                              "<br></br><br></br> "

                                ' The first valid assessment seeds theMax, and later ones replace
                                ' it only when higher; the percent text is converted to Double for
                                ' the comparison. For example, 30 %, 70 % and 55 % leave theMax at
                                ' 70.
                                If theCount = 0 Then
                                    theMax = theAssessmentPreview.PercentDamaged.Replace("%", "")
                                Else
                                    If theMax < theAssessmentPreview.PercentDamaged.Replace("%", "") Then
                                        theMax = theAssessmentPreview.PercentDamaged.Replace("%", "")
                                    End If
                                End If
                                ' Adding an AssessmentID that is already present throws, and the
                                ' inner catch then skips that assessment.
                                hshAssessments.Add(theAssessmentPreview.AssessmentID, theComment)
                                theCount += 1
                                recordsExist = True
                            Catch ex As Exception
                            End Try
                        End If

                    Catch ex As Exception

                        ' Errors outside the inner Try are published with the form name, time,
                        ' stack trace and source, and the loop moves on to the next assessment.
                        Dim theCol As New System.Collections.Specialized.NameValueCollection
                        theCol.Add("Form Name", Me.Name)
                        theCol.Add("Date / Time", Now)
                        theCol.Add("Stack Trace", ex.StackTrace)
                        theCol.Add("The Source", ex.Source)
                        ErrorWriter.Publish(ex, theCol)

                    End Try
                Next
                ' The icon depends on the structure type and on whether the property has any
                ' assessment previews. Residential uses green below 50 percent and red otherwise;
                ' others use green below 40, yellow below 60 and red from 60 up. So 55 is red for
                ' a residential property and yellow for any other. Previews that all failed the
                ' checks leave theMax at 0, which gives green. Without previews, the icon shows
                ' whether a current assignment exists.
                If aProperty.StructureType = "Residential" Then
                    If thePreviewCol.Count > 0 Then
                        If theMax < 50 Then
                            theStructureView = "r_txt_green"
                        Else
                            theStructureView = "r_txt_red"
                        End If
                    Else
                        If actualAssignment.AssignmentID IsNot Nothing Then
                            theStructureView = "ResAssignment"
                        Else
                            theStructureView = "ResProperty"
                        End If
                    End If
                Else
                    If thePreviewCol.Count > 0 Then
                        If theMax < 40 Then
                            theStructureView = "n_txt_green"
                        ElseIf theMax < 60 Then
                            theStructureView = "n_txt_yellow"
                        Else
                            theStructureView = "n_txt_red"
                        End If
                    Else
                        If actualAssignment.AssignmentID IsNot Nothing Then
                            theStructureView = "NonResAssignment"
                        Else
                            theStructureView = "NonResProperty"
                        End If
                    End If

                End If
                ' The assignment text comes first in the description, followed by the assessment
                ' snippets separated by a blank line.
                thePlacemark = thePlacemark + theStructureView + theName + assignmentText
                Dim counter As Integer = 0
                For Each de As DictionaryEntry In hshAssessments
                    If counter = 0 Then
                        thePlacemark &= de.Value
                    Else
                        thePlacemark = thePlacemark & "<br></br>" & de.Value
                    End If
                    counter += 1
                Next
                ' KML coordinates are longitude first, then latitude, then altitude 0; the stored
                ' strings are written, not the parsed Doubles.
                thePlacemark += "</description>" + _
                              "<Point>" + _
                               "<coordinates>" + _
                                aProperty.Longitude + "," + _
                                aProperty.Latitude + ",0" + _
                               "</coordinates>" + _
                              "</Point>" + _
                             "</Placemark>"

                theKML += thePlacemark
                thePlacemark = ""
            Next

            theKML += "</Document>" + _
                    "</kml>"

            Dim theXMLDoc As New XmlDocument()
            theXMLDoc.XmlResolver = Nothing
            ' Parsing fails on any remaining markup character in the data, such as "<" in an
            ' address, and the exception goes to the outer catch. With XmlResolver set to Nothing,
            ' no external resources are resolved during loading.
            theXMLDoc.LoadXml(removeAllControlChars(theKML))
            theXMLDoc.Save(theDirectory + "KMZInfo" + ".kml")
            Dim theDesktopLoc As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            ' The field is updated here on the worker thread and is read by RunWorkerCompleted for
            ' the success message.
            FileName = CheckFileName(FileName)
            ' The whole temporary folder, with its KML, icons and photos, is handed to ZipThisFile
            ' with the desktop path as the destination.
            BELMETEC.ZipTool.ZipThisFile(theDirectory, theDesktopLoc + "\" + FileName)
        Catch ex As Exception
            e.Result = ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork. Any result other than "True" is an error message and is
    ''' appended to the notice. This form then closes and a new frmPick opens in the MDI parent,
    ''' enabled and with a freshly dated FileName.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bcgWorker1.RunWorkerCompleted
        popup.Close()
        If e.Result <> "True" Then
            theMessage = New frmMessage
            theMessage.BannerText = "GeoReferenced File"
            theMessage.theMessage = "There was an error, Please try again. " & e.Result
            theMessage.ShowDialog()
        Else
            theMessage = New frmMessage
            theMessage.BannerText = "GeoReferenced File"
            theMessage.theMessage = "Your data was exported to " + FileName + ", which is located on your desktop."
            theMessage.ShowDialog()
        End If
        Me.Close()
        Dim aFormpick As frmPick = New frmPick
        aFormpick.MdiParent = frmMDIParent
        aFormpick.Show()

    End Sub

    ''' <summary>
    ''' Closes any child already named frmEnterpriseImport, so only the new one remains, then opens
    ''' it with the current database ID.
    ''' </summary>
    Private Sub lnkEnterpriseImport_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEnterpriseImport.LinkClicked
        For Each aMdiChild As Form In Me.MdiParent.MdiChildren
            If aMdiChild.Name = "frmEnterpriseImport" Then aMdiChild.Close()
        Next
        Dim theImport As New frmEnterpriseImport
        theImport.DataBaseID = frmMDIParent.theDataBase.DataBaseID
        theImport.MdiParent = Me.MdiParent
        Me.Cursor = Cursors.WaitCursor
        theImport.Show()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The same single-instance pattern, applied to frmNewProperty.
    ''' </summary>
    Private Sub pbNewProp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbNewProp.Click

        For Each aMdiChild As Form In Me.MdiParent.MdiChildren
            If aMdiChild.Name = "frmNewProperty" Then aMdiChild.Close()
        Next
        Dim NewProperty As New frmNewProperty
        NewProperty.MdiParent = Me.MdiParent
        Me.Cursor = Cursors.WaitCursor
        NewProperty.Show()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The same single-instance pattern, applied to frmDefaultValues.
    ''' </summary>
    Private Sub pbDefaultData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbDefaultData.Click

        For Each aMdiChild As Form In Me.MdiParent.MdiChildren
            If aMdiChild.Name = "frmDefaultValues" Then aMdiChild.Close()
        Next
        Dim theDefaults As New frmDefaultValues
        theDefaults.MdiParent = Me.MdiParent
        Me.Cursor = Cursors.WaitCursor
        theDefaults.Show()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The same single-instance pattern, applied to frmExcelExport.
    ''' </summary>
    Private Sub lnkExcel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkExcel.LinkClicked

        For Each aMdiChild As Form In Me.MdiParent.MdiChildren
            If aMdiChild.Name = "frmExcelExport" Then aMdiChild.Close()
        Next
        Dim theDefaults As New frmExcelExport
        theDefaults.MdiParent = Me.MdiParent
        Me.Cursor = Cursors.WaitCursor
        theDefaults.Show()
        Cursor = Cursors.Default

    End Sub

    Private Sub llManual_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llManual.LinkClicked

        ' The page argument 1 is converted to the String "1" that the delegate expects.
        RaiseEvent ShowHelp("UM", 1)

    End Sub

    Private Sub pbHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbHelp.Click

        RaiseEvent ShowHelp("UM", 1)

    End Sub

    ''' <summary>
    ''' Tries each browser in turn, moving on when Process.Start throws because the program cannot
    ''' be started. Last, it hands the address to the shell to open with the default handler; if
    ''' every attempt fails, nothing is shown.
    ''' </summary>
    Private Sub llWeb_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llWeb.LinkClicked

        Try
            Process.Start("iexplore.exe", "www.fema.gov")
        Catch ex As Exception
            Try
                Process.Start("firefox.exe", "www.fema.gov")
            Catch ex2 As Exception
                Try
                    Process.Start("chrome.exe", "www.fema.gov")
                Catch ex3 As Exception
                    Try
                        Process.Start("www.fema.gov")
                    Catch ex4 As Exception
                    End Try
                End Try
            End Try
        End Try

    End Sub

    ''' <summary>
    ''' Closes the popup if it is still shown. When no export ever ran, popup is Nothing, and the
    ''' NullReferenceException from reading Visible is swallowed.
    ''' </summary>
    Private Sub frmPick_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

        Try
            If popup.Visible = True Then
                popup.Close()
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Keys are lower-cased before matching, so an item key matches regardless of its letter case.
    ''' Each case repeats the corresponding link handler.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Select Case LCase(e.Item.Key)
            Case "exportdata"
                Dim theForm As New frmExportData
                theForm.MdiParent = frmMDIParent
                Me.Cursor = Cursors.WaitCursor
                theForm.Show()
                Me.Cursor = Cursors.Default
            Case "importdata"
                Me.Cursor = Cursors.WaitCursor
                Dim importForm As New frmImport
                importForm.DataBaseType = frmMDIParent.theDataBase.DataBaseType
                importForm.MdiParent = ParentForm
                importForm.Show()
                Me.Cursor = Cursors.Default
            Case "importenterprise"
                For Each aMdiChild As Form In Me.MdiParent.MdiChildren
                    If aMdiChild.Name = "frmEnterpriseImport" Then aMdiChild.Close()
                Next
                Dim theImport As New frmEnterpriseImport
                theImport.DataBaseID = frmMDIParent.theDataBase.DataBaseID
                theImport.MdiParent = Me.MdiParent
                Me.Cursor = Cursors.WaitCursor
                theImport.Show()
                Me.Cursor = Cursors.Default
            Case "exportexcel"
                For Each aMdiChild As Form In Me.MdiParent.MdiChildren
                    If aMdiChild.Name = "frmExcelExport" Then aMdiChild.Close()
                Next
                Dim theDefaults As New frmExcelExport
                theDefaults.MdiParent = Me.MdiParent
                Me.Cursor = Cursors.WaitCursor
                theDefaults.Show()
                Me.Cursor = Cursors.Default
            Case Else
                ' Any key not listed above only shows a message.
                MsgBox("The code for this has not been written!")
        End Select
    End Sub

    Private Sub lnkAppManual_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAppManual.LinkClicked

        RaiseEvent ShowHelp("UM", 1)

    End Sub

    ''' <summary>
    ''' Same browser fallback sequence as llWeb_LinkClicked, for the second link.
    ''' </summary>
    Private Sub lnkWebReferences_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkWebReferences.LinkClicked

        Try
            Process.Start("iexplore.exe", "www.fema.gov")
        Catch ex As Exception
            Try
                Process.Start("firefox.exe", "www.fema.gov")
            Catch ex2 As Exception
                Try
                    Process.Start("chrome.exe", "www.fema.gov")
                Catch ex3 As Exception
                    Try
                        Process.Start("www.fema.gov")
                    Catch ex4 As Exception
                    End Try
                End Try
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Every clicked tool is first widened to 450. keyGenFiles repeats pbKML_Click, and
    ''' keyCreateRec, keyRes and keyNonRes repeat pbNewProp_Click, pbAdd_Click and pbNewNon_Click.
    ''' keyGenOther does nothing.
    ''' </summary>
    Private Sub UltraToolbarsManager1_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles UltraToolbarsManager1.ToolClick

        e.Tool.SharedProps.Width = 450

        Select Case e.Tool.Key

            Case "keyGenFiles"
                theMessage = New frmMessage
                theMessage.BannerText = "Freeware Use Permission"
                theMessage.theMessage = "The user is responsible for obtaining permission for use of Freeware for anything other than personal use."
                theMessage.ShowDialog()

                ' Same busy check as pbKML_Click; both paths share bcgWorker1 and popup, so a
                ' second start while the worker runs only requests cancellation.
                If bcgWorker1.IsBusy Then
                    bcgWorker1.CancelAsync()
                    theMessage.BannerText = "GeoReferenced File"
                    theMessage.theMessage = "Please try again ..."
                Else

                    Dim theParentLocation As Point = frmMDIParent.PointToScreen(New Point(0, 0))
                    Dim theX As Integer = theParentLocation.X + frmMDIParent.Width / 2 - 300 / 2
                    Dim theY As Integer = theParentLocation.Y + frmMDIParent.Height / 2 - 300 / 2
                    thePoint.X = (theX)
                    thePoint.Y = (theY)
                    popup = New frmProcessing
                    popup.Parent = Nothing
                    popup.TopLevel = True
                    popup.BannerText = "Writing GeoReferenced File..."
                    popup.Show()
                    popup.Location = thePoint
                    Me.Enabled = False

                    bcgWorker1.RunWorkerAsync()
                End If
            Case "keyGenOther"

            Case "keyCreateRec"
                For Each aMdiChild As Form In Me.MdiParent.MdiChildren
                    If aMdiChild.Name = "frmNewProperty" Then aMdiChild.Close()
                Next
                Dim NewProperty As New frmNewProperty
                NewProperty.MdiParent = Me.MdiParent
                Me.Cursor = Cursors.WaitCursor
                NewProperty.Show()
                Cursor = Cursors.Default
            Case "keyRes"
                Try
                    Dim theAddForm As New frmNewResidential
                    theAddForm.CheckLatLong = frmMDIParent.checkLatLong
                    theAddForm.DataBaseID = frmMDIParent.theDataBase.DataBaseID
                    theAddForm.MdiParent = frmMDIParent
                    Me.Cursor = Cursors.WaitCursor
                    theAddForm.Show()
                    Me.Cursor = Cursors.Default
                Catch ex As Exception
                    Cursor = Cursors.Default
                    MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
                Finally
                    Cursor = Cursors.Default
                End Try
            Case "keyNonRes"

                Dim theNonResForm As New frmNewCommercial
                theNonResForm.CheckLatLong = frmMDIParent.checkLatLong
                theNonResForm.DataBaseID = frmMDIParent.theDataBase.DataBaseID
                theNonResForm.MdiParent = frmMDIParent
                Me.Cursor = Cursors.WaitCursor
                theNonResForm.Show()
                Me.Cursor = Cursors.Default
            Case Else
                MsgBox("The code for this has not been written!")
        End Select
    End Sub
End Class
