Imports System.Collections.Specialized
Imports System.IO
Imports System.Reflection
Imports BELMETEC.CALMEVIO.BELMETEC
Imports Xunit

''' <summary>Start-up and main-window jobs and the user's manual through frmMDIParent and its dialogs.</summary>
<Collection("Database")>
Public Class StartupTests
    Implements IClassFixture(Of TestDatabase), IDisposable

    ''' <summary>
    ''' Each test gets a new instance built on the shared fixture, and every query below goes to the
    ''' fixture's db.DataFile.
    ''' </summary>
    Private ReadOnly db As TestDatabase
    ''' <summary>
    ''' The Documentation folder beside this assembly is where the help PDF path and EventLog.txt
    ''' are checked by the tests below.
    ''' </summary>
    Private Shared ReadOnly AppDir As String = Path.GetDirectoryName(GetType(frmMDIParent).Assembly.Location)

    Public Sub New(ByVal db As TestDatabase)
        Me.db = db
        ' CreateDirectory does nothing when the folder already exists, so running it before every
        ' test is harmless, and the error-handler test can then write EventLog.txt there.
        Directory.CreateDirectory(Path.Combine(AppDir, "Documentation"))
        ' Both statements run as one command, so each test starts with exactly one 'Server' row
        ' whose last column is the data file, whatever earlier tests deleted, renamed or remapped.
        TestDatabase.Run(db.DataFile, "DELETE FROM tblDatabaseInfo; INSERT INTO tblDatabaseInfo VALUES ('test', 'Server', 'Test', ?)", db.DataFile)
    End Sub

    ''' <summary>The main window is closed after each test, so other test classes find it unshown as before.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Mdi().Visible Then Mdi().Close()
    End Sub

    ''' <summary>The main window as the program shows it: its Load builds the menus, label, main menu and strip.</summary>
    Private Shared Function Shell() As frmMDIParent
        ' Showing the main window runs its Load, and the Any check then opens a main menu only
        ' when none is open, so callers find exactly one frmMainMenu child.
        If Not Mdi().Visible Then Mdi().Show()
        If Not Mdi().MdiChildren.OfType(Of frmMainMenu)().Any() Then Item("HomeToolStripMenuItem").PerformClick()
        Return Mdi()
    End Function

    Private Shared Function Item(ByVal name As String) As ToolStripItem
        ' CType throws InvalidCastException if the named member is not a ToolStripItem, so a wrong
        ' name fails loudly.
        Return CType(Member(Mdi(), name), ToolStripItem)
    End Function

    Private Shared Function Member(ByVal o As Object, ByVal name As String) As Object
        ' VB exposes WithEvents designer fields as properties, which is why GetProperty is used; a
        ' misspelt name gives Nothing here, and GetValue then throws.
        Return o.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(o)
    End Function

    ''' <summary>The user opens the main window's menu bar (Mono raises MenuActivate on the mouse-down).</summary>
    Private Shared Sub OpenMenu()
        ' OnMenuActivate is protected, so it is invoked through reflection; this raises
        ' MenuActivate without mouse input, and RecentList_KeepsItsEntriesWhenRebuilt shows that
        ' the recent list is rebuilt on it.
        GetType(MenuStrip).GetMethod("OnMenuActivate", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Member(Mdi(), "MenuStrip"), {EventArgs.Empty})
    End Sub

    Private Function Count(ByVal table As String) As Integer
        ' The table name is concatenated into the SQL, so only the constant table names used in
        ' these tests are passed.
        Return TestDatabase.Run(db.DataFile, "SELECT * FROM " & table).Rows.Count
    End Function

    <Fact>
    Public Sub Splash_ShowsItsLogo()
        Using s As New frmSplashScreen
            s.Show()
            ' The logo is the panel's BackgroundImage, and it is checked after Show; Using
            ' disposes the splash afterwards.
            Assert.NotNull(Ctl(Of TableLayoutPanel)(s, "TableLayoutPanel1").BackgroundImage)
        End Using
    End Sub

    <Fact>
    Public Sub MainWindow_ShowsNameMenusForTheTypeAndTheCounters()
        Dim m = Shell()
        ' The expected text is "(Database Name: ", then the stored name, then a space before the
        ' closing bracket, exactly as the label builds it.
        Assert.Equal("(Database Name: " & CStr(TestDatabase.Run(db.DataFile, "SELECT DataBaseName FROM tblDatabaseInfo").Rows(0)(0)) & " )", Ctl(Of Control)(m, "lblDBName").Text)
        ' Available rather than Visible is checked because Visible reads False for items whose
        ' menu is not dropped down, while Available reflects what the code set for the 'Server'
        ' row.
        Assert.True(Item("AssignmentsToolStripMenuItem").Available)
        Assert.False(Item("SynchronizeAssignmentsToolStripMenuItem").Available)
        Dim main = m.MdiChildren.OfType(Of frmMainMenu)().Single()
        Dim props = Ctl(Of Control)(main, "lblNumOfProperties")
        Assert.Equal(CStr(Count("tblProperty")), props.Text)
        ' the counters sit inside the main menu, not pushed off it by its panel's layout
        Assert.InRange(props.Bottom, 0, props.Parent.ClientSize.Height)
        ' a property added in another window is counted when the user comes back through File > Main Menu
        Using other As New Form With {.MdiParent = m}
            other.Show()
            ' The row is added while another child is active, so the main menu's counter is stale
            ' until it is refreshed.
            TestDatabase.Run(db.DataFile, "INSERT INTO tblProperty (PropertyID) VALUES ('p-j2')")
            OpenMenu()
            Item("HomeToolStripMenuItem").PerformClick()
            ' props is still the label of the original main menu, so this passes only if Home
            ' refreshes that existing form rather than opening a new one.
            Assert.Equal(CStr(Count("tblProperty")), props.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FirstRunSetup_CannotBeLeftUntilATypeIsSaved()
        ' With no row saved, the setup form behaves as on a first run.
        TestDatabase.Run(db.DataFile, "DELETE FROM tblDatabaseInfo")
        Using f As New frmSetDataBase With {.Mode = "New"}
            f.Show()
            f.Close()
            Ctl(Of Button)(f, "btSave").PerformClick()
            ' The Close and the Save without a type both leave the form visible, so the form can
            ' be neither left nor saved yet.
            Assert.True(f.Visible)
            Assert.Equal(0, Count("tblDatabaseInfo"))
            Ctl(Of ComboBox)(f, "ddDataBaseType").SelectedItem = "Stand Alone"
            ' The surrounding spaces are dropped in the stored name "Field Office", so the save
            ' trims the text.
            Ctl(Of TextBox)(f, "tbName").Text = " Field Office "
            Ctl(Of Button)(f, "btSave").PerformClick()
            Assert.False(f.Visible)
        End Using
        Dim row = TestDatabase.Run(db.DataFile, "SELECT * FROM tblDatabaseInfo").Rows(0)
        ' The stored DataBaseID matches the main window's theDataBase, so the save also fills that
        ' shared object.
        Assert.Equal({"Stand Alone", "Field Office", Mdi().theDataBase.DataBaseID}, {row("DataBaseType"), row("DataBaseName"), row("DataBaseID")})
    End Sub

    <Fact>
    Public Sub FirstRunSetup_ExitApplicationEndsTheProgram()
        TestDatabase.Run(db.DataFile, "DELETE FROM tblDatabaseInfo")
        ' pressed makes the callback answer only the first dialog.
        Dim m = Mdi(), pressed = False
        ' the main window's Load asks for the database: Exit Application is pressed (a dialog still open after that is closed)
        Dim seen = Dialogs(Sub() m.Show(), Function(d)
                                               If pressed Then Return Nothing
                                               pressed = True
                                               Return "btExit"
                                           End Function)
        ' Exactly one dialog appears, and it is the database setup form.
        Assert.Equal({"frmSetDataBase"}, seen)
        ' The main window may be disposed only after the dialog returns, so the test pumps until
        ' it is before asserting.
        Pump(Function() m.IsDisposed)
        Assert.True(m.IsDisposed)
    End Sub

    <Fact>
    Public Sub Rename_StoresTheNameAndTheLabelShowsIt()
        ' theDataBase is reloaded from the row the constructor reset, so Update mode edits that
        ' row.
        Mdi().theDataBase = DataBaseInfo.getDataBaseType()
        Using f As New frmSetDataBase With {.Mode = "Update"}
            f.Show()
            ' In Update mode the type combo is disabled; only the name can change.
            Assert.False(Ctl(Of ComboBox)(f, "ddDataBaseType").Enabled)
            Ctl(Of TextBox)(f, "tbName").Text = "North Office"
            Ctl(Of Button)(f, "btSave").PerformClick()
        End Using
        ' The save does not refresh the label by itself here; after this call, the label shows the
        ' new name.
        Mdi().getDataBaseNameToDisplay()
        Assert.Equal("(Database Name: North Office )", Ctl(Of Control)(Mdi(), "lblDBName").Text)
        Assert.Equal("North Office", TestDatabase.Run(db.DataFile, "SELECT DataBaseName FROM tblDatabaseInfo").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub ServerLocation_CopiesTheDatabaseThereAndStoresThePath()
        ' The share lives under the fixture's folder, so the copy stays beside the test database.
        Dim share = Path.Combine(db.Folder, "share")
        Directory.CreateDirectory(share)
        Mdi().theDataBase = DataBaseInfo.getDataBaseType()
        Using f As New frmMapServer
            f.Show()
            ' The browse dialog is never shown: its SelectedPath is set as if the user had picked
            ' the folder, and Button2 reads it from there.
            CType(Member(f, "FolderBrowserDialog1"), FolderBrowserDialog).SelectedPath = share
            Assert.Equal({"The server database has been established."}, Click(f, "Button2", 1))
        End Using
        Dim copy = Path.Combine(share, TestDatabase.DbName)
        Dim row = TestDatabase.Run(copy, "SELECT * FROM tblDatabaseInfo").Rows(0)
        Assert.Equal({Mdi().theDataBase.DataBaseID, "Server"}, {row("DataBaseID"), row("DataBaseType")})
        ' The stored path is built with a literal backslash, not Path.Combine, so the assertion
        ' compares that exact string.
        Assert.Equal(share & "\" & TestDatabase.DbName, TestDatabase.Run(db.DataFile, "SELECT ServerConnectionString FROM tblDatabaseInfo").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub ServerLocation_MappedAgainToItsOwnFolder_KeepsTheDatabase()
        Dim share = Path.Combine(db.Folder, "own")
        Directory.CreateDirectory(share)
        ' The database is placed in the folder to be mapped, and the stored path set below points
        ' at it, so the mapping's source and destination are the same file; that file must still
        ' exist afterwards.
        File.Copy(db.DataFile, Path.Combine(share, TestDatabase.DbName))
        Mdi().theDataBase = DataBaseInfo.getDataBaseType()
        ' the path as the mapping stores it
        Mdi().theDataBase.ServerConnectionString = share & "\" & TestDatabase.DbName
        Using f As New frmMapServer
            f.Show()
            CType(Member(f, "FolderBrowserDialog1"), FolderBrowserDialog).SelectedPath = share
            Assert.Equal({"The server database has been established."}, Click(f, "Button2", 1))
        End Using
        Assert.True(File.Exists(Path.Combine(share, TestDatabase.DbName)))
    End Sub

    <Fact>
    Public Sub RecentList_KeepsItsEntriesWhenRebuilt()
        ' The table is emptied first, so the list holds exactly one entry.
        TestDatabase.Run(db.DataFile, "DELETE FROM tblLastFiveAssesments; INSERT INTO tblLastFiveAssesments VALUES ('a-1', 'p-1', '12 Main St Assessment of 01/01/2024', 'Residential', 0)")
        ' built on start and again each time the main window gets the focus
        Mdi().SetLastFive()
        ' Building the list twice must neither duplicate nor drop the entry: the first item reads
        ' "1. " plus the text, and the table still has one row.
        Mdi().SetLastFive()
        Assert.Equal("1. 12 Main St Assessment of 01/01/2024", Item("ToolStripMenuItem2").Text)
        Assert.Equal(1, Count("tblLastFiveAssesments"))
        ' an assessment deleted elsewhere leaves the list when the user opens the main window's menu
        TestDatabase.Run(db.DataFile, "DELETE FROM tblLastFiveAssesments")
        OpenMenu()
        ' After the table is emptied, opening the menu clears the item's text.
        Assert.Equal("", Item("ToolStripMenuItem2").Text)
    End Sub

    <Fact>
    Public Sub Save_IsIgnoredWithoutAnAssessmentWindow()
        Dim m = Shell()
        ' the main menu is not an assessment, and with no window open at all there is nothing to save
        Item("SaveToolStripMenuItem").PerformClick()
        For Each c In m.MdiChildren
            c.Close()
        Next
        Item("SaveToolStripMenuItem").PerformClick()
    End Sub

    <Fact>
    Public Sub CurrentAssessmentReports_SayNoneIsOpenWithoutAWindow()
        Dim m = Shell()
        For Each c In m.MdiChildren
            c.Close()
        Next
        ' The two report items answer differently when no child is open.
        Assert.Equal({"No assessments are open at this time"}, Messages(Sub() Item("SummaryReportForCurrentAssessmentToolStripMenuItem").PerformClick()))
        Assert.Equal({"This function is not available for this form."}, Messages(Sub() Item("DetailedReportForCurrentAssessmentToolStripMenuItem").PerformClick()))
    End Sub

    <Fact>
    Public Sub MainMenu_ComesBackMaximisedOrIsOpenedAgain()
        Dim m = Shell()
        Using other As New Form With {.MdiParent = m}
            other.Show()
            Item("HomeToolStripMenuItem").PerformClick()
            ' Home minimises the other children and brings the main menu back maximised.
            Assert.Equal(FormWindowState.Minimized, other.WindowState)
            Dim main = m.MdiChildren.OfType(Of frmMainMenu)().Single()
            Assert.Equal(FormWindowState.Maximized, main.WindowState)
            main.Close()
            Item("HomeToolStripMenuItem").PerformClick()
            ' After the main menu is closed, Home opens a new one; the IsDisposed filter keeps a
            ' closed form that is still listed from being counted.
            Assert.Single(m.MdiChildren.OfType(Of frmMainMenu)().Where(Function(x) Not x.IsDisposed))
        End Using
    End Sub

    <Fact>
    Public Sub Exit_DeletesTheRowsOfNeverSavedAssessments()
        Dim m = Shell()
        ' A property with one assessment and one version row, standing for an assessment that was
        ' never saved.
        TestDatabase.Run(db.DataFile, "INSERT INTO tblProperty (PropertyID) VALUES ('p-new'); INSERT INTO tblAssessment (AssessmentID, PropertyID) VALUES ('a-new', 'p-new'); INSERT INTO tblSDEVersions VALUES ('v-new', 'p-new', 'a-new', '2.0.2')")
        ' Registering the ids in these two collections makes Exit delete those rows from all three
        ' tables before the window is disposed.
        m.deleteProperties.Add("p-new", "p-new")
        m.deleteAssessment.Add("a-new", "a-new")
        Item("ExitToolStripMenuItem").PerformClick()
        Assert.True(m.IsDisposed)
        For Each t In {"tblProperty", "tblAssessment", "tblSDEVersions"}
            Assert.Equal(0, TestDatabase.Run(db.DataFile, "SELECT * FROM " & t & " WHERE PropertyID = 'p-new'").Rows.Count)
        Next
    End Sub

    <Fact>
    Public Sub UnexpectedError_IsShownLoggedAndTheProgramGoesOn()
        ' made without its constructor, which would route every later UI exception of the test run to this handler
        Dim app = Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(frmMDIParent).Assembly.GetType("ZenveNor.My.MyApplication"))
        ' The handler is private and is invoked with ExitApplication first True; the assertions
        ' expect it to be set to False, the message to be shown and the error to be appended to
        ' EventLog.txt.
        Dim handler = app.GetType().GetMethod("MyApplication_UnhandledException", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim e As New ApplicationServices.UnhandledExceptionEventArgs(True, New InvalidOperationException("disk on fire"))
        Dim shown = Messages(Sub() handler.Invoke(app, {app, e}))
        Assert.False(e.ExitApplication)
        Assert.Equal({"An error occurred within the application. The error message is : disk on fire"}, shown)
        Assert.Contains("Exception Information disk on fire", File.ReadAllText(Path.Combine(AppDir, "Documentation", "EventLog.txt")))
    End Sub

    <Fact>
    Public Sub DeleteAll_EmptiesTheTablesAndTheCounters()
        Dim m = Shell()
        TestDatabase.Run(db.DataFile, "INSERT INTO tblProperty (PropertyID) VALUES ('p-del')")
        ' the worker the menu item starts after "Yes" (the attachments it deletes first live beside the test host here)
        GetType(frmMDIParent).GetField("deleteAllRecords", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(m, True)
        Dim shown = Messages(Sub() CType(Member(m, "bcgWorker"), ComponentModel.BackgroundWorker).RunWorkerAsync(), Nothing, 1)
        Assert.Equal({"All records were deleted."}, shown)
        Assert.Equal(0, Count("tblProperty"))
        Assert.Equal("0", Ctl(Of Control)(m.MdiChildren.OfType(Of frmMainMenu)().Single(), "lblNumOfProperties").Text)
    End Sub

    <Fact>
    Public Sub WindowStrip_ListsOpenWindowsAndLaunchesTasks()
        Dim m = Shell()
        Using other As New Form With {.MdiParent = m, .Name = "frmOther", .Text = "Other"}, latLong As New Form With {.MdiParent = m, .Name = "frmOtherLatLong", .Text = "Other Lat/Long"}
            other.Show()
            latLong.Show()
            ' The strip is rebuilt explicitly after the two extra children are shown, so it lists
            ' them.
            m.loadStatusBar()
            Dim strip = Ctl(Of ToolStrip)(m, "ToolStrip1")
            Assert.Contains("Other", strip.Items.Cast(Of ToolStripItem)().Select(Function(i) i.Text))
            strip.Items.Cast(Of ToolStripItem)().First(Function(i) i.Text = "Other").PerformClick()
            ' Clicking a window's strip item makes that window the active child.
            Assert.Same(other, m.ActiveMdiChild)
            Dim launcher = CType(strip.Items(0), ToolStripDropDownButton)
            ' The first strip item is a drop-down of tasks; its Search entry must open exactly one
            ' frmSearchResults child, which Single checks.
            launcher.DropDownItems.Cast(Of ToolStripItem)().First(Function(i) i.Text = "Search").PerformClick()
            Dim search = m.MdiChildren.OfType(Of frmSearchResults)().Single()
            ' The search form is closed so that it does not remain as a child for later tests.
            search.Close()
        End Using
    End Sub

    <Fact>
    Public Sub UsersManual_OpensOneHelpWindowAtThePage()
        Shell()
        Item("ContentsToolStripMenuItem").PerformClick()
        ' It is clicked twice, but Single below requires that only one help window is open.
        Item("ContentsToolStripMenuItem").PerformClick()
        Dim help = Application.OpenForms.OfType(Of frmHelp)().Single()
        ' The path ends with the manual in Documentation and "#Page=1", so it opens at the first
        ' page.
        Assert.EndsWith("Documentation\sde_usersmanual_and_workbook.pdf#Page=1", help.sourcePath)
        help.Close()
    End Sub

End Class
