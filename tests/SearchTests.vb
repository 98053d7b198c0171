Imports System.Reflection
Imports BELMETEC.CALMEVIO.BELMETEC
Imports Infragistics.Win.UltraWinEditors
Imports Xunit

''' <summary>View/search and deleting a property through frmSearchResults and ucSearchResultsView.</summary>
<Collection("Database")>
Public Class SearchTests
    Implements IClassFixture(Of TestDatabase), IDisposable

    Private ReadOnly db As TestDatabase
    Private ReadOnly context As Threading.SynchronizationContext = Threading.SynchronizationContext.Current

    Public Sub New(ByVal db As TestDatabase)
        Me.db = db
        CustomFieldTests.ProgramFolders()
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Mdi().theDataBase = New DataBaseInfo With {.DataBaseID = "test", .DataBaseType = "Stand Alone"}
        If TestDatabase.Run(db.DataFile, "SELECT * FROM tblProperty").Rows.Count > 0 Then Return
        ' 12 properties (every third in Davis) with two assessments each: 24 result rows
        For i = 1 To 12
            Dim id = PropertyJobsTests.AddProperty(db.DataFile, "Elm", If(i Mod 3 = 0, "Davis", "Mobile"), 1)
            For k = 0 To 1
                Dim a = Guid.NewGuid().ToString()
                TestDatabase.Run(db.DataFile, "INSERT INTO tblAssessment (AssessmentID, PropertyID, DateOfAssessment) VALUES (?, ?, '01/10/2026')", a, id)
                TestDatabase.Run(db.DataFile, "INSERT INTO tblAssessmentPreview (AssessmentPreviewID, AssessmentID, PercentDamaged) VALUES (?, ?, ?)", Guid.NewGuid().ToString(), a, CStr(i * 7 + k))
                TestDatabase.Run(db.DataFile, "INSERT INTO tblSDEVersions VALUES (?, ?, ?, '2.0.2')", Guid.NewGuid().ToString(), id, a)
            Next
        Next
    End Sub

    ''' <summary>The search's worker reports back through the WinForms context set above; the test host's is put back.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Threading.SynchronizationContext.SetSynchronizationContext(context)
    End Sub

    Private Shared Function OpenSearch() As frmSearchResults
        ' a child of the hidden main window is not loaded by Show: its Load handler is run as Show would
        Dim f As New frmSearchResults With {.MdiParent = Mdi()}
        GetType(frmSearchResults).GetMethod("frmResult_Load", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f, EventArgs.Empty})
        Pump(Function() Ctl(Of Control)(f, "lblPageNum").Text.EndsWith("of 3"))
        Return f
    End Function

    <Fact>
    Public Sub Search_FiltersByCityAndPercentSortsAndPagesEveryRow()
        ' one property holds a custom field's value and has its assessments inspected on 11/30/2026
        Dim one = CStr(TestDatabase.Run(db.DataFile, "SELECT PropertyID FROM tblProperty").Rows(0)(0))
        Dim cf = Guid.NewGuid().ToString()
        TestDatabase.Run(db.DataFile, "INSERT INTO tblCustomField (CustomFieldID, CustomField, IsDefault, isUnique) VALUES (?, 'Permit Number', 0, 0)", cf)
        TestDatabase.Run(db.DataFile, "INSERT INTO tblProperty_CustomField VALUES (?, ?, 'PN-1001')", one, cf)
        TestDatabase.Run(db.DataFile, "UPDATE tblAssessment SET DateOfAssessment = '11/30/2026' WHERE PropertyID = ?", one)
        Dim ds = Utilities.getSearchByWhere("City LIKE 'Davis%'", "Active", "20", "50")
        Assert.Equal({"21", "22", "42", "43"}, ds.Tables(1).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("PercentDamaged"))).OrderBy(Function(s) s))
        Assert.Equal(0, Utilities.getSearchByWhere("City LIKE 'Nowhere%'", "Active", "", "").Tables(0).Rows.Count)
        Utilities.PropertyColumnToSortBy = "City"
        Utilities.ColumnSortOrder = "Desc"
        Assert.Equal("Mobile", Utilities.getSearchByWhere("", "Active", "", "").Tables(0).Rows(0)("City"))
        Utilities.PropertyColumnToSortBy = ""
        Using f = OpenSearch()
            ' ten rows a page: the 22-24 rows of 12 properties need three pages, the last property is on the third
            Assert.Equal("Page 1 of 3", Ctl(Of Control)(f, "lblPageNum").Text)
            Dim nextLink = Ctl(Of LinkLabel)(f, "lnkNext")
            For i = 1 To 2
                GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(nextLink, {New LinkLabelLinkClickedEventArgs(nextLink.Links(0))})
            Next
            Assert.Equal("Page 3 of 3", Ctl(Of Control)(f, "lblPageNum").Text)
            Assert.False(nextLink.Enabled)
            Dim rows = Utilities.getSearchByWhere("", "Active", "", "").Tables(0).Rows
            Assert.Equal(rows(rows.Count - 1)("PropertyID"), Ctl(Of Control)(f, "FlowLayoutPanel1").Controls.OfType(Of ucSearchResultsView)().Last().PropertyID)
            ' the custom field and the typed value find that property; Clear Filters shows every property again
            ' (the form is not shown: its buttons are clicked as the paging link is, and each search changes the count)
            Dim count = Ctl(Of Control)(f, "lblTotalNumofPropertyRecords")
            Dim total = Function(button As String) As String
                            Dim before = count.Text
                            GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Ctl(Of Button)(f, button), {EventArgs.Empty})
                            Pump(Function() count.Text <> before)
                            Return count.Text
                        End Function
            Dim all = CStr(TestDatabase.Run(db.DataFile, "SELECT * FROM tblProperty").Rows.Count)
            Ctl(Of ComboBox)(f, "cbTheCustomFields").SelectedIndex = 1
            Ctl(Of TextBox)(f, "tbSearchCriteria").Text = "PN-1001"
            Assert.Equal("1", total("btnFilter"))
            Assert.Equal(one, Ctl(Of Control)(f, "FlowLayoutPanel1").Controls.OfType(Of ucSearchResultsView)().Single().PropertyID)
            Assert.Equal(all, total("btnClearAllFilters"))
            ' an inspection-date range in the two date boxes, kept as getValuesForSearch keeps them from the focused boxes
            Ctl(Of UltraDateTimeEditor)(f, "cbAssessmentDate").Value = "11/25/2026"
            Ctl(Of UltraDateTimeEditor)(f, "cbAssessmentDateTo").Value = "12/05/2026"
            f.AssessmentDate = "11/25/2026"
            f.AssessmentDateTo = "12/05/2026"
            Assert.Equal("1", total("btnFilter"))
            Assert.Equal(all, total("btnClearAllFilters"))
            Assert.Null(Ctl(Of UltraDateTimeEditor)(f, "cbAssessmentDateTo").Value)
            ' a square footage that is not a number finds no property
            Ctl(Of ComboBox)(f, "cbSearchItems").SelectedIndex = 7
            Ctl(Of TextBox)(f, "tbSearchCriteria").Text = "large"
            Assert.Equal("0", total("btnFilter"))
            ' one inspection day finds the properties inspected that day, not those on 11/10 (nor the one on 11/30)
            TestDatabase.Run(db.DataFile, "UPDATE tblAssessment SET DateOfAssessment = '11/10/2026' WHERE PropertyID = ?", TestDatabase.Run(db.DataFile, "SELECT PropertyID FROM tblProperty").Rows(1)(0))
            Ctl(Of ComboBox)(f, "cbSearchItems").SelectedIndex = 0
            Ctl(Of TextBox)(f, "tbSearchCriteria").Text = ""
            f.AssessmentDate = "1/10/2026"
            Assert.Equal(CStr(CInt(all) - 2), total("btnFilter"))
            ' a year built with an inspection-date range, for both structure types
            TestDatabase.Run(db.DataFile, "UPDATE tblProperty SET YearOfConstruction = 1978 WHERE PropertyID = ?", one)
            Ctl(Of ComboBox)(f, "cbStructureType").SelectedIndex = 3
            Ctl(Of ComboBox)(f, "cbSearchItems").SelectedIndex = 8
            Ctl(Of TextBox)(f, "tbSearchCriteria").Text = "1978"
            f.AssessmentDate = "11/25/2026"
            f.AssessmentDateTo = "12/05/2026"
            Assert.Equal("1", total("btnFilter"))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteProperty_RemovesItsAssessmentsVersionsAndRecentEntries()
        Using f = OpenSearch()
            Dim uc = Ctl(Of Control)(f, "FlowLayoutPanel1").Controls.OfType(Of ucSearchResultsView)().First()
            ' a window narrower than the font-scaled card narrows the card: its count, edit and trash pictures stay on it
            f.Width -= 180
            For Each c In {"lblNumberOfAssessmentsForProperty", "pbEdit", "pbDeleteProperty"}
                Assert.InRange(Ctl(Of Control)(uc, c).Right, 1, uc.Width)
            Next
            ' and its count is drawn (Mono draws no text in a label lower than the font's line)
            Dim count = Ctl(Of Control)(uc, "lblNumberOfAssessmentsForProperty")
            Dim shot As New Drawing.Bitmap(count.Width, count.Height)
            count.DrawToBitmap(shot, New Drawing.Rectangle(Drawing.Point.Empty, count.Size))
            Assert.True(Enumerable.Range(0, shot.Width * shot.Height).Any(Function(p) shot.GetPixel(p Mod shot.Width, p \ shot.Width).GetBrightness() < 0.5))
            Dim id = uc.PropertyID
            Dim a = AssessmentDB.getAllAssessmentsForProperty(id).Cast(Of Assessment)().First().AssessmentID
            TestDatabase.Run(db.DataFile, "INSERT INTO tblLastFiveAssesments VALUES (?, ?, '7 Elm', 'Residential', 0)", a, id)
            Dim shown = Messages(Sub() uc.DeleteProperty(), Sub(m) If TypeOf m Is frmConfirm Then Ctl(Of Button)(m, "btYes").PerformClick())
            Assert.Equal({"The property record was PERMANENTLY deleted!"}, shown)
            Pump(Function() Ctl(Of Control)(f, "lblTotalNumofPropertyRecords").Text = "11")
            For Each t In {"tblProperty", "tblAssessment", "tblSDEVersions", "tblLastFiveAssesments"}
                Assert.Equal(0, TestDatabase.Run(db.DataFile, "SELECT * FROM " & t & " WHERE PropertyID = ?", id).Rows.Count)
            Next
            Assert.Equal(22, TestDatabase.Run(db.DataFile, "SELECT * FROM tblAssessmentPreview").Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub LeavingTheDeleteIcon_ClearsTheRowHighlight()
        Using f = OpenSearch()
            Dim uc = Ctl(Of Control)(f, "FlowLayoutPanel1").Controls.OfType(Of ucSearchResultsView)().First()
            Dim trash = Ctl(Of Control)(uc, "pbDeleteProperty")
            For Each ev In {"OnMouseEnter", "OnMouseLeave"}
                GetType(Control).GetMethod(ev, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(trash, {EventArgs.Empty})
            Next
            Assert.Equal(Drawing.Color.Gainsboro, uc.BackColor)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteProperty_WhenTheDatabaseRefuses_SaysSoAndKeepsTheRow()
        Using f = OpenSearch()
            Dim uc = Ctl(Of Control)(f, "FlowLayoutPanel1").Controls.OfType(Of ucSearchResultsView)().First()
            ' another user's database refuses the delete
            TestDatabase.Run(db.DataFile, "CREATE TRIGGER tNoDelete BEFORE DELETE ON tblProperty BEGIN SELECT RAISE(ABORT, 'database is locked'); END")
            Try
                Dim shown = Messages(Sub() uc.DeleteProperty(), Sub(m) If TypeOf m Is frmConfirm Then Ctl(Of Button)(m, "btYes").PerformClick())
                Assert.Equal({"The property record could not be deleted."}, shown)
                ' so does the results grid's delete button, once the search that the card started again is done
                Pump(Function() CType(GetType(frmSearchResults).GetField("popup", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), Form).IsDisposed)
                Dim grid = Ctl(Of Infragistics.Win.UltraWinGrid.UltraGrid)(Ctl(Of Control)(f, "GroupBox1"), "UltraGrid1")
                GetType(Infragistics.Win.UltraWinGrid.UltraGridLayout).GetField("active", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(grid.DisplayLayout, grid.Rows(0))
                shown = Messages(Sub() GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Ctl(Of Control)(f, "UltraButton1"), {EventArgs.Empty}), Sub(m) If TypeOf m Is frmConfirm Then Ctl(Of Button)(m, "btYes").PerformClick())
                Assert.Equal({"The property record could not be deleted."}, shown)
            Finally
                TestDatabase.Run(db.DataFile, "DROP TRIGGER tNoDelete")
            End Try
            Assert.Equal(1, TestDatabase.Run(db.DataFile, "SELECT * FROM tblProperty WHERE PropertyID = ?", uc.PropertyID).Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub EditAssessment_ClickedAgainWhileItOpens_AsksToRetryOverTheRow()
        Using f = OpenSearch()
            Dim uc = Ctl(Of Control)(f, "FlowLayoutPanel1").Controls.OfType(Of ucSearchResultsView)().First()
            Dim grid = Ctl(Of Infragistics.Win.UltraWinGrid.UltraGrid)(uc, "UltraGrid1")
            Dim click = Sub() GetType(ucSearchResultsView).GetMethod("UltraGrid1_ClickCell", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(uc, {grid, New Infragistics.Win.UltraWinGrid.ClickCellEventArgs(grid.Rows(0).Cells("Edit"))})
            click()
            ' the second click comes before the first open has finished
            click()
            Dim retry = Application.OpenForms.OfType(Of frmMessage)().Single()
            Assert.Equal("Please try again ...", retry.theMessage)
            Dim corner = uc.PointToScreen(Drawing.Point.Empty)
            Assert.InRange(retry.Left - (corner.X + uc.Width / 2 - 150), -1, 1)
            Assert.InRange(retry.Top - (corner.Y + uc.Height / 2 - 150), -1, 1)
            retry.Close()
            ' the first click's assessment opens and closes its "Loading" box
            Dim loading = CType(GetType(ucSearchResultsView).GetField("popup", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(uc), Form)
            Pump(Function() loading.IsDisposed)
            For Each house In Mdi().MdiChildren.OfType(Of frmNewResidential)().ToList()
                Dialogs(Sub() house.Close(), Function(d) "btNo")
            Next
        End Using
    End Sub
End Class
