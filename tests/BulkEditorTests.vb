Imports System.Globalization
Imports Infragistics.Win.UltraWinGrid
Imports Xunit

''' <summary>The bulk editor driven through its controls on assessments saved as the assessment forms save them.</summary>
<Collection("Database")>
Public Class BulkEditorTests
    Implements IClassFixture(Of TestDatabase)

    ''' <summary>
    ''' The shared database fixture; its DataFile is queried directly so each test can check what
    ''' the editor wrote, independent of what the grid shows.
    ''' </summary>
    Private ReadOnly db As TestDatabase

    Public Sub New(ByVal db As TestDatabase)
        Me.db = db
    End Sub

    ''' <summary>
    ''' Searches the whole control tree (searchAllChildren True) and casts the first match to T;
    ''' CObj lets DirectCast target the generic T, and a missing name throws at the (0) index
    ''' instead of returning Nothing.
    ''' </summary>
    Private Shared Function Ctl(Of T)(ByVal f As Form, ByVal name As String) As T
        Return DirectCast(CObj(f.Controls.Find(name, True)(0)), T)
    End Function

    ''' <summary>
    ''' Rows(0) assumes the assessment already has a preview row, which every test here creates
    ''' through SaveAssessment before calling this.
    ''' </summary>
    Private Function Preview(ByVal id As String) As DataRow
        Return TestDatabase.Run(db.DataFile, "SELECT * FROM tblAssessmentPreview WHERE AssessmentID = ?", id).Rows(0)
    End Function

    ''' <summary>
    ''' Preview money columns hold currency text such as "$0.00", so they are parsed with the
    ''' current culture's currency style; under a dollar culture "$180,000.00" gives 180000.
    ''' </summary>
    Private Shared Function Money(ByVal r As DataRow, ByVal col As String) As Double
        Return Double.Parse(CStr(r(col)), NumberStyles.Currency, CultureInfo.CurrentCulture)
    End Function

    <Fact>
    Public Sub BulkEditor_FiltersByCity_EditsRecalculate_ClearFiltersShowsAll()
        ' An extra saved record, so the City filter has more than the target to narrow down.
        ReportTests.SaveAssessment("Residential", "Moss", "40%", "$0.00")
        Dim id = ReportTests.SaveAssessment("Residential", "Reed", "40%", "$0.00")
        ' Only this property gets a city containing "fair", so the lower-case partial search below
        ' can match it and nothing else added here.
        TestDatabase.Run(db.DataFile, "UPDATE tblPropertyAddress SET City = 'Fairhope' WHERE PropertyID = (SELECT PropertyID FROM tblAssessment WHERE AssessmentID = ?)", id)
        ' The factor that later turns a 150000 tax assessment into a 180000 tax value.
        TestDatabase.Run(db.DataFile, "UPDATE tblOutputSummary SET FactorAdjustment = 1.2 WHERE AssessmentID = ?", id)
        ' Counted before filtering because the database is shared with other tests; Clear All
        ' Filters must bring back this full count.
        Dim total = TestDatabase.Run(db.DataFile, "SELECT * FROM tblAssessment").Rows.Count
        Using f As New frmNewBulkEditor()
            f.Show()
            Dim grid = Ctl(Of UltraGrid)(f, "ugRecords")
            Dim search = Ctl(Of Infragistics.Win.UltraWinEditors.UltraComboEditor)(f, "cbSearchItems")
            ' Chooses the search field by its display text rather than a fixed index; First throws
            ' if no "City" item exists.
            search.SelectedIndex = Enumerable.Range(0, search.Items.Count).First(Function(i) search.Items(i).DisplayText = "City")
            Ctl(Of Control)(f, "tbSearchCriteria").Text = "fair"
            Ctl(Of Button)(f, "btnFilter").PerformClick()
            ' One row: the "fair" search must match "Fairhope" regardless of case.
            Assert.Equal(1, grid.Rows.Count)

            ' a damage edit is saved and the costs and percent damaged are recomputed from it
            grid.Rows(0).Cells("Foundation").Value = 80
            ' The cell edit is saved at once, and the Foundation column writes DamageID 1 of
            ' tblAssessment_Damage.
            Assert.Equal(80.0, TestDatabase.Run(db.DataFile, "SELECT PercentDamage FROM tblAssessment_Damage WHERE AssessmentID = ? AND DamageID = 1", id).Rows(0)(0))
            Dim p = Preview(id)
            Dim damage = Money(p, "ComputedDamage")
            Assert.True(damage > 0)
            ' Percent damaged is damage over value, rounded to three places, times 100, with "%"
            ' appended; 12000 over 60000 gives 0.2, so "20%".
            Assert.Equal(CStr(Math.Round(damage / Money(p, "ComputedValue"), 3) * 100) & "%", p("PercentDamaged"))

            ' with the adjusted tax value chosen, a tax assessment edit gives tax value = assessment x factor as the basis
            TestDatabase.Run(db.DataFile, "UPDATE tblAssessmentPreview SET ValueDetermination = 'Adjusted Tax Assessed Value' WHERE AssessmentID = ?", id)
            ' Refiltering reloads the row so the editor sees the value determination changed
            ' behind it by SQL.
            Ctl(Of Button)(f, "btnFilter").PerformClick()
            grid.Rows(0).Cells("TaxAssessment").Value = 150000
            p = Preview(id)
            ' 150000 × 1.2 = 180000.
            Assert.Equal(180000.0, Money(p, "TaxValue"))
            ' The adjusted tax value is now the denominator; 18000 of damage would give 0.1, so
            ' "10%".
            Assert.Equal(CStr(Math.Round(damage / 180000, 3) * 100) & "%", p("PercentDamaged"))

            ' the edited record, its percent damaged saved as "x%", stays inside a 0 % to 100 % filter
            Ctl(Of Infragistics.Win.UltraWinEditors.UltraComboEditor)(f, "cbMinDamaged").SelectedIndex = 0
            Ctl(Of Infragistics.Win.UltraWinEditors.UltraComboEditor)(f, "cbMaxDamaged").SelectedIndex = 20
            Ctl(Of Button)(f, "btnFilter").PerformClick()
            Assert.Equal(1, grid.Rows.Count)

            ' Clearing must also reset the search text, checked below, and list every assessment
            ' again.
            Ctl(Of Button)(f, "btnClearAllFilters").PerformClick()
            Assert.Equal(total, grid.Rows.Count)
            Assert.Equal("", Ctl(Of Control)(f, "tbSearchCriteria").Text)
        End Using
    End Sub

    <Fact>
    Public Sub BulkEditor_SearchTextWithBrackets_FindsTheRecord()
        Dim id = ReportTests.SaveAssessment("Residential", "Lane", "40%", "$0.00")
        TestDatabase.Run(db.DataFile, "UPDATE tblNFIPInfo SET CommunityName = 'Baldwin County [Unincorporated]' WHERE PropertyID = (SELECT PropertyID FROM tblAssessment WHERE AssessmentID = ?)", id)
        Using f As New frmNewBulkEditor()
            f.Show()
            Dim search = Ctl(Of Infragistics.Win.UltraWinEditors.UltraComboEditor)(f, "cbSearchItems")
            search.SelectedIndex = Enumerable.Range(0, search.Items.Count).First(Function(i) search.Items(i).DisplayText = "NFIP Community Name")
            Ctl(Of Control)(f, "tbSearchCriteria").Text = "[Unincorporated]"
            ' Square brackets are special in LIKE patterns; the search must match them literally
            ' without raising any dialog, and no dialog is answered.
            Assert.Empty(Dialogs(Sub() Ctl(Of Button)(f, "btnFilter").PerformClick(), Function(d) Nothing))
            Assert.Equal(1, Ctl(Of UltraGrid)(f, "ugRecords").Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub BulkEditor_FullDepreciation_GivesNoCashValueAndFullDamage()
        Dim id = ReportTests.SaveAssessment("Residential", "Pike", "40%", "$0.00")
        ' The depreciation choice is changed in the database before the form opens, so the editor
        ' loads it with that choice.
        TestDatabase.Run(db.DataFile, "UPDATE tblDepreciation SET DepreciationValueID = 2 WHERE AssessmentID = ?", id)
        Using f As New frmNewBulkEditor()
            f.Show()
            Dim grid = Ctl(Of UltraGrid)(f, "ugRecords")
            ' The unfiltered grid lists every assessment in the shared database, so the row is
            ' found by ID; the column key carries the query's table prefix.
            Dim row = grid.Rows.Cast(Of UltraGridRow)().First(Function(r) CStr(r.Cells("qryAssessments.AssessmentID").Value) = id)
            ' A 100 % depreciation must be taken without any dialog opening.
            Assert.Empty(Dialogs(Sub() row.Cells("DepreciationPercentage").Value = 100, Function(d) Nothing))
            Dim p = Preview(id)
            Assert.Equal("$0.00", p("ComputedValue"))
            ' A zero cash value gives full damage rather than a division error.
            Assert.Equal("100%", p("PercentDamaged"))
        End Using
    End Sub

End Class
