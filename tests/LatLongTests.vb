Imports System.IO
Imports System.Reflection
Imports BELMETEC.CALMEVIO.BELMETEC
Imports ICSharpCode.SharpZipLib.Zip
Imports NPOI.HSSF.UserModel
Imports Xunit

''' <summary>Lat/long validation, the lat/long spreadsheets and the geo (KMZ) file, with the desktop in a temp folder.</summary>
<Collection("Database")>
Public Class LatLongTests
    Implements IClassFixture(Of TestDatabase), IDisposable

    ''' <summary>
    ''' Shared database fixture; xUnit builds a new instance of this class for each test, so the
    ''' constructor and Dispose run around every test.
    ''' </summary>
    Private ReadOnly db As TestDatabase
    Private ReadOnly desktop As String
    ''' <summary>
    ''' Field initializers run before the constructor body, so this captures the variable's value
    ''' before the constructor points it at the temp desktop, and Dispose restores that value.
    ''' </summary>
    Private ReadOnly oldDesktop As String = Environment.GetEnvironmentVariable("XDG_DESKTOP_DIR")

    Public Sub New(ByVal db As TestDatabase)
        Me.db = db
        ' Kept under the fixture's folder so every exported file the tests look for can be found
        ' with Directory.GetFiles; CreateDirectory does nothing if the folder already exists.
        desktop = Path.Combine(db.Folder, "Desktop")
        Directory.CreateDirectory(desktop)
        ' The variable is set for the whole process, so code that finds the desktop through it
        ' during the test writes into the temp folder.
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", desktop)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", oldDesktop)
    End Sub

    ''' <summary>A saved property with its assessment at the given coordinates; returns the property ID.</summary>
    Private Function NewProperty(ByVal last As String, ByVal lat As String, ByVal lon As String) As String
        ' SaveAssessment returns an assessment ID, so the property is found through tblAssessment.
        Dim id = ReportTests.SaveAssessment("Residential", last, "40%", "$1,000.00")
        Dim p = CStr(TestDatabase.Run(db.DataFile, "SELECT PropertyID FROM tblAssessment WHERE AssessmentID = ?", id).Rows(0)(0))
        ' Coordinates are bound as strings, and the tests later read Latitude back as text.
        TestDatabase.Run(db.DataFile, "UPDATE tblProperty SET Latitude = ?, Longitude = ? WHERE PropertyID = ?", lat, lon, p)
        Return p
    End Function

    ''' <summary>Runs act, closing each frmMessage it shows; returns their texts.</summary>
    Private Shared Function Answered(ByVal act As Action) As List(Of String)
        Dim seen As New List(Of String)
        ' A Windows Forms timer ticks only while a message loop runs, such as the modal loop of a
        ' dialog opened by act; if act opens no dialog the returned list is empty.
        Using t As New Timer() With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   ' ToList copies the open forms first, because closing one while
                                   ' enumerating OpenForms would change the collection.
                                   For Each m In Application.OpenForms.OfType(Of frmMessage)().ToList()
                                       seen.Add(m.theMessage) : m.Close()
                                   Next
                               End Sub
            t.Start()
            act()
        End Using
        Return seen
    End Function

    Private Shared Sub Invoke(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object)
        ' Finds a private instance method by name; an exception thrown inside it arrives wrapped
        ' in TargetInvocationException.
        target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, args)
    End Sub

    <Fact>
    Public Sub Validation_FlagsCoordinatesOutsideTheSelectedState()
        ' the forms pass the state's list position, which is its StateID (1 = Alabama)
        Assert.True(Utilities.checkLatitude(30.69, 1))
        ' Latitude 40.12345 lies north of Alabama, so the check returns False.
        Assert.False(Utilities.checkLatitude(40.12345, 1))
        Assert.True(Utilities.checkLongitude(-88.04, 1))
        ' A positive 88.04 is east of Greenwich, so the sign alone makes it fail.
        Assert.False(Utilities.checkLongitude(88.04, 1))
    End Sub

    <Fact>
    Public Sub CreateSpreadsheet_WritesIdAddressAndCoordinates()
        Dim id = NewProperty("Ames", "30.69", "-88.04")
        Using f As New frmCreateLatLong()
            f.Show()
            ' Any messages the export shows are closed unread; only the written file is checked.
            Answered(Sub() CType(f.Controls.Find("btExport", True)(0), Button).PerformClick())
        End Using
        ' Single fails if the export wrote no file or more than one.
        Dim file = Directory.GetFiles(desktop, "SDELatLongData*.xls").Single()
        ' The sheet is read back with the Jet provider, apart from the code that wrote it.
        Using cn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & file & ";Extended Properties=Excel 8.0;")
            Dim dt As New DataTable()
            Call New OleDbDataAdapter("select * from [Sheet1$]", cn).Fill(dt)
            ' The ID column header is matched literally, apostrophe included, and the filter picks
            ' this test's row out of every exported property.
            Dim r = dt.Select("[SDE PropertyID DON'T CHANGE] = '" & id & "'").Single()
            Assert.Equal(30.69, CDbl(r("Latitude")))
            Assert.Equal(-88.04, CDbl(r("Longitude")))
        End Using
    End Sub

    <Fact>
    Public Sub ImportSpreadsheet_UpdatesTickedProperties_AndRefusesOtherFiles()
        ' Both properties start at these coordinates; the sheet changes only the latitudes, 30.69
        ' to 30.71111 and 30.52 to 30.65555.
        Dim a = NewProperty("Bell", "30.69", "-88.04")
        Dim b = NewProperty("Cole", "30.52", "-87.9")
        Dim xls = Path.Combine(db.Folder, "edited.xls")
        Dim wb As New HSSFWorkbook()
        Dim s = wb.CreateSheet("Sheet1")
        Dim rows = {New Object() {"SDE PropertyID DON'T CHANGE", "Latitude", "Longitude"}, New Object() {a, 30.71111, -88.04}, New Object() {b, 30.65555, -87.9}}
        For i = 0 To 2
            Dim r = s.CreateRow(i)
            For c = 0 To 2
                ' Strings become text cells and numbers numeric cells, so the IDs stay text and
                ' the coordinates are read as numbers.
                If TypeOf rows(i)(c) Is String Then r.CreateCell(c).SetCellValue(CStr(rows(i)(c))) Else r.CreateCell(c).SetCellValue(CDbl(rows(i)(c)))
            Next
        Next
        Using st = File.Create(xls) : wb.Write(st) : End Using
        Using f As New frmImportLatLong()
            f.Show()
            Dim txt = Path.ChangeExtension(xls, ".txt")
            ' A non-spreadsheet file with content, for the refusal case.
            File.WriteAllText(txt, "x")
            ' Sets the private path a file dialog would fill, then fileUpload is called directly
            ' instead of driving the dialog.
            f.GetType().GetField("OriginalFileLocation", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(f, txt)
            ' The .txt path must produce exactly this one message.
            Assert.Equal({"Please select the EXCEL spreadsheet to upload."}, Answered(Sub() Invoke(f, "fileUpload")))
            f.GetType().GetField("OriginalFileLocation", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(f, xls)
            ' Messages from loading the real spreadsheet are dismissed without being checked.
            Answered(Sub() Invoke(f, "fileUpload"))
            ' The check step runs before the import, as a user would run them.
            CType(f.Controls.Find("btCheck", True)(0), Button).PerformClick()
            Assert.Equal({"Imported 2 Longitude and Latitude updates."}, Answered(Sub() CType(f.Controls.Find("btImport", True)(0), Button).PerformClick()))
        End Using
        ' Latitude comes back as a string, so the numeric cell 30.71111 must become exactly this
        ' text.
        Assert.Equal("30.71111", ThePropertyDB.getTheProperty(a).Latitude)
        Assert.Equal("30.65555", ThePropertyDB.getTheProperty(b).Latitude)
    End Sub

    <Fact>
    Public Sub GeoFile_ZipsKmlWithAPlacemarkPerProperty()
        Dim id = NewProperty("Dunn", "30.6", "-87.9")
        ' DoWork puts its outcome in e.Result, checked below.
        Dim e As New ComponentModel.DoWorkEventArgs(Nothing)
        ' the test host's base directory has no trailing separator, so the program's BaseDirectory + "Images\" lands beside it
        Dim images = AppDomain.CurrentDomain.BaseDirectory & "Images"
        ' Copies the icon images to the path the program builds; the folder is created only when
        ' there is a PNG to copy.
        For Each png In Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Images"), "*.png")
            Directory.CreateDirectory(images) : File.Copy(png, Path.Combine(images, Path.GetFileName(png)), True)
        Next
        Using f As New frmMainMenu()
            ' Called directly on the test thread with no sender, so the work runs synchronously
            ' before the form is disposed.
            Invoke(f, "BackgroundWorker1_DoWork", Nothing, e)
        End Using
        ' Compared with a string, so the result must be the text True, not a Boolean.
        Assert.Equal("True", e.Result)
        Using zip As New ZipFile(Directory.GetFiles(desktop, "SDESpatialData*.kmz").Single())
            Assert.NotNull(zip.GetEntry("r_txt_red.png"))
            Dim kml = Xml.Linq.XDocument.Load(zip.GetInputStream(zip.GetEntry("KMZInfo.kml")))
            Dim marks = kml.Descendants().Where(Function(x) x.Name.LocalName = "Placemark").ToList()
            ' One placemark for every row of tblProperty, including properties saved by other
            ' tests in the same database.
            Assert.Equal(TestDatabase.Run(db.DataFile, "SELECT * FROM tblProperty").Rows.Count, marks.Count)
            ' KML gives coordinates as longitude, latitude, altitude, so the property at 30.6,
            ' -87.9 appears as -87.9,30.6,0.
            Assert.Contains(marks, Function(m) m.Descendants().Any(Function(x) x.Name.LocalName = "coordinates" AndAlso x.Value = "-87.9,30.6,0"))
        End Using
    End Sub

    <Fact>
    Public Sub GeoFile_MarksEachPropertyByItsOwnDamage()
        ' a property whose only assessment is not finished comes right after one damaged 80 %
        Dim damaged = ReportTests.SaveAssessment("Residential", "Reed", "80%", "$1,000.00")
        ' The last argument saves it unfinished, with no percentage or cost.
        Dim unfinished = ReportTests.SaveAssessment("Residential", "Opal", "", "", False)
        ' non-residential: undamaged green, 70 % red (were red and yellow), in both geo files
        Dim undamaged = ReportTests.SaveAssessment("Non-Residential", "Hale", "0%", "$0.00")
        Dim severe = ReportTests.SaveAssessment("Non-Residential", "Vance", "70%", "$1,000.00")
        Dim ids = {damaged, unfinished, undamaged, severe}
        For i = 0 To 3
            ' Gives each property its own longitude, -87.1 to -87.4 in list order, all at latitude
            ' 30.6, so each placemark can be found by its coordinates.
            TestDatabase.Run(db.DataFile, "UPDATE tblProperty SET Latitude = '30.6', Longitude = ? WHERE PropertyID = (SELECT PropertyID FROM tblAssessment WHERE AssessmentID = ?)", "-87." & (i + 1), ids(i))
        Next
        ' Both forms write the geo file; each runs in turn against the same four properties.
        For Each form As Form In {New frmMainMenu(), New frmPick()}
            ' Earlier files are removed so Single below sees only this form's file.
            For Each k In Directory.GetFiles(desktop, "*.kmz") : File.Delete(k) : Next
            Using form
                Invoke(form, "BackgroundWorker1_DoWork", Nothing, New ComponentModel.DoWorkEventArgs(Nothing))
            End Using
            Dim kmz = Directory.GetFiles(desktop, "*.kmz").Single()
            Using zip As New ZipFile(kmz)
                Dim kml = Xml.Linq.XDocument.Load(zip.GetInputStream(zip.GetEntry("KMZInfo.kml")))
                ' Finds the first placemark at the given longitude and latitude 30.6 and returns
                ' its first href, the icon file name.
                Dim icon = Function(lon As String) kml.Descendants().First(Function(x) x.Name.LocalName = "Placemark" AndAlso x.Descendants().Any(Function(c) c.Name.LocalName = "coordinates" AndAlso c.Value = lon & ",30.6,0")).Descendants().First(Function(x) x.Name.LocalName = "href").Value
                ' Order follows ids: damaged residential red, unfinished residential green,
                ' undamaged non-residential green, 70 % non-residential red.
                Assert.Equal({"r_txt_red.png", "r_txt_green.png", "n_txt_green.png", "n_txt_red.png"}, {icon("-87.1"), icon("-87.2"), icon("-87.3"), icon("-87.4")})
            End Using
            File.Delete(kmz)
        Next
    End Sub

End Class
