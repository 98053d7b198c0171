Imports BELMETEC.CALMEVIO.BELMETEC
Imports Xunit

''' <summary>The reports through frmReport's builder calls, on assessments saved as the assessment forms save them.</summary>
<Collection("Database")>
Public Class ReportTests
    Implements IClassFixture(Of TestDatabase)

    ''' <summary>
    ''' The one TestDatabase that xUnit builds for this class and passes to the constructor. Its
    ''' DataFile is where TestDatabase.Run sends direct SQL, and its Folder holds the files the
    ''' tests write. Most saved assessments are never deleted, so each test finds its own rows by
    ''' AssessmentID or parcel rather than by counting a whole table.
    ''' </summary>
    Private ReadOnly db As TestDatabase

    Public Sub New(ByVal db As TestDatabase)
        Me.db = db
    End Sub

    ''' <summary>A saved assessment as frmNewResidential/frmNewCommercial write it: placeholders on open, then the full save (left out when not finished).</summary>
    Friend Shared Function SaveAssessment(ByVal structureType As String, ByVal last As String, ByVal percent As String, ByVal damage As String, Optional ByVal finished As Boolean = True) As String
        ' The property and each child row get fresh GUID keys, and each child carries
        ' p.ThePropertyID. AddBasePropertyInfo writes them all first, so the assessment, which
        ' points back at the property through PropertyID, is written second.
        Dim p As New TheProperty() With {.ThePropertyID = Guid.NewGuid().ToString(), .StructureType = structureType, .OriginalDataBaseID = "test", .IsOverwritable = True}
        p.TheAdjustments = New Adjustments() With {.AdjustmentsID = Guid.NewGuid().ToString(), .PropertyID = p.ThePropertyID, .ConveyanceID = 1, .ExteriorFinishID = 1, .FoundationID = 1, .HVACID = 1, .RoofingID = 1, .SprinklerID = 1, .StoryID = 1, .SuperstructureID = 1}
        p.TheSquareFoot.SquareFootID = Guid.NewGuid().ToString() : p.TheSquareFoot.PropertyID = p.ThePropertyID : p.TheSquareFoot.TotalSquareFoot = 0
        p.NFIPInfo.NFIPInfoID = Guid.NewGuid().ToString() : p.NFIPInfo.PropertyID = p.ThePropertyID
        With p.OwnerAddress : .OwnerAddressID = Guid.NewGuid().ToString() : .ThePropertyID = p.ThePropertyID : .StateID = 60 : .StreetSuffixID = 203 : .CountyID = 3252 : End With
        With p.ThePropertyAddress : .ThePropertyAddressID = Guid.NewGuid().ToString() : .ThePropertyID = p.ThePropertyID : .StateID = 60 : .StreetSuffixID = 203 : .CountyID = 3252 : End With
        TheProperty.AddBasePropertyInfo(p)
        Dim a As New Assessment() With {.AssessmentID = Guid.NewGuid().ToString(), .PropertyID = p.ThePropertyID, .LocalMultiplier = 1}
        With a
            .TheAssessmentPreview.AssessmentPreviewID = Guid.NewGuid().ToString() : .TheAssessmentPreview.AssessmentID = a.AssessmentID
            ' A depreciation of -1 with an empty explanation is the placeholder. The full save
            ' below replaces it with rating 1 at 0.85, and an unfinished assessment keeps it.
            .TheDepreciation.AssessmentID = a.AssessmentID : .TheDepreciation.DepreciationID = Guid.NewGuid().ToString() : .TheDepreciation.DepreciationValue = -1 : .TheDepreciation.Explanation = ""
            .TheInspector.AssessmentID = a.AssessmentID : .TheInspector.InspectorID = Guid.NewGuid().ToString()
            .TheOutputSummary.AssessmentID = a.AssessmentID : .TheOutputSummary.OutputSummaryID = Guid.NewGuid().ToString() : .TheOutputSummary.CostOFRepairsID = 1 : .TheOutputSummary.ValueOfBuildingID = 1
            ' The assessment's square-foot row starts at 0. Further down it is deleted and written
            ' again at 1,500 rather than updated.
            .TheSquareFoot.AssessmentID = a.AssessmentID : .TheSquareFoot.SquareFootID = Guid.NewGuid().ToString() : .TheSquareFoot.TotalSquareFoot = 0
            .TheAdditionalAdjustments.AdditionalAdjustmentsID = Guid.NewGuid().ToString() : .TheAdditionalAdjustments.AssessmentID = a.AssessmentID
        End With
        Assessment.AddBasicAssessment(a)
        ' An unfinished assessment stops here with placeholder rows only. It has no inspection
        ' date, no preview figures and no damage items, and IsComplete is never set; the
        ' incomplete-entry and undated-photo tests rely on exactly this.
        If Not finished Then Return a.AssessmentID
        ' the save
        p.ResidenceTypeID = 1 : p.QualityID = 2 : p.StructureUseID = 2 : p.StoriesID = 1 : p.YearOfConstruction = "1978" : p.Subdivision = "Oak Hills" : p.ParcelNumber = "P-" & last
        ' The full save replaces the placeholder state and county ids with 1. The two address
        ' lines are what the missing-photos list later shows joined by a space.
        With p.ThePropertyAddress : .FirstName = "Ann" : .LastName = last : .AddressLine1 = "12" : .AddressLine2 = last & " St" : .City = "Mobile" : .Zip = "36602" : .StateID = 1 : .CountyID = 1 : End With
        p.NFIPInfo.CommunityName = "Mobile City" : p.NFIPInfo.CommunityNameID = "015007" : p.NFIPInfo.FirmZoneID = 7 : p.NFIPInfo.FloodWayID = 1
        TheProperty.UpdateFullProperty(p)
        With a
            .DateOfAssessment = "12/01/2026" : .BaseCostPerSF = 100 : .LocalMultiplier = "1.1" : .DamageTypeID = 2 : .DateOfDamage = "11/20/2026" : .DateOfLastModification = Now : .IsComplete = True
            .TheInspector.InspectorName = "Bo Inspector" : .TheInspector.InspectorPhoneNumber = "(251) 555-0100"
            .TheDepreciation.DepreciationValueID = 1 : .TheDepreciation.DepreciationValue = 0.85
            .TheAssessmentPreview.ValueDetermination = "Computed Actual Cash Value" : .TheAssessmentPreview.CostDetermination = "Computed Damages"
            ' Percent and damage are stored as text exactly as the caller formats them, such as
            ' "71.3 %" or "No Physical Damage", and the reports are expected to hand that text
            ' back unchanged.
            .TheAssessmentPreview.ComputedValue = "$140,250.00" : .TheAssessmentPreview.ComputedDamage = damage : .TheAssessmentPreview.PercentDamaged = percent : .TheAssessmentPreview.TaxValue = ""
            .TheAssessmentPreview.CauseOfDamage = "Flood" : .TheAssessmentPreview.DateOfDamage = "11/20/2026" : .TheAssessmentPreview.Duration = "2 Days" : .TheAssessmentPreview.ReplacementCost = "$167,200.00"
        End With
        Assessment.UpdateAssessment(a)
        ' Writes one refinement for the assessment; the residential detailed report lists it as
        ' its first adjustment.
        Refinement.udpAssessment_Refinement(a.AssessmentID, 3, 100, 20)
        ' Residential assessments get every item of damage type 1 and others every item of damage
        ' group 2, each marked 40 percent damaged.
        For Each d As DamageItem In If(structureType = "Residential", DamageItem.getDamageItemByTypeID(1), DamageItem.getDamageItemByGroupID(2))
            DamageItem.updAssessment_Damage(a.AssessmentID, d.DamageID, 40)
        Next
        SquareFoot.delSquareFoot(a.TheSquareFoot.SquareFootID, "Assessment")
        ' With the base cost of 100 and local multiplier 1.1 set above, 1,500 square feet gives
        ' the detailed report's base cost of 1,500 × 100 × 1.1 = 165,000.
        a.TheSquareFoot.TotalSquareFoot = 1500
        SquareFoot.AddSquareFootForAssessment(a.TheSquareFoot, a.AssessmentID, "Assessment")
        Return a.AssessmentID
    End Function

    ''' <summary>
    ''' Returns the first row in a report table that belongs to one assessment. If there is no such
    ''' row, indexing the empty array from Select throws IndexOutOfRangeException, which fails the
    ''' test.
    ''' </summary>
    Private Shared Function Row(ByVal dt As DataTable, ByVal id As String) As DataRow
        Return dt.Select("AssessmentID = '" & id & "'")(0)
    End Function

    <Fact>
    Public Sub J38_AllRecordsReports_ListEachAssessmentWithItsFigures()
        Dim r1 = SaveAssessment("Residential", "Lee", "42.8 %", "$60,000.00")
        Dim r2 = SaveAssessment("Residential", "Diaz", "71.3 %", "$100,000.00")
        Dim n1 = SaveAssessment("NonResidential", "Shop", "12.5 %", "$17,500.00")
        Dim community = frmReport.GetReportData("Community Report", "All").Tables(0)
        ' the builder copies AssessmentID and AssessmentDate by position from qryReportSDECommunity
        Assert.Equal("12/01/2026", Row(community, r1)("AssessmentDate"))
        Assert.Equal("Diaz, Ann", Row(community, r2)("OwnerName"))
        Assert.Equal("Offices", Row(community, n1)("StructureType"))
        Assert.Equal("$17,500.00", Row(community, n1)("RepairValue"))
        Dim substantial = frmReport.GetReportData("Structure & Percent Damage (Substantially Damaged Residential)", "All").Tables(0)
        ' Of the three assessments saved here, only the one at 71.3 % is listed: the 42.8 % one
        ' and the non-residential one are not.
        Assert.Equal(1, substantial.Select("AssessmentID IN ('" & r1 & "', '" & r2 & "', '" & n1 & "')").Length)
        Assert.Equal("71.3 %", Row(substantial, r2)("PercentDamaged"))
        Dim summary = frmReport.GetReportData("Summary Report", "All")
        ' The summary report holds two tables: residential assessments in the first and
        ' non-residential ones, such as the P-Shop parcel, in the second.
        Assert.Equal(2, summary.Tables.Count)
        Assert.Single(summary.Tables(1).Select("Parcel = 'P-Shop'"))
    End Sub

    <Fact>
    Public Sub J39_CurrentStructureReports_ResidentialAndNonResidential()
        Dim r = SaveAssessment("Residential", "Lee", "42.8 %", "$60,000.00")
        ' Passing an AssessmentID instead of "All" narrows the report to that assessment, so
        ' Rows(0) is the one just saved. FirmZone shows the zone's name for FirmZoneID 7, not the
        ' id.
        Dim summary = frmReport.GetReportData("All Residences (Summary Report)", r).Tables(0).Rows(0)
        Assert.Equal("A1-A30", summary("FirmZone"))
        Assert.Equal("Flood", summary("CauseOfDamage"))
        Dim detail = frmReport.GetReportData("All Residences (Detailed Report)", r).Tables(0).Rows(0)
        Assert.Equal(165000.0, CDbl(detail("BaseCost")))
        Assert.Equal("Open Porch", detail("Adjustment1Name"))
        ' a manufactured home has thirteen damage items
        Dim m = SaveAssessment("Residential", "Mobile", "42.8 %", "$60,000.00")
        ' The residence type is changed directly in tblProperty with no form involved, so the
        ' detailed report must choose the thirteen-item list from the stored type alone.
        TestDatabase.Run(db.DataFile, "UPDATE tblProperty SET ResidenceTypeID = 3 WHERE PropertyID = ?", Assessment.GetAssessment(m).PropertyID)
        Dim mobile = frmReport.GetReportData("All Residences (Detailed Report)", m).Tables(0).Rows(0)
        Assert.Equal("HVAC", mobile("Damage13Name"))
        ' Assert.Equal with precision 1 rounds both sides to one decimal, so the thirteen
        ' breakdown shares only need to reach 100 after that rounding.
        Assert.Equal(100.0, Enumerable.Range(1, 13).Sum(Function(i) CDbl(mobile("Damage" & i & "Breakdown"))), 1)
        ' the rounding check on a list of fewer than twelve items: a non-residential group's seven
        Dim seven = ReportUtility.checkForRounding(New ArrayList(DamageItem.getDamageItemByGroupID(2)))
        Assert.Equal(100.0, seven.Cast(Of DamageItem).Sum(Function(d) d.PercentMultiplier), 1)
        ' twelve even shares round to 8.3 each, 0.4 short of 100, too little to move any one share
        Dim even As New ArrayList
        For i = 1 To 12 : even.Add(New DamageItem With {.PercentMultiplier = 100 / 12}) : Next
        ' The check runs on a pool thread and the test waits at most ten seconds, so a check that
        ' never ends fails the test instead of stalling the run. A task that times out is not
        ' stopped.
        Assert.True(Task.Run(Function() ReportUtility.checkForRounding(even)).Wait(10000), "the rounding check does not end")
        ' The task's result is not used, so this sum reads the list that was passed in, which the
        ' check changed in place.
        Assert.Equal(100.0, even.Cast(Of DamageItem).Sum(Function(d) d.PercentMultiplier), 1)
        Dim n = SaveAssessment("NonResidential", "Shop", "12.5 %", "$17,500.00")
        ' a non-residential group has as many damage items as the form and the report have rows (7)
        Dim nonRes = frmReport.GetReportData("All Non-Residential (Detailed Report)", n).Tables(0).Rows(0)
        Assert.Equal("Interiors", nonRes("Damage7Name"))
        Assert.Equal("Offices", frmReport.GetReportData("All Non-Residential (Summary Report)", n).Tables(0).Rows(0)("theUse"))
    End Sub

    <Fact>
    Public Sub J40_DetailedReports_OneFilePerAssessment()
        Dim r = SaveAssessment("Residential", "Lee", "42.8 %", "$60,000.00")
        Dim n = SaveAssessment("NonResidential", "Shop", "12.5 %", "$17,500.00")
        ' assessments opened but not yet saved, with no local multiplier
        Dim openR = SaveAssessment("Residential", "Opal", "", "", False)
        Dim openN = SaveAssessment("NonResidential", "Onyx", "", "", False)
        Try
            Dim folder = IO.Path.Combine(db.Folder, "reports")
            IO.Directory.CreateDirectory(folder)
            ' WriteDetailedReports writes one text file per assessment into the folder and returns
            ' how many it wrote, which must match the files found there.
            Dim written = frmGenerateDetailedReports.WriteDetailedReports(folder)
            Assert.Equal(IO.Directory.GetFiles(folder).Length, written)
            ' Each file is named "Detailed Report " plus the AssessmentID and ".txt", and holds
            ' "field: value" lines.
            Assert.Contains("BName: Lee, Ann", IO.File.ReadAllText(IO.Path.Combine(folder, "Detailed Report " & r & ".txt")))
            Assert.Contains("StructureUse: Offices", IO.File.ReadAllText(IO.Path.Combine(folder, "Detailed Report " & n & ".txt")))
            For Each id In {openR, openN}
                ' An assessment that was never fully saved reports its damage as incomplete data
                ' entry instead of being skipped.
                Assert.Contains("DamageMessage: Data Entry Incomplete", IO.File.ReadAllText(IO.Path.Combine(folder, "Detailed Report " & id & ".txt")))
            Next
        Finally
            TestDatabase.Run(db.DataFile, "DELETE FROM tblAssessment WHERE AssessmentID IN (?, ?)", openR, openN)
        End Try
    End Sub

    <Fact>
    Public Sub J41_MissingPhotos_ListsAttachmentsWhoseFileIsGone()
        Dim r = SaveAssessment("Residential", "Lee", "42.8 %", "$60,000.00")
        ' The attachment points at a path where no file is ever created, so the form must list it
        ' as missing.
        PhotoOperation.addPhoto(Guid.NewGuid().ToString(), "front", r, True, "C:\gone\front.jpg", True)
        Using f As New frmMissingPhotos
            ' getMissingPhotos is called directly on a form that is never shown. Controls.Find
            ' with True searches nested containers for the grid.
            f.getMissingPhotos()
            Dim grid = DirectCast(f.Controls.Find("grdMissingPhotos", True)(0), DataGridView)
            Dim found = DirectCast(grid.DataSource, DataTable).Select("AssessmentID = '" & r & "'")
            ' The address column joins the two address lines that SaveAssessment wrote.
            Assert.Equal("12 Lee St", found(0)("Address"))
        End Using
    End Sub

    <Fact>
    Public Sub J41_MissingPhotos_ListsThePhotoOfAnUnfinishedAssessment()
        ' the assessment has no date yet
        Dim r = SaveAssessment("Residential", "Opal", "", "", False)
        PhotoOperation.addPhoto(Guid.NewGuid().ToString(), "side", r, True, "C:\gone\side.jpg", True)
        Using f As New frmMissingPhotos
            f.getMissingPhotos()
            Dim grid = DirectCast(f.Controls.Find("grdMissingPhotos", True)(0), DataGridView)
            ' Even an undated assessment's photo is listed exactly once.
            Assert.Single(DirectCast(grid.DataSource, DataTable).Select("AssessmentID = '" & r & "'"))
        End Using
    End Sub

    <Fact>
    Public Sub J42_RefreshAllTables_CountsEachTablesRows()
        SaveAssessment("Residential", "Lee", "42.8 %", "$60,000.00")
        Using f As New refreshAllTables
            ' Showing the form fills its grid with one row per table, giving the table's name and
            ' its row count.
            f.Show()
            Dim grid = DirectCast(f.Controls.Find("dgvTables", True)(0), DataGridView)
            Dim counts = DirectCast(grid.DataSource, DataTable)
            ' The count shown for tblAssessment must equal a COUNT(*) run directly on the same
            ' file.
            Assert.Equal(CLng(TestDatabase.Run(db.DataFile, "SELECT COUNT(*) FROM tblAssessment").Rows(0)(0)), CLng(counts.Select("Table = 'tblAssessment'")(0)("Rows")))
            ' MSysQueries and every saved query whose name starts with "qry" are kept out of the
            ' list; in a DataTable filter, * acts as a wildcard.
            Assert.Empty(counts.Select("Table = 'MSysQueries' OR Table LIKE 'qry*'"))
        End Using
    End Sub

    <Fact>
    Public Sub J38_SummaryReport_ShowsNoPhysicalDamageAssessments()
        ' the forms save 0 % with the no-damage explanation; the report also reads the status text as a percent
        Dim calm = SaveAssessment("Residential", "Calm", "0 %", "$0.00")
        ' The depreciation row is rewritten directly to the no-damage value and explanation, so
        ' the report must derive its message from this row.
        TestDatabase.Run(db.DataFile, "UPDATE tblDepreciation SET DepreciationValue = 1, Explanation = 'No physical damage for this structure.' WHERE AssessmentID = ?", calm)
        Dim still = SaveAssessment("Residential", "Still", "No Physical Damage", "$0.00")
        Dim quiet = SaveAssessment("NonResidential", "Quiet", "No Physical Damage", "$0.00")
        Try
            Dim summary = frmReport.GetReportData("Summary Report", "All")
            Assert.Equal("No Physical Damage", summary.Tables(0).Select("Parcel = 'P-Calm'")(0)("DamageMessage"))
            Assert.Equal("No Physical Damage", summary.Tables(0).Select("Parcel = 'P-Still'")(0)("DamageMessage"))
            Assert.Single(summary.Tables(1).Select("Parcel = 'P-Quiet'"))
            ' The residential summary still shows the stored replacement cost for an assessment
            ' whose damage is text, not a percentage.
            Assert.Equal("$167,200.00", frmReport.GetReportData("All Residences (Summary Report)", still).Tables(0).Rows(0)("ReplacementCost"))
        Finally
            TestDatabase.Run(db.DataFile, "DELETE FROM tblAssessment WHERE AssessmentID IN (?, ?)", still, quiet)
        End Try
    End Sub

    <Fact>
    Public Sub J38_CommunityReport_LeavesOutAnUnfinishedAssessment()
        Dim done = SaveAssessment("Residential", "Done", "62.8 %", "$60,000.00")
        ' The finished assessment at 62.8 % must be listed. The placeholder-only one must not be
        ' listed, even though its row exists in tblAssessment until the Finally block deletes it.
        Dim open = SaveAssessment("Residential", "Open", "", "", False)
        Try
            Dim substantial = frmReport.GetReportData("Community Report (Substantially Damaged Residential)", "All").Tables(0)
            Assert.Single(substantial.Select("AssessmentID = '" & done & "'"))
            Assert.Empty(substantial.Select("AssessmentID = '" & open & "'"))
        Finally
            TestDatabase.Run(db.DataFile, "DELETE FROM tblAssessment WHERE AssessmentID = ?", open)
        End Try
    End Sub

    <Fact>
    Public Sub J39_DetailedReports_ShowTheFirstThreeOfFourCustomFields()
        Dim r = SaveAssessment("Residential", "Lee", "42.8 %", "$60,000.00")
        Dim n = SaveAssessment("NonResidential", "Shop", "12.5 %", "$17,500.00")
        ' Four custom fields are defined, and each assessment gets the value name & " 1" for each
        ' one. The same CustomField object, with a single id, is written for both assessments.
        For Each name In {"Permit", "Lot", "Gauge", "Claim"}
            Dim cf As New CustomField With {.CustomFieldID = Guid.NewGuid().ToString(), .theValue = name & " 1"}
            CustomField.AddCustomField(cf.CustomFieldID, name, "test", False, False)
            CustomField.AddCustomFieldForAssessment(cf, r)
            CustomField.AddCustomFieldForAssessment(cf, n)
        Next
        ' fields come in name order: Claim, Gauge, Lot, Permit
        For Each detail In {frmReport.GetReportData("All Residences (Detailed Report)", r).Tables(0).Rows(0), frmReport.GetReportData("All Non-Residential (Detailed Report)", n).Tables(0).Rows(0)}
            ' Sorted by name, the report's three custom-field columns hold the first three fields,
            ' so Permit, the last alphabetically, is left out.
            Assert.Equal({"Claim", "Gauge", "Lot"}, {detail("CF1Name"), detail("CF2Name"), detail("CF3Name")})
            Assert.Equal("Gauge 1", detail("CF2Value"))
        Next
    End Sub

End Class
