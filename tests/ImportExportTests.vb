Imports System.ComponentModel
Imports System.IO
Imports System.Reflection
Imports BELMETEC.CALMEVIO.BELMETEC
Imports Xunit
Imports ZenveNor

''' <summary>The import and export jobs through their forms' own handlers and workers on the test database.</summary>
<Collection("Database")>
Public Class ImportExportTests
    Implements IClassFixture(Of TestDatabase)

    ''' <summary>
    ''' The shared database fixture; its Folder receives exports, photos and the source files
    ''' imported here.
    ''' </summary>
    Private ReadOnly db As TestDatabase

    Public Sub New(ByVal db As TestDatabase)
        Me.db = db
    End Sub

    ''' <summary>Calls a form's private handler, or reads (one argument: sets) its field or control.</summary>
    Private Shared Function Mb(ByVal o As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        ' Static is included so shared handlers, fields and properties are found as well as
        ' instance ones.
        Dim fl = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.Static
        ' Looked up by name alone, so a name must not be overloaded; handlers take their (sender,
        ' e) pair through args.
        Dim m = o.GetType().GetMethod(name, fl)
        ' A method wins over a property or field of the same name, and its return value (Nothing
        ' for a Sub) is passed back.
        If m IsNot Nothing Then Return m.Invoke(o, args)
        Dim p = o.GetType().GetProperty(name, fl)
        ' Properties are only read here; any args are ignored.
        If p IsNot Nothing Then Return p.GetValue(o)
        Dim f = o.GetType().GetField(name, fl)
        ' With one argument the field is set and then read back, so the call returns the new
        ' value; with none it is only read.
        If args.Length = 1 Then f.SetValue(o, args(0))
        Return f.GetValue(o)
    End Function

    ''' <summary>Runs a form's background-worker DoWork handler on this thread and returns its result.</summary>
    Private Shared Function Work(ByVal o As Object, ByVal handler As String) As Object
        ' No argument is given; each DoWork handler used here leaves its output in e.Result.
        Dim e As New DoWorkEventArgs(Nothing)
        ' Calls the handler directly with a Nothing sender on the test's own thread, so no worker
        ' thread starts and no completed event fires; tests call the completion handlers
        ' themselves where needed.
        Mb(o, handler, Nothing, e)
        ' Nothing if the handler set no result.
        Return e.Result
    End Function

    ''' <summary>A residential property with one assessment (ReportTests.SaveAssessment, as the forms save them), its repair percentage and a photo.</summary>
    Private Function AddAssessment(ByVal last As String) As Assessment
        ' Loads the assessment back after saving it the way the assessment forms do, so later
        ' changes go through the data class.
        Dim a = Assessment.GetAssessment(ReportTests.SaveAssessment("Residential", last, "42.8 %", "$60,000.00"))
        ' Written again and saved, so the stored repair percentage is sure to be "42.8 %".
        a.RepairRecon = "42.8 %"
        Assessment.UpdateAssessment(a)
        ' The file holds the text "photo", which export and import checks compare to prove it was
        ' copied whole.
        File.WriteAllText(Path.Combine(db.Folder, last & ".jpg"), "photo")
        ' The photo is attached by full path, built with a backslash.
        PhotoOperation.addPhoto(Guid.NewGuid().ToString(), "front", a.AssessmentID, True, db.Folder & "\" & last & ".jpg", True)
        Return a
    End Function

    ''' <summary>Export SDE Data as frmExportData does it after "Check All" and "Export": returns the package folder.</summary>
    Private Function ExportPackage() As String
        Dim f As New frmExportData()
        ' Default search values leave every filter empty, so the search worker finds all records.
        f.LoadDefaultValuesForSearch()
        ' Stores the search result's "newDataSet" in the form's ds field, as its completion
        ' handler would, because the next worker reads ds.
        Mb(f, "ds", CType(Work(f, "BackgroundWorker1_DoWork"), Hashtable)("newDataSet"))
        ' Runs the worker behind Check All on that ds before the export, keeping the order the
        ' form needs.
        Work(f, "bcgWorker5_DoWork")
        Dim folder = Path.Combine(db.Folder, "SDE Assessments")
        ' The target folder has to exist before ExportData writes into it.
        Directory.CreateDirectory(folder)
        Mb(f, "SelectedPath", folder)
        ' ExportData returns "Complete" when it finishes.
        Assert.Equal("Complete", Mb(f, "ExportData"))
        Return folder
    End Function

    <Fact>
    Public Sub ExportData_WritesSummaryPropertyAssessmentAndPhoto()
        Dim a = AddAssessment("Lee")
        Dim folder = ExportPackage()
        Dim summary As New DataSet()
        ' SummaryData.xml at the package root lists each exported assessment.
        summary.ReadXml(Path.Combine(folder, "SummaryData.xml"))
        Dim row = summary.Tables("Assessments").Select("AssessmentID = '" & a.AssessmentID & "'")(0)
        ' Both dates go through ToString, so the comparison survives the XML round trip at the
        ' precision ToString shows.
        Assert.Equal(Assessment.GetAssessment(a.AssessmentID).DateOfLastModification.ToString(), CDate(row("DateOfLastModification")).ToString())
        Assert.True(CBool(row("IsComplete")))
        ' FileReferenceA holds a relative path with backslashes; turning them into forward slashes
        ' lets GetDirectoryName take the record's sub-folder, which is then joined to the package
        ' folder.
        Dim sub1 = Path.Combine(folder, Path.GetDirectoryName(row("FileReferenceA").ToString().Replace("\", "/")))
        ' The property file, the assessment file and the photo are all in that one sub-folder.
        Assert.True(File.Exists(Path.Combine(sub1, "PropertyData.xml")))
        Assert.True(File.Exists(Path.Combine(sub1, "AssessmentData1.xml")))
        Assert.Equal("photo", File.ReadAllText(Path.Combine(sub1, "Lee.jpg")))
        ' 21 properties found make three pages of ten
        Using p As New frmExportData()
            p.LoadDefaultValuesForSearch()
            Dim result = Work(p, "BackgroundWorker1_DoWork")
            ' The total is set before the completion handler runs, so paging works from 21
            ' records: ten per page gives pages of 10, 10 and 1, so 3.
            p.TotalNumofPropertyRecords = "21"
            ' The completion handler gets the worker's result exactly as a finished worker would
            ' pass it.
            Mb(p, "BackgroundWorker1_RunWorkerCompleted", Nothing, New RunWorkerCompletedEventArgs(result, Nothing, False))
            Assert.Equal("Page 1 of 3", Ctl(Of Infragistics.Win.Misc.UltraLabel)(p, "lblPageNum").Text)
        End Using
        ' exporting into a folder within an export folder is refused, and the form is usable again
        Dim context = Threading.SynchronizationContext.Current
        ' With a Windows Forms context, the worker's completion is posted back to this thread,
        ' where it runs while Pump processes messages.
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Using p As New frmExportData() With {.MdiParent = Mdi()}
            ' The load handler is called directly because the form is never shown.
            Mb(p, "frmExport_Load", p, EventArgs.Empty)
            ' The chosen folder already holds an export package, which makes the target a folder
            ' within an export folder.
            CType(Mb(p, "FolderBrowserDialog1"), FolderBrowserDialog).SelectedPath = folder
            Dim shown = Messages(Sub()
                                     ' The export click starts bcgWorker7; Pump keeps handling
                                     ' messages until it is no longer busy, and any modal message
                                     ' is accepted through its AcceptButton.
                                     Mb(p, "btnExport_Click", Nothing, EventArgs.Empty)
                                     Pump(Function() Not CType(Mb(p, "bcgWorker7"), BackgroundWorker).IsBusy)
                                 End Sub, Sub(m) If m.Modal AndAlso m.AcceptButton IsNot Nothing Then m.AcceptButton.PerformClick())
            ' Restored before asserting, so later tests run under the context they started with.
            Threading.SynchronizationContext.SetSynchronizationContext(context)
            ' Exactly one message, the refusal, is shown.
            Assert.Equal({"Please select another directory."}, shown)
            ' After the refusal the panel is enabled again, so the form can still be used.
            Assert.True(Ctl(Of Control)(p, "UltraPanel2").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ExportData_FilterWithNoStructureType_LeavesClearFiltersUsable()
        Using f As New frmExportData()
            f.Show()
            ' Filter is clicked with no structure type chosen.
            Ctl(Of Button)(f, "btnFilter").PerformClick()
            Assert.True(Ctl(Of Button)(f, "btnClearAllFilters").Enabled)
        End Using
        ' only a 'to' date, then a zip code start: each finds the saved assessment
        Dim a = AddAssessment("Cruz")
        Using p As New frmExportData()
            p.LoadDefaultValuesForSearch()
            ' Only the 'to' date is set; the 'from' date keeps its default.
            p.AssessmentDateTo = "12/31/2026"
            For Each zip In {"", "3660"}
                ' A Nothing searchItem means no text search; "3660" is then tried as the start of
                ' the zip code.
                p.searchItem = If(zip = "", Nothing, "Zip Code") : p.searchCriteria = zip
                ' Tables(1) of the search result holds the assessments.
                Dim found As DataSet = CType(Work(p, "BackgroundWorker1_DoWork"), Hashtable)("newDataSet")
                Assert.NotEmpty(found.Tables(1).Select("AssessmentID = '" & a.AssessmentID & "'"))
            Next
            ' one date with a one-digit month and day keeps the structure type filter
            TestDatabase.Run(db.DataFile, "UPDATE tblAssessment SET DateOfAssessment = '1/2/2026' WHERE AssessmentID = ?", a.AssessmentID)
            ' The saved record is residential, so an empty result under NonResidential shows the
            ' structure type filter still applies next to the single date.
            p.AssessmentDateTo = "" : p.AssessmentDate = "1/2/2026" : p.StructureType = "NonResidential" : p.searchItem = Nothing
            Dim other As DataSet = CType(Work(p, "BackgroundWorker1_DoWork"), Hashtable)("newDataSet")
            Assert.Empty(other.Tables(1).Select("AssessmentID = '" & a.AssessmentID & "'"))
        End Using
        ' clearing all filters after a date range lists it again (the worker reports back through the form's message loop)
        Dim context = Threading.SynchronizationContext.Current
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Using c As New frmExportData() With {.MdiParent = Mdi()}
            Mb(c, "frmExport_Load", c, EventArgs.Empty)
            ' This date range leaves the record out before the filters are cleared.
            c.AssessmentDate = "1/1/2000" : c.AssessmentDateTo = "1/2/2000"
            Messages(Sub()
                         Mb(c, "btnClearAllFilters_Click", Nothing, EventArgs.Empty)
                         ' Pump runs messages until the search worker is done, so its completion
                         ' has filled ds before the assert; message boxes are closed as they
                         ' appear.
                         Pump(Function() Not CType(Mb(c, "bcgWorker1"), BackgroundWorker).IsBusy)
                     End Sub, Sub(m) If m.GetType().Name = "MessageBoxForm" Then m.Close())
            Threading.SynchronizationContext.SetSynchronizationContext(context)
            ' After clearing, ds lists the assessment again.
            Assert.NotEmpty(CType(Mb(c, "ds"), DataSet).Tables(1).Select("AssessmentID = '" & a.AssessmentID & "'"))
        End Using
    End Sub

    <Fact>
    Public Sub ImportData_BringsBackAnExportedPropertyAndAssessment()
        Dim a = AddAssessment("Diaz")
        ' The export runs first, and deleting the property afterwards means the import has to
        ' bring it back.
        Dim folder = ExportPackage()
        ThePropertyDB.deleteProperty(a.PropertyID)
        Dim f As New frmImport()
        ' The load handler runs with a Nothing sender, since the form is never shown.
        Mb(f, "frmImport_Load", Nothing, EventArgs.Empty)
        Mb(f, "selectedPath", folder)
        ' CreateSummaryDataSet gives the shape that ReadXml fills with the package's summary.
        Dim summary As DataSet = Mb(f, "CreateSummaryDataSet")
        summary.ReadXml(folder & "\SummaryData.xml")
        Mb(f, "SummaryDataSet", summary)
        ' The listing worker puts properties in Tables(0) and assessments in Tables(1), each with
        ' import and overwrite columns.
        Dim ds As DataSet = CType(Work(f, "BackgroundWorker_DoWork"), Hashtable)("newDataSet")
        ' Only this property and its assessment are ticked for import, as a user would tick them.
        For Each r As DataRow In ds.Tables(0).Select("PropertyID = '" & a.PropertyID & "'") : r("Import Property") = True : Next
        For Each r As DataRow In ds.Tables(1).Select("AssessmentID = '" & a.AssessmentID & "'") : r("Import Assessment") = True : Next
        ' The import worker reads the ticked rows from the ds field, so it is set before the
        ' worker runs.
        Mb(f, "ds", ds)
        Work(f, "BackgroundWorker1_DoWork")
        ' The parcel number saved with the assessment ("P-" and the last name) comes back.
        Assert.Equal("P-Diaz", ThePropertyDB.getTheProperty(a.PropertyID).ParcelNumber)
        Dim back = Assessment.GetAssessment(a.AssessmentID)
        ' The date is read back as text in month/day/year form with two-digit month and day.
        Assert.Equal("12/01/2026", back.DateOfAssessment)
        Dim photo = PhotoOperation.getAttachments(a.AssessmentID)
        Assert.Equal(1, photo.Count)
        ' The photo is attached again with its content intact.
        Assert.Equal("photo", File.ReadAllText(photo.item(0).Path))
    End Sub

    <Fact>
    Public Sub ImportData_OverwriteFromAFileMissingAColumn_KeepsTheStoredAssessment()
        Dim a = AddAssessment("Roy")
        Dim folder = ExportPackage()
        ' The assessment file that holds this assessment is found by its ID, wherever it sits in
        ' the package.
        Dim file1 = Directory.GetFiles(folder, "AssessmentData*.xml", SearchOption.AllDirectories).First(Function(p) File.ReadAllText(p).Contains(a.AssessmentID))
        ' Removes every InspectorPhone element, so that column is missing from the file the import
        ' reads.
        File.WriteAllText(file1, Text.RegularExpressions.Regex.Replace(File.ReadAllText(file1), "<InspectorPhone>.*?</InspectorPhone>", ""))
        Dim f As New frmImport()
        Mb(f, "frmImport_Load", Nothing, EventArgs.Empty)
        Mb(f, "selectedPath", folder)
        Dim summary As DataSet = Mb(f, "CreateSummaryDataSet")
        summary.ReadXml(folder & "\SummaryData.xml")
        Mb(f, "SummaryDataSet", summary)
        Dim ds As DataSet = CType(Work(f, "BackgroundWorker_DoWork"), Hashtable)("newDataSet")
        ' Only overwriting is ticked; the stored assessment already exists.
        ds.Tables(1).Select("AssessmentID = '" & a.AssessmentID & "'")(0)("Overwrite Assessment") = True
        Mb(f, "ds", ds)
        ' Messages raised by the import are closed.
        Messages(Sub() Work(f, "BackgroundWorker1_DoWork"), Sub(m) m.Close())
        ' The stored assessment keeps its single photo attachment.
        Assert.Equal(1, PhotoOperation.getAttachments(a.AssessmentID).Count)
    End Sub

    <Fact>
    Public Sub ImportData_OverwriteAllThenOnePropertyUnticked_KeepsThatStoredProperty()
        Dim a = AddAssessment("Abe")
        Dim folder = ExportPackage()
        ' The stored parcel is changed after the export, so an overwrite would show up as "P-Abe"
        ' replacing "P-Kept".
        TestDatabase.Run(db.DataFile, "UPDATE tblProperty SET ParcelNumber = 'P-Kept' WHERE PropertyID = ?", a.PropertyID)
        Dim f As New frmImport()
        Mb(f, "frmImport_Load", Nothing, EventArgs.Empty)
        Mb(f, "selectedPath", folder)
        Dim summary As DataSet = Mb(f, "CreateSummaryDataSet")
        summary.ReadXml(folder & "\SummaryData.xml")
        Mb(f, "SummaryDataSet", summary)
        Messages(Sub()
                     ' The listing completion handler builds one property view per property in
                     ' FlowLayoutPanel1, which the untick step needs.
                     Mb(f, "BackgroundWorker_RunWorkerCompleted", Nothing, New RunWorkerCompletedEventArgs(Work(f, "BackgroundWorker_DoWork"), Nothing, False))
                     ' Overwrite All ticked, then the user unticks this property's overwrite box
                     Mb(f, "overwriteAllChecked", True)
                     Work(f, "bcgWorker7_DoWork")
                     ' Its completion handler runs by hand, because Work fires no completed event.
                     Mb(f, "bcgWorker7_RunWorkerCompleted", Nothing, New RunWorkerCompletedEventArgs(Nothing, Nothing, False))
                     ' The untick comes after Overwrite All has been applied, so this single box
                     ' must win for this property.
                     Mb(Ctl(Of FlowLayoutPanel)(f, "FlowLayoutPanel1").Controls.OfType(Of ucPropertyView)().First(Function(v) v.PropertyID = a.PropertyID), "cbOverwriteProperty").Checked = False
                     Work(f, "BackgroundWorker1_DoWork")
                 End Sub, Sub(m) m.Close())
        ' "P-Kept" shows the unticked property was not overwritten.
        Assert.Equal("P-Kept", ThePropertyDB.getTheProperty(a.PropertyID).ParcelNumber)
    End Sub

    <Fact>
    Public Sub EnterpriseImport_CsvWithMappedColumns_AddsParsedProperties()
        Dim csv = Path.Combine(db.Folder, "owners.csv")
        ' Two owners: the first gives its state as "Alabama", the second as "AL".
        File.WriteAllText(csv, "First,Last,Address,City,County,State,Zip,Parcel" & vbCrLf & "Cy,Fox,7 Elm Road,Mobile,Mobile,Alabama,36604,E-1" & vbCrLf & "Di,Ng,9 Bay Street,Mobile,Mobile,AL,36605,E-2" & vbCrLf)
        Dim f As New frmEnterpriseImport()
        Mb(f, "OriginalFileLocation", csv)
        ' fileUpload reads the file at OriginalFileLocation.
        Mb(f, "fileUpload")
        ' cbValues chooses the separator; below it is also set by its text, "|" or ",".
        Mb(f, "cbValues").SelectedIndex = 1
        ' Eight columns, one per header field.
        Mb(f, "nupNumberOfColumns").Value = 8
        ' Index 1 is the choice used for files whose first line holds the headers; index 2, used
        ' below, is for headers typed in.
        Mb(f, "cbHeaders").SelectedIndex = 1
        ' The format handler is given its own button as sender.
        Mb(f, "btFormatCSV_Click", Mb(f, "btFormatCSV"), EventArgs.Empty)
        Mb(f, "btCSVImport_Click", Nothing, EventArgs.Empty)
        ' Each mapping box is paired with the file column at its position: owner first and last
        ' name, address, city, county, state, zip, parcel.
        For Each m In {"cbOFN", "cbOLN", "cbAddressLine1", "cbCity", "cbCounty", "cbState", "cbZip", "cbParcelNumber"}.Select(Function(c, i) New With {c, i})
            ' The index is one past the box's first item, so the box at position i picks column i.
            Mb(f, m.c).SelectedIndex = m.i + 1
        Next
        Mb(f, "cboOFNParse").SelectedIndex = 1
        ' These parse choices split "9 Bay Street" into number "9", street "Bay" and suffix
        ' "Street", as checked below.
        Mb(f, "cbAddressLine1Parse").SelectedIndex = 2
        ' refreshDataTable's output is stored as importDataTable before loadMappings reads it.
        Mb(f, "importDataTable", Mb(f, "refreshDataTable"))
        Mb(f, "loadMappings")
        ' The worker's result text reports how many records were written.
        Assert.Contains("Wrote 2 records", Work(f, "bcgWorker1_DoWork").ToString())
        Dim rows = TestDatabase.Run(db.DataFile, "SELECT a.* FROM tblProperty p INNER JOIN tblPropertyAddress a ON a.PropertyID = p.PropertyID WHERE p.ParcelNumber = ?", "E-2")
        Assert.Equal("Di", rows.Rows(0)("FirstName"))
        Assert.Equal("Ng", rows.Rows(0)("LastName"))
        Assert.Equal("9", rows.Rows(0)("AddressLine1"))
        Assert.Equal("Bay", rows.Rows(0)("AddressLine2").ToString().Trim())
        Assert.Equal("Street", StreetSuffix.getStreetSuffix(rows.Rows(0)("StreetSuffixID")).StreetSuffix)
        ' "AL" resolves to the state named "Alabama".
        Assert.Equal("Alabama", State.getState(rows.Rows(0)("StateID")).State)
        ' an XML file of three records imports all three, also when its schema holds a table with no rows
        Dim xml = Path.Combine(db.Folder, "owners.xml")
        Dim owners As New DataSet("Owners")
        owners.Tables.Add("Owner").Columns.Add("Parcel")
        For Each parcel In {"X-1", "X-2", "X-3"} : owners.Tables(0).Rows.Add(parcel) : Next
        For Each mode In {XmlWriteMode.IgnoreSchema, XmlWriteMode.WriteSchema}
            ' In the second pass the schema also carries an empty Note table.
            If mode = XmlWriteMode.WriteSchema Then owners.Tables.Add("Note").Columns.Add("Text")
            owners.WriteXml(xml, mode)
            Dim x As New frmEnterpriseImport()
            Mb(x, "OriginalFileLocation", xml)
            Mb(x, "fileUpload")
            ' XML needs no separator or column settings before formatting.
            Mb(x, "btFormatCSV_Click", Mb(x, "btFormatCSV"), EventArgs.Empty)
            Mb(x, "btCSVImport_Click", Nothing, EventArgs.Empty)
            Mb(x, "cbParcelNumber").SelectedIndex = 1
            Mb(x, "importDataTable", Mb(x, "refreshDataTable"))
            Mb(x, "loadMappings")
            ' Three records in both passes, so the empty table adds nothing and stops nothing.
            Assert.Contains("Wrote 3 records", Work(x, "bcgWorker1_DoWork").ToString())
        Next
    End Sub

    <Fact>
    Public Sub EnterpriseImport_FirmZoneA10_StoresTheA1ToA30Zone()
        Dim csv = Path.Combine(db.Folder, "zones.csv")
        File.WriteAllText(csv, "Parcel,Zone" & vbCrLf & "Z-1,A10")
        Dim f As New frmEnterpriseImport()
        Mb(f, "OriginalFileLocation", csv)
        Mb(f, "fileUpload")
        Mb(f, "cbValues").SelectedIndex = 1
        Mb(f, "nupNumberOfColumns").Value = 2
        Mb(f, "cbHeaders").SelectedIndex = 1
        Mb(f, "btFormatCSV_Click", Mb(f, "btFormatCSV"), EventArgs.Empty)
        Mb(f, "btCSVImport_Click", Nothing, EventArgs.Empty)
        Mb(f, "cbParcelNumber").SelectedIndex = 1
        ' Index 2 picks the second column, Zone.
        Mb(f, "cbFirmZone").SelectedIndex = 2
        Mb(f, "importDataTable", Mb(f, "refreshDataTable"))
        Mb(f, "loadMappings")
        Assert.Contains("Wrote 1 records", Work(f, "bcgWorker1_DoWork").ToString())
        Dim rows = TestDatabase.Run(db.DataFile, "SELECT n.FirmZoneID FROM tblProperty p INNER JOIN tblNFIPInfo n ON n.PropertyID = p.PropertyID WHERE p.ParcelNumber = ?", "Z-1")
        ' A10 is stored as the range zone "A1-A30".
        Assert.Equal("A1-A30", FirmZoneDB.getFirmZone(rows.Rows(0)(0)).FirmZone)
        ' a file without a header row, with the headers typed in, for either separator
        Dim typed = Path.Combine(db.Folder, "typed.csv")
        For Each sep In {"|", ","}
            ' No header row: both lines are data.
            File.WriteAllText(typed, "T-1" & sep & "A10" & vbCrLf & "T-2" & sep & "A10" & vbCrLf)
            Dim h As New frmEnterpriseImport()
            Mb(h, "OriginalFileLocation", typed)
            Mb(h, "fileUpload")
            ' The separator is typed into cbValues as text rather than picked by index.
            Mb(h, "cbValues").Text = sep
            Mb(h, "nupNumberOfColumns").Value = 2
            Mb(h, "cbHeaders").SelectedIndex = 2
            Mb(h, "btFormatCSV_Click", Mb(h, "btFormatCSV"), EventArgs.Empty)
            ' Typed headers are separated by "|" whichever separator the file uses.
            Mb(h, "tbColumnHeaders").Text = "Parcel|Zone"
            ' Adding the headers shows no message.
            Assert.Empty(Messages(Sub() Mb(h, "btAddHeaders_Click", Nothing, EventArgs.Empty)))
            Mb(h, "btCSVImport_Click", Nothing, EventArgs.Empty)
            ' Two rows: neither data line is taken as headers.
            Assert.Equal(2, CType(Mb(h, "importDataTable"), DataTable).Rows.Count)
            Mb(h, "cbParcelNumber").SelectedIndex = 1
            Mb(h, "importDataTable", Mb(h, "refreshDataTable"))
            Mb(h, "loadMappings")
            Assert.Contains("Wrote 2 records", Work(h, "bcgWorker1_DoWork").ToString())
            Assert.Equal({"Parcel", "Zone"}, CType(Mb(h, "finalHeaders"), String()))
        Next
        ' two or three records ending in a line break preview and import in full, also when Import is clicked twice;
        ' the file can be saved again after formatting
        For Each n In {2, 3}
            ' Each record is followed by CRLF, so the file ends in a line break that must not
            ' count as a record.
            File.WriteAllText(csv, "Parcel,Zone" & vbCrLf & String.Concat(Enumerable.Range(1, n).Select(Function(i) "N" & n & "-" & i & ",A10" & vbCrLf)))
            Dim g As New frmEnterpriseImport()
            Mb(g, "OriginalFileLocation", csv)
            Mb(g, "fileUpload")
            Mb(g, "cbValues").SelectedIndex = 1
            Mb(g, "nupNumberOfColumns").Value = 2
            Mb(g, "cbHeaders").SelectedIndex = 1
            ' Formatting shows no message.
            Assert.Empty(Messages(Sub() Mb(g, "btFormatCSV_Click", Mb(g, "btFormatCSV"), EventArgs.Empty)))
            ' Writing the file again after formatting proves the format step did not keep it
            ' locked.
            File.WriteAllText(csv, File.ReadAllText(csv))
            Mb(g, "btCSVImport_Click", Nothing, EventArgs.Empty)
            ' A second Import click must not double the rows; the written count below still equals
            ' n.
            Mb(g, "btCSVImport_Click", Nothing, EventArgs.Empty)
            Mb(g, "cbParcelNumber").SelectedIndex = 1
            Mb(g, "importDataTable", Mb(g, "refreshDataTable"))
            Mb(g, "loadMappings")
            Assert.Contains("Wrote " & n & " records", Work(g, "bcgWorker1_DoWork").ToString())
        Next
        ' a damaged Access file shows a message; cancelling the file dialog leaves Get File enabled
        Dim bad = Path.Combine(db.Folder, "damaged.mdb")
        ' Text in a file with an .mdb extension.
        File.WriteAllText(bad, "not a database")
        Dim a As New frmEnterpriseImport()
        Mb(a, "OriginalFileLocation", bad)
        Mb(a, "fileUpload")
        ' The bad file gives one message.
        Assert.Single(Messages(Sub() Mb(a, "btFormatCSV_Click", Mb(a, "btFormatCSV"), EventArgs.Empty)))
        ' The open-file dialog is left unanswered.
        Dialogs(Sub() Mb(a, "btOpenFile_Click", Nothing, EventArgs.Empty), Function(d) Nothing)
        ' Get File stays enabled afterwards.
        Assert.True(CType(Mb(a, "btOpenFile"), Control).Enabled)
        ' getting an Access table twice holds its rows once
        Dim acc = Path.Combine(db.Folder, "owners.mdb")
        File.WriteAllBytes(acc, {})
        ' Two rows in the Access table.
        TestDatabase.Run(acc, "CREATE TABLE Owners (Parcel TEXT); INSERT INTO Owners VALUES ('M-1'); INSERT INTO Owners VALUES ('M-2')")
        Dim m As New frmEnterpriseImport()
        Mb(m, "OriginalFileLocation", acc)
        Mb(m, "fileUpload")
        ' A real Access file formats without messages.
        Assert.Empty(Messages(Sub() Mb(m, "btFormatCSV_Click", Mb(m, "btFormatCSV"), EventArgs.Empty)))
        Mb(m, "cbValues").SelectedIndex = 1
        Mb(m, "btGetTable_Click", Nothing, EventArgs.Empty)
        ' A second Get Table replaces the rows rather than adding them again.
        Mb(m, "btGetTable_Click", Nothing, EventArgs.Empty)
        ' Two rows, not four.
        Assert.Equal(2, CType(Mb(m, "importDataTable"), DataTable).Rows.Count)
    End Sub

    <Fact>
    Public Sub ImportRsde_SelectAllAndAttemptImport_AddsPropertiesWithMappedCustomField()
        Dim rsde = Path.Combine(db.Folder, "RSDE.mdb")
        File.WriteAllBytes(rsde, {})
        ' The column list becomes TEXT columns by replacing each comma with " TEXT, ".
        Dim cols = "ParcelNumber,LotNumber,Subdivision,DateOfConstruction,Longitude,Latitude,Datum,FloorElevation,ResidenceInformation,Type,PanelNumber,FirmDate,BaseFloodElevation,Suffix,CommunityNumber,CommunityName,FirmZone,RegulatoryFloodway,OwnerFirstName,OwnerLastName,OwnerAddressNumber,OwnerAddressStreet,OwnerState,OwnerCounty,OwnerZip,OwnerCity,OwnerPhone,MailingAddressFirstName,MailingAddressLastName,MailingAddressNumber,MailingAddressStreet,MailingState,MailingCounty,MailingZip,MailingCity,MailingPhone,CareOf,InspectorName"
        TestDatabase.Run(rsde, "CREATE TABLE tblProject (ProjectID INT, InspectionDate DATETIME, PermitNo TEXT, " & cols.Replace(",", " TEXT, ") & " TEXT)")
        TestDatabase.Run(rsde, "CREATE TABLE tblRefinementData (ProjectID INT, SquareFootage DOUBLE, Length DOUBLE, Width DOUBLE, Stories DOUBLE)")
        TestDatabase.Run(rsde, "CREATE TABLE tblPercentageBreakdown (ProjectID INT, Overhead DOUBLE, TotalDamages DOUBLE)")
        For i = 1 To 2
            ' Each project gets its own ProjectID, permit and parcel; "88.1W", "Pine Avenue" and
            ' "AL" are the texts the import has to convert.
            TestDatabase.Run(rsde, "INSERT INTO tblProject (ProjectID, PermitNo, ParcelNumber, DateOfConstruction, OwnerFirstName, OwnerLastName, OwnerAddressNumber, OwnerAddressStreet, OwnerState, OwnerCounty, RegulatoryFloodway, Longitude, Latitude) VALUES (?, ?, ?, '3/15/1978', 'Ed', 'Roe', '5', 'Pine Avenue', 'AL', 'Mobile', 'No', '88.1W', '30.6N')", i, "PM-" & i, "R-" & i)
            TestDatabase.Run(rsde, "INSERT INTO tblRefinementData VALUES (?, 1200, 40, 30, 1)", i)
        Next
        ' opened in the enterprise import, the estimator file goes to frmImportRSDE and the closed form sets up nothing more
        If Not Mdi().Visible Then Mdi().Show()
        Dim ent As New frmEnterpriseImport() With {.MdiParent = Mdi()}
        Mb(ent, "OriginalFileLocation", rsde)
        ' Any message shown while the form opens is dismissed.
        Messages(AddressOf ent.Show)
        ' Loading an estimator file hands it to frmImportRSDE without a message.
        Assert.Empty(Messages(Sub() Mb(ent, "fileUpload")))
        Dim opened = Mdi().MdiChildren.OfType(Of frmImportRSDE)().Single()
        ' Waits for that form's worker before closing it.
        Pump(Function() Not CType(Mb(opened, "bcgWorker1"), BackgroundWorker).IsBusy)
        opened.Close()
        Mdi().Hide()
        ' The enterprise form is left without its Access formatting step.
        Assert.NotEqual("Format Access", CType(Mb(ent, "btFormatCSV"), Infragistics.Win.Misc.UltraButton).Text)
        ' A separate frmImportRSDE is run directly on the file.
        Dim f As New frmImportRSDE() With {.SourcePath = rsde}
        Work(f, "bcgWorker1_DoWork")
        ' The completion handler is given a processing popup to work with.
        Mb(f, "popup", New frmProcessing())
        Mb(f, "bcgWorker1_RunWorkerCompleted", Nothing, New RunWorkerCompletedEventArgs("Imported", Nothing, False))
        Mb(f, "btAllSDE_Click", Nothing, EventArgs.Empty)
        Dim mapping As DataTable = Mb(f, "theData")
        ' The "Create new Custom Field" row is mapped to PermitNo, so permit numbers are stored as
        ' a new custom field.
        mapping.Select("[Name of existing Custom Field] = 'Create new Custom Field'")(0)("Mapped Name") = "PermitNo"
        Work(f, "BackgroundWorker1_DoWork")
        Dim rows = TestDatabase.Run(db.DataFile, "SELECT p.PropertyID, p.Longitude, a.AddressLine2, a.StreetSuffixID FROM tblProperty p INNER JOIN tblPropertyAddress a ON a.PropertyID = p.PropertyID WHERE p.ParcelNumber = ?", "R-2")
        ' West longitude "88.1W" becomes "-88.1".
        Assert.Equal("-88.1", rows.Rows(0)("Longitude"))
        ' "Pine Avenue" yields the suffix Avenue.
        Assert.Equal("Avenue", StreetSuffix.getStreetSuffix(rows.Rows(0)("StreetSuffixID")).StreetSuffix)
        ' The permit "PM-2" is stored as the property's custom field value.
        Assert.Equal("PM-2", CustomField.GetCustomFieldsForProperty(rows.Rows(0)("PropertyID")).item(0).theValue)
    End Sub

    <Fact>
    Public Sub ExcelExport_FilterNarrowsTheGridAndEmptyFilterMatchesNothing()
        AddAssessment("Kim")
        AddAssessment("Ota")
        Dim f As New frmExcelExport()
        f.Show()
        Try
            ' Index 1 picks a structure type; the records here are residential.
            Mb(f, "cbStructureType").SelectedIndex = 1
            Dim items As Infragistics.Win.UltraWinEditors.UltraComboEditor = Mb(f, "cbSearchItems")
            items.SelectedIndex = items.Items.ToList().FindIndex(Function(v) v.DisplayText = "Building Address")
            Dim popup As New frmShowProgress()
            ' The worker waits for its progress window to read 100, so the popup is set to 100
            ' before the worker runs.
            Mb(popup, "pbShowPercentage").Value = 100
            Mb(f, "theProgressPopup", popup)
            ' WorkerReportsProgress must be True, otherwise ReportProgress inside DoWork throws
            ' InvalidOperationException.
            Mb(f, "_bcgWorker1", New BackgroundWorker() With {.WorkerReportsProgress = True})
            ' "Kim St" matches one building address; "Nobody" matches none.
            For Each c In {New With {.text = "Kim St", .rows = 1}, New With {.text = "Nobody", .rows = 0}}
                Mb(f, "tbSearchCriteria").Text = c.text
                ' Reads the form's controls into the search values that the worker uses.
                f.getValuesForSearch()
                Work(f, "bcgWorker1_DoWork")
                Dim result As DataTable = Mb(f, "theResult")
                Assert.Equal(c.rows, result.Rows.Count)
            Next
        Finally
            ' Disposed in Finally, so the shown form is closed even if an assert fails.
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ExcelExport_ClearFiltersFirst_ListsTheSavedAssessment()
        AddAssessment("Ito")
        Dim context = Threading.SynchronizationContext.Current
        ' Lets the worker's progress and completion run on this thread while Pump handles
        ' messages.
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Using f As New frmExcelExport()
            f.Show()
            ' the worker waits for its progress window to read 100 before it finishes
            Dim shown = Messages(Sub()
                                     Ctl(Of Button)(f, "btnClearAllFilters").PerformClick()
                                     ' Any progress window shown gets 100, so the worker can
                                     ' finish.
                                     Pump(Function() Not CType(Mb(f, "_bcgWorker1"), BackgroundWorker).IsBusy)
                                 End Sub, Sub(m) If TypeOf m Is frmShowProgress Then Mb(m, "pbShowPercentage").Value = 100)
            Threading.SynchronizationContext.SetSynchronizationContext(context)
            ' No message appears.
            Assert.Empty(shown)
            Dim grid = Ctl(Of Infragistics.Win.UltraWinGrid.UltraGrid)(f, "ugRecords")
            ' The grid's Parcel column lists "P-Ito".
            Assert.Contains("P-Ito", grid.Rows.Cast(Of Infragistics.Win.UltraWinGrid.UltraGridRow)().Select(Function(r) CStr(r.Cells("Parcel").Value)))
        End Using
    End Sub

    ''' <summary>Runs the Excel export's worker with no filter on a shown frmExcelExport and returns its rows.</summary>
    Private Shared Function ExcelRows() As DataTable
        ' Popup and worker are set up just as in the filter test, but no search values are read,
        ' so nothing is filtered.
        Using f As New frmExcelExport()
            f.Show()
            Dim popup As New frmShowProgress()
            Mb(popup, "pbShowPercentage").Value = 100
            Mb(f, "theProgressPopup", popup)
            Mb(f, "_bcgWorker1", New BackgroundWorker() With {.WorkerReportsProgress = True})
            Work(f, "bcgWorker1_DoWork")
            ' The result is read before Using disposes the form.
            Return Mb(f, "theResult")
        End Using
    End Function

    <Fact>
    Public Sub ExcelExport_RowHoldsTheAssessmentsOverrideAndItsIDs()
        ' The assessment whose override is checked.
        Dim a = AddAssessment("Ruiz")
        ' the inspector changed the property's roofing (1) to Tile / Slate (3)
        AssessmentOverride.AddAssessmentOverride(Guid.NewGuid().ToString(), a.AssessmentID, Windows.CALMEVIOWindowsFields.AdjustmentsRoofing, "1", "3", "Bo Inspector")
        ' an assessment with no square footage stored is listed too
        TestDatabase.Run(db.DataFile, "DELETE FROM tblSquareFoot_Assessment WHERE AssessmentID = ?", AddAssessment("Nash").AssessmentID)
        Dim rows = ExcelRows()
        ' Still listed once even without square footage.
        Assert.Single(rows.Select("Parcel = 'P-Nash'"))
        Dim row = rows.Select("Parcel = 'P-Ruiz'").Single()
        ' The overridden roofing value appears by name.
        Assert.Equal("Tile / Slate", row("RoofCovering"))
        Assert.Equal(a.AssessmentID, row("AssessmentID"))
        Assert.Equal(a.PropertyID, row("PropertyID"))
        ' ten shares of about ten that total 100.4 or 99.6 are brought back to 100 (on a worker, so a hang fails)
        Dim f As New frmExcelExport()
        For Each first In {10.4, 9.6}
            frmExcelExport.workingDamageItems.Clear()
            ' Both shared values are reset, so earlier runs cannot affect the rounding.
            frmExcelExport.checkTotal = 0
            ' One share is 10.4 or 9.6 and nine are 10, totalling 100.4 or 99.6.
            For i = 1 To 10 : frmExcelExport.workingDamageItems.Add(New DamageItem() With {.Damage = "D" & i, .PercentMultiplier = If(i = 1, first, 10.0)}) : Next
            ' Run on the thread pool with a 10-second limit, so a rounding loop that never ends
            ' fails the test instead of hanging the run.
            Assert.True(Threading.Tasks.Task.Run(Sub() Mb(f, "checkRoundingPercent")).Wait(10000))
            ' The total, rounded to one decimal, is back to exactly 100.
            Assert.Equal(100.0, Math.Round(frmExcelExport.workingDamageItems.Cast(Of DamageItem)().Sum(Function(d) d.PercentMultiplier), 1))
        Next
        ' Cleared so other tests start with an empty shared list.
        frmExcelExport.workingDamageItems.Clear()
    End Sub

    <Fact>
    Public Sub ExcelExport_AssessmentThatCannotBeLoaded_IsLeftOutAndTheOthersListed()
        Dim a = AddAssessment("Tate")
        ' the assessment forms store "TBD" when they cannot work out the repair percentage
        a.RepairRecon = "TBD"
        ' Saved with "TBD", so this assessment cannot be loaded for the export.
        Assessment.UpdateAssessment(a)
        AddAssessment("Vance")
        ' the error goes to the log in the program folder's Documentation
        Directory.CreateDirectory(Path.Combine(Path.GetDirectoryName(GetType(frmExcelExport).Assembly.Location), "Documentation"))
        Dim rows = ExcelRows()
        ' The other assessment is still listed once.
        Assert.Single(rows.Select("Parcel = 'P-Vance'"))
        ' No all-null row is left behind for the skipped assessment.
        Assert.DoesNotContain(rows.Rows.Cast(Of DataRow)(), Function(r) r.ItemArray.All(Function(v) IsDBNull(v)))
    End Sub

End Class
