Imports System.IO
Imports BELMETEC.CALMEVIO.BELMETEC
Imports Infragistics.Win.UltraWinGrid
Imports NPOI.HSSF.UserModel
Imports Xunit

''' <summary>Assignment jobs: made on a Server database, worked on a Client one.</summary>
<Collection("Database")>
Public Class AssignmentTests
    Implements IClassFixture(Of TestDatabase), IDisposable

    ''' <summary>
    ''' The db field is the fixture shared by all tests in the class, server is the path of the
    ''' database copy the tests read assignments back from, and context holds the synchronization
    ''' context that was current when this instance was built, so Dispose can put it back.
    ''' </summary>
    Private ReadOnly db As TestDatabase, server As String
    Private ReadOnly context As Threading.SynchronizationContext = Threading.SynchronizationContext.Current

    ''' <summary>
    ''' Puts back the context captured at construction, undoing the Windows Forms context the
    ''' constructor installed, so code that runs later on this thread sees the context it had
    ''' before.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Threading.SynchronizationContext.SetSynchronizationContext(context)
    End Sub

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this setup runs before every test while the
    ''' TestDatabase fixture and its files carry over from one test to the next.
    ''' </summary>
    Public Sub New(ByVal db As TestDatabase)
        Me.db = db
        ' Installs a Windows Forms synchronization context so that work the forms post back to the
        ' current context has a context to run on during the test.
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        ' The same inspector row goes into the data file and into the file Become returns for
        ' "Server". INSERT OR IGNORE means a repeat run of this constructor leaves the existing
        ' row alone instead of failing.
        For Each f In {db.DataFile, Become(db, "Server")}
            TestDatabase.Run(f, "INSERT OR IGNORE INTO tblFieldInspector VALUES ('ivy', 'Ivy', 1, '555', 'srv', 'pw')")
        Next
        ' The server copy is made only once, from the data file as it stands at that moment. Later
        ' tests reuse the same file, so rows from earlier tests stay in it.
        server = Path.Combine(db.Folder, "hq.mdb")
        If Not File.Exists(server) Then File.Copy(db.DataFile, server)
        ' Records the copy as the data file's server connection string, the database that
        ' Assigned(server, ...) later reads from.
        TestDatabase.Run(db.DataFile, "UPDATE tblDatabaseInfo SET ServerConnectionString = ?", server)
        ' Reloads the database type after the updates above, because Assign branches on
        ' Mdi().theDataBase.DataBaseType.
        Mdi().theDataBase = DataBaseInfo.getDataBaseType()
    End Sub

    ''' <summary>A property in Alaska with no county chosen, as frmNewProperty makes one.</summary>
    Private Shared Function NewProperty(ByVal owner As String) As TheProperty
        ' Each child record gets its own Guid but has its PropertyID set to this id, so the
        ' property, adjustments, square-foot, NFIP and address rows all join back to the one
        ' property.
        Dim id = Guid.NewGuid().ToString()
        Dim p As New TheProperty With {.ThePropertyID = id, .StructureType = "Residential", .OriginalDataBaseID = "srv", .IsOverwritable = True}
        p.TheAdjustments.AdjustmentsID = Guid.NewGuid().ToString() : p.TheAdjustments.PropertyID = id
        p.TheSquareFoot.SquareFootID = Guid.NewGuid().ToString() : p.TheSquareFoot.PropertyID = id : p.TheSquareFoot.TotalSquareFoot = "0"
        p.NFIPInfo.NFIPInfoID = Guid.NewGuid().ToString() : p.NFIPInfo.PropertyID = id
        ' Both addresses get identical values. FirstName carries the owner name, which Assigned
        ' and the raw SQL in the tests use to find rows again. Because the databases keep rows
        ' from test to test, each test uses its own owner name.
        For Each a In {p.OwnerAddress, p.ThePropertyAddress}
            a.ThePropertyID = id : a.StateID = 2 : a.StreetSuffixID = 203 : a.CountyID = 3252 : a.FirstName = owner : a.LastName = "" : a.AddressLine1 = "1" : a.AddressLine2 = "Elm" : a.Zip = "" : a.City = "Town"
        Next
        p.OwnerAddress.OwnerAddressID = Guid.NewGuid().ToString() : p.ThePropertyAddress.ThePropertyAddressID = Guid.NewGuid().ToString()
        Return p
    End Function

    ''' <summary>
    ''' Joins assignments to property addresses on PropertyID and filters by FirstName. The result
    ''' has one row per assignment, so an owner with two assigned properties yields two rows.
    ''' </summary>
    Private Function Assigned(ByVal file As String, ByVal owner As String) As DataTable
        Return TestDatabase.Run(file, "SELECT a.AssignmentID, a.FieldInspectorID, a.AssignmentStatusID FROM qryGetAllAssignments a INNER JOIN tblPropertyAddress p ON p.PropertyID = a.PropertyID WHERE p.FirstName = ?", owner)
    End Function

    ''' <summary>
    ''' The property is always saved locally first. The rest follows the current database type: a
    ''' Server database also adds the property through the assignment path and writes the assignment
    ''' and its status with the server-side calls, while any other type writes them with the local
    ''' calls. Returns the new assignment id.
    ''' </summary>
    Private Function Assign(ByVal owner As String) As String
        Dim p = NewProperty(owner), id = Guid.NewGuid().ToString()
        TheProperty.AddBasePropertyInfo(p)
        If Mdi().theDataBase.DataBaseType = "Server" Then
            TheProperty.AddBasePropertyInfoFromAssignment(p)
            Assignment.AddNewAssignment(id, "ivy", p.ThePropertyID, "srv", "")
            AssignmentStatusDB.updateStatusToMyServer(id, 2, 1, Now, True)
        Else
            AssignmentDB.AddNewAssignmentLocal(id, "ivy", p.ThePropertyID, "srv", "")
            AssignmentStatus.updateStatus(id, 2, 1, Now, True)
        End If
        Return id
    End Function

    <Fact>
    Public Sub NewAssignment_ForAnExistingProperty()
        Dim p = NewProperty("Ann")
        TheProperty.AddBasePropertyInfo(p)
        ' NewProperty = False makes the form use an existing property chosen in a selection dialog
        ' rather than one typed into the form.
        Using f As New frmNewAssignment With {.NewProperty = False}
            Messages(Sub() f.Show(), Sub(d)
                                         ' The handler does something only when the dialog is the
                                         ' selection form and its grid has rows. It then sets the
                                         ' chosen PropertyID directly and clicks Button1 to
                                         ' accept.
                                         If TypeOf d Is frmSelectPropertyForAssignment AndAlso Ctl(Of UltraGrid)(d, "UltraGrid1").Rows.Count > 0 Then
                                             CType(d, frmSelectPropertyForAssignment).PropertyID = p.ThePropertyID
                                             Ctl(Of Button)(d, "Button1").PerformClick()
                                         End If
                                     End Sub)
            Ctl(Of ComboBox)(f, "cbInspectors").SelectedValue = "ivy"
            ' Assigning first asks for confirmation in frmConfirmString. Clicking btYes lets it go
            ' ahead, and the success text must be the only message shown.
            Assert.Equal({"Assignment Added."}, Messages(Sub() Ctl(Of Button)(f, "btAssign").PerformClick(), Sub(d) If TypeOf d Is frmConfirmString Then Ctl(Of Button)(d, "btYes").PerformClick()))
        End Using
        ' Reads the result from the server copy, not the data file, because that is where this
        ' assignment is expected to land.
        Dim a = Assigned(server, "Ann")
        Assert.Equal("ivy", a.Rows(0)("FieldInspectorID"))
        Assert.Equal(2, a.Rows(0)("AssignmentStatusID"))
    End Sub

    <Fact>
    Public Sub NewAssignment_ForALockedProperty_KeepsItsCounty()
        Dim p = NewProperty("Kim")
        ' The property is marked as not overwritable. The loop below then checks that the CountyID
        ' set by NewProperty is still there in both databases after the assignment.
        p.IsOverwritable = False
        TheProperty.AddBasePropertyInfo(p)
        Using f As New frmNewAssignment With {.NewProperty = False}
            Messages(Sub() f.Show(), Sub(d)
                                         If TypeOf d Is frmSelectPropertyForAssignment AndAlso Ctl(Of UltraGrid)(d, "UltraGrid1").Rows.Count > 0 Then
                                             CType(d, frmSelectPropertyForAssignment).PropertyID = p.ThePropertyID
                                             Ctl(Of Button)(d, "Button1").PerformClick()
                                         End If
                                     End Sub)
            Ctl(Of ComboBox)(f, "cbInspectors").SelectedValue = "ivy"
            Assert.Equal({"Assignment Added."}, Click(f, "btAssign"))
        End Using
        For Each file In {db.DataFile, server}
            Assert.Equal("3252", TestDatabase.Run(file, "SELECT CountyID FROM tblPropertyAddress WHERE FirstName = 'Kim'").Rows(0)(0))
        Next
    End Sub

    <Fact>
    Public Sub NewAssignment_WithANewProperty_NeedsAStructureType()
        Using f As New frmNewAssignment With {.NewProperty = True}
            f.Show()
            Ctl(Of TextBox)(f, "tbFirstName").Text = "Bo"
            Ctl(Of TextBox)(f, "tbYearOfConstruction").Text = "2004"
            Ctl(Of ComboBox)(f, "cbInspectors").SelectedValue = "ivy"
            ' The first click without a structure type must give only the warning. Choosing index
            ' 1 then lets a second click on the same form succeed.
            Assert.Equal({"Please select a Structure Type."}, Click(f, "btAssign"))
            Ctl(Of ComboBox)(f, "cbStructureType").SelectedIndex = 1
            Assert.Equal({"Assignment Added."}, Click(f, "btAssign"))
        End Using
        Assert.Equal(2, Assigned(server, "Bo").Select("FieldInspectorID = 'ivy'")(0)("AssignmentStatusID"))
        Assert.Equal("2004", TestDatabase.Run(server, "SELECT YearOfConstruction FROM tblProperty p INNER JOIN tblPropertyAddress a ON a.PropertyID = p.PropertyID WHERE a.FirstName = 'Bo'").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub BatchAssignments_AssignTheTickedProperties()
        Assign("Al")
        ' Both properties share one owner name, so the final count of 2 for that name shows both
        ' were assigned.
        Dim ids = {NewProperty("Cy"), NewProperty("Cy")}.Select(Function(p)
                                                                     TheProperty.AddBasePropertyInfo(p)
                                                                     Return p.ThePropertyID
                                                                 End Function).ToList()
        ' The batch form is opened as an MDI child, so the parent is shown first and hidden again
        ' once both forms are done.
        If Not Mdi().Visible Then Mdi().Show()
        Using f As New frmBatchAssignments With {.MdiParent = Mdi()}
            Messages(AddressOf f.Show)
            ' the pointer enters the window before the rows are loaded
            GetType(Control).GetMethod("OnMouseEnter", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {EventArgs.Empty})
            Dim g = Ctl(Of UltraGrid)(f, "UltraGrid1")
            ' Waits until the grid has rows before the test touches them.
            Pump(Function() g.Rows.Count > 0)
            For Each r In g.Rows.GetRowEnumerator(GridRowType.DataRow, Nothing, Nothing)
                ' Ticks Batch Inspector only on "relation2" rows whose PropertyID is one of the
                ' two new ids. Rows left from other tests stay unticked, so "2 of 2" counts just
                ' these two.
                If r.Band.ToString = "relation2" AndAlso ids.Contains(r.Cells("PropertyID").Value.ToString) Then r.Cells("Batch Inspector").Value = True
            Next
            Ctl(Of ComboBox)(f, "cbInspectors").SelectedValue = "ivy"
            Ctl(Of CheckBox)(f, "cbBatch").Checked = True
            Assert.Equal({"Made 2 of 2 assignments."}, Click(f, "btSave", 1))
        End Using
        ' with the individual inspector winning, a row given only its own pick is assigned to it
        Dim di = NewProperty("Di")
        TheProperty.AddBasePropertyInfo(di)
        Using f As New frmBatchAssignments With {.MdiParent = Mdi()}
            Messages(AddressOf f.Show)
            GetType(Control).GetMethod("OnMouseEnter", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {EventArgs.Empty})
            Dim g = Ctl(Of UltraGrid)(f, "UltraGrid1")
            Pump(Function() g.Rows.Count > 0)
            ' Single throws if the property appears in that band zero times or more than once, so
            ' this step also checks the row is listed exactly once.
            g.Rows.GetRowEnumerator(GridRowType.DataRow, Nothing, Nothing).Cast(Of UltraGridRow)().Single(Function(r) r.Band.ToString = "relation2" AndAlso r.Cells("PropertyID").Value.ToString = di.ThePropertyID).Cells("Select Inspector").Value = "ivy"
            Ctl(Of ComboBox)(f, "cbInspectors").SelectedValue = "ivy"
            Ctl(Of CheckBox)(f, "cbIndividual").Checked = True
            Assert.Equal({"Made 1 of 1 assignments."}, Click(f, "btSave", 1))
        End Using
        Mdi().Hide()
        Assert.Equal(2, Assigned(server, "Cy").Select("FieldInspectorID = 'ivy' AND AssignmentStatusID = 2").Length)
        Assert.Single(Assigned(server, "Di").Select("FieldInspectorID = 'ivy'"))
    End Sub

    <Fact>
    Public Sub SearchAssignments_ExportsTheListToExcel()
        Assign("Dee")
        ' Points XDG_DESKTOP_DIR at a folder under the test folder while the export runs and
        ' clears it afterwards. The StartsWith assertion below checks that the file was written
        ' inside db.Folder.
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", Path.Combine(db.Folder, "Desktop"))
        Dim m As List(Of String)
        Using f As New frmSearchAssignments
            f.Show()
            m = Click(f, "Button1")
        End Using
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", Nothing)
        ' The path is everything after the first " : " in the message, with backslashes turned to
        ' forward slashes. For example, "Saved : C:\t\a.xls" gives "C:/t/a.xls".
        Dim xls = m(0).Substring(m(0).IndexOf(" : ") + 3).Replace("\", "/")
        Dim rows As New List(Of String)
        Using fs = File.OpenRead(xls)
            Dim sheet = New HSSFWorkbook(fs).GetSheetAt(0)
            ' Starts at index 1, skipping the sheet's first row. Each remaining row becomes its
            ' cells' text joined by "|", the form the prefix assertion below expects.
            For i = 1 To sheet.LastRowNum
                rows.Add(String.Join("|", sheet.GetRow(i).Cells.Select(Function(c) c.ToString())))
            Next
        End Using
        Assert.StartsWith(db.Folder, xls)
        Assert.Contains(rows, Function(r) r.StartsWith("Assigned|Ivy|Dee"))
    End Sub

    <Fact>
    Public Sub AssignmentDetails_OpensTheAssessmentOnlyForTheAssignedInspector()
        ' With the type set to Client, Assign takes its local branch.
        Become(db, "Client")
        Dim id = Assign("Eve")
        ' With the assigned inspector current, the assessment button must be visible. After it is
        ' replaced by an empty FieldInspector, the same button must be hidden.
        Mdi().theFieldInspector = FieldInspector.getFieldInspector("ivy")
        Using f As New frmAssignmentDetails With {.AssignmentID = id}
            f.Show()
            Assert.True(Ctl(Of Button)(f, "btAssessmentToSDERes").Visible)
            Ctl(Of TextBox)(f, "tbCity").Text = "Newtown"
            Assert.Equal({"Your changes have been saved."}, Click(f, "btSaveClose"))
        End Using
        Assert.Equal("Newtown", TestDatabase.Run(db.DataFile, "SELECT City FROM tblPropertyAddress WHERE FirstName = 'Eve'").Rows(0)(0))
        Mdi().theFieldInspector = New FieldInspector
        Using f As New frmAssignmentDetails With {.AssignmentID = id}
            f.Show()
            Assert.False(Ctl(Of Button)(f, "btAssessmentToSDERes").Visible)
        End Using
    End Sub

    <Fact>
    Public Sub SynchronizeAssignments_DownloadsAndSendsStatusesBack()
        ' This local shadows the server field for the rest of the test.
        Dim server = Become(db, "Client")
        Dim p = NewProperty("Fay"), id = Guid.NewGuid().ToString()
        ' The property, assignment and status are written with the server-side calls so the first
        ' synchronization has one new assignment to download.
        TheProperty.AddBasePropertyInfoFromAssignment(p)
        Assignment.AddNewAssignment(id, "ivy", p.ThePropertyID, "srv", "")
        AssignmentStatusDB.updateStatusToMyServer(id, 2, 1, Now, True)
        Mdi().theFieldInspector = FieldInspector.getFieldInspector("ivy")
        ' Runs two rounds. The first expects one download. The local status change made at the end
        ' of the first round is what the second round sends back, which the server status check of
        ' 4 confirms.
        For Each expect In {"Synchronization successful, downloaded 1 new assignment.", "Synchronization Successful."}
            Using f As New frmSynAssignments
                Messages(AddressOf f.Show)
                ' Waits until the form is enabled before clicking, and checks afterwards that the
                ' successful click disposed the form.
                Pump(Function() f.Enabled)
                Assert.Equal({expect}, Click(f, "Button2", 1))
                Assert.True(f.IsDisposed)
            End Using
            Assert.Equal("Fay", ThePropertyAddress.getPropertyAddress_PropertyID(p.ThePropertyID).FirstName)
            AssignmentStatusDB.updateStatusToLocal(id, 4, 3, Now, True)
        Next
        Assert.Equal(4, AssignmentStatusDB.getActiveStatusFromServer(id).AssignmentStatusID)
        ' The status id written as 4 appears in the assignment list as "Assessment Started".
        Assert.Equal("Assessment Started", Assignment.getAllAssignments().Cast(Of Assignment).Single(Function(a) a.AssignmentID = id).CurrentStatus)
    End Sub

    <Fact>
    Public Sub StatusUpdates_KeepTheDateGiven()
        ' Each of the three status writes uses a date one day apart from the others, so each
        ' assertion can tell which write it is reading.
        Dim id = Assign("Gil"), day As New Date(2026, 3, 4, 10, 30, 0)
        AssignmentStatus.updateStatus(id, 3, 2, day, True)
        AssignmentStatusDB.updateStatusToLocal(id, 4, 3, day.AddDays(1), True)
        AssignmentStatusDB.updateStatusToMyServer(id, 4, 3, day.AddDays(2), True)
        Assert.Equal(day, AssignmentStatusDB.getAllStatuses_Assignment(id, "Client").Cast(Of AssignmentStatus).Single(Function(s) s.AssignmentStatusID = 3).StatusDate)
        Assert.Equal(day.AddDays(1), AssignmentStatusDB.getActiveStatus(id).StatusDate)
        Assert.Equal(day.AddDays(2), AssignmentStatusDB.getActiveStatusFromServer(id).StatusDate)
    End Sub

    <Fact>
    Public Sub AllAssignments_OneWithoutAProperty_GetsNoOtherProperty()
        Dim p = NewProperty("Hal"), id = Guid.NewGuid().ToString()
        TheProperty.AddBasePropertyInfo(p)
        AssignmentDB.AddNewAssignmentLocal(Guid.NewGuid().ToString(), "ivy", p.ThePropertyID, "srv", "")
        ' This assignment has no property. The assert checks that its wProperty id stays null or
        ' empty rather than being filled from the other assignment's property.
        AssignmentDB.AddNewAssignmentLocal(id, "ivy", Nothing, "srv", "")
        Assert.True(String.IsNullOrEmpty(Assignment.getAllAssignments().Cast(Of Assignment).Single(Function(a) a.AssignmentID = id).wProperty.ThePropertyID))
    End Sub

    <Fact>
    Public Sub AssignmentDetails_SaveKeepsAFloodwayTheListDoesNotOffer()
        Become(db, "Client")
        Dim id = Assign("Gus")
        ' Sets FloodWayID 5 directly in the table. The saved row must keep 5 together with the new
        ' city.
        TestDatabase.Run(db.DataFile, "UPDATE tblNFIPInfo SET FloodWayID = 5 WHERE PropertyID IN (SELECT PropertyID FROM tblPropertyAddress WHERE FirstName = 'Gus')")
        Using f As New frmAssignmentDetails With {.AssignmentID = id}
            f.Show()
            Ctl(Of TextBox)(f, "tbCity").Text = "Floodtown"
            Assert.Equal({"Your changes have been saved."}, Click(f, "btSaveClose"))
        End Using
        Dim row = TestDatabase.Run(db.DataFile, "SELECT a.City, n.FloodWayID FROM tblPropertyAddress a INNER JOIN tblNFIPInfo n ON n.PropertyID = a.PropertyID WHERE a.FirstName = 'Gus'").Rows(0)
        ' Both values are compared as strings through ToString, so the column types returned by
        ' the query do not matter.
        Assert.Equal({"Floodtown", "5"}, row.ItemArray.Select(Function(v) v.ToString()))
    End Sub
End Class
