Imports BELMETEC.CALMEVIO.BELMETEC
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid
Imports Xunit

''' <summary>Residential assessment through frmNewResidential and its dialogs on the built database.</summary>
<Collection("Database")>
Public Class ResidentialTests
    Implements IClassFixture(Of TestDatabase)

    ''' <summary>
    ''' The shared database fixture; its Folder receives the image and document files that the photo
    ''' tests create.
    ''' </summary>
    Private ReadOnly db As TestDatabase

    ''' <summary>
    ''' Runs before every test, because xUnit builds a new instance of the class for each one.
    ''' </summary>
    Public Sub New(ByVal db As TestDatabase)
        Me.db = db
        ' Forms read the database id and type from the object that Mdi() returns, so it is pointed
        ' at the test database as a stand-alone one before any form opens.
        Mdi().theDataBase = New DataBaseInfo With {.DataBaseID = "test", .DataBaseType = "Stand Alone"}
        ' as MDIParent_Load starts them: the forms queue their unsaved placeholder rows here
        If Mdi().deleteAssessment Is Nothing Then Mdi().deleteAssessment = New Hashtable : Mdi().deleteProperties = New Hashtable
        CustomFieldTests.ProgramFolders()
    End Sub

    ''' <summary>A new single-family house on a basement with a metal roof: 2,500 sq ft at $100 with a
    ''' geographic adjustment of 1.1, a 200 sq ft carport at $15, depreciation rating 4.</summary>
    Private Shared Function House(Optional ByVal parent As Form = Nothing) As frmNewResidential
        ' PropertyID "New" opens the form on a new property. With parent left as Nothing, the form
        ' has no MDI parent.
        Dim f As New frmNewResidential With {.PropertyID = "New", .DataBaseID = "test", .MdiParent = parent}
        ' Showing the form first runs its load, so each value set below goes through the form's
        ' change handlers, and the cost labels are current when House returns.
        f.Show()
        ' Combo boxes are set by lookup id through SelectedValue, whereas the depreciation rating
        ' is chosen by list position.
        Ctl(Of ComboBox)(f, "cbResidenceType").SelectedValue = 1
        Ctl(Of ComboBox)(f, "cbFoundation").SelectedValue = 3
        Ctl(Of ComboBox)(f, "cbRoofing").SelectedValue = 2
        Ctl(Of TextBox)(f, "tbTotalSquareFoot").Text = "2500"
        Ctl(Of TextBox)(f, "tbBaseCostPerSF").Text = "100"
        Ctl(Of TextBox)(f, "tbLocalMultiplier").Text = "1.1"
        Ctl(Of TextBox)(f, "tbRefinement1Qty").Text = "200"
        ' The unit cost box is a currency editor, so its Value takes a Decimal.
        Ctl(Of UltraCurrencyEditor)(f, "tbRefinement1UnitCost").Value = 15D
        Ctl(Of ComboBox)(f, "cbDepreciationRating").SelectedIndex = 4
        Return f
    End Function

    <Fact>
    Public Sub J17_CostEstimate_FromSquareFeetRefinementsFactorRowsAndDepreciation()
        Using f = House()
            ' 2,500 x 100 x 1.1 = 275,000, plus the carport 200 x 15 x 1.1 = 3,300
            Assert.Equal(275000.0, CDbl(Ctl(Of Label)(f, "lbBaseCost").Text))
            Assert.Equal(278300.0, CDbl(Ctl(Of Label)(f, "lbTotalReplacementCost").Text))
            ' rating 4 of the residential group depreciates 15 %
            Assert.Equal(236555.0, CDbl(Ctl(Of Label)(f, "lbComputedCashValueOST").Text))
            ' foundation 10 % + 6 for a basement, roof + 1 for metal, all scaled back to 100; rounding goes to the largest
            Assert.Equal("15.2", Ctl(Of Label)(f, "lbPercentBreakdown1").Text)
            Assert.Equal("14", Ctl(Of Label)(f, "lbPercentBreakdown2").Text)
            Ctl(Of TextBox)(f, "tbPercentDamaged1").Text = "50"
            Ctl(Of TextBox)(f, "tbPercentDamaged2").Text = "20"
            Ctl(Of TextBox)(f, "tbPercentDamaged5").Text = "100"
            ' Damage is entered for items 1, 2 and 5 only. Item 1's part matches 15.2 % × 50 % ×
            ' 278,300 = 21,150.80, with the other two items adding their own shares.
            Assert.Equal(65400.5, CDbl(Ctl(Of Label)(f, "lbTotalEstimatedDamages").Text))
            ' GetPercentDamaged is called to refresh the overall figure: 65,400.50 ÷ 236,555 ≈
            ' 0.2765, shown as 27.6 %.
            f.GetPercentDamaged()
            Assert.Equal("27.6 %", Ctl(Of Label)(f, "lbPercentDamaged").Text)
            ' the chosen market value and repair cost decide; over 50 % is substantial damage, 100 % at most
            Ctl(Of TextBox)(f, "tbProfessionalAppraisal").Text = "120000"
            Ctl(Of RadioButton)(f, "rbProfessionalAppraisal").Checked = True
            Ctl(Of TextBox)(f, "tbContractorsEstimate").Text = "66000"
            Ctl(Of RadioButton)(f, "rbContractorsEstimate").Checked = True
            ' With both radio buttons checked, the figure is the estimate over the appraisal:
            ' 66,000 ÷ 120,000 = 55.0 %.
            Assert.Equal("55.0 %", Ctl(Of Label)(f, "lbPercentDamaged").Text)
            Assert.Equal("Substantially Damaged", Ctl(Of Label)(f, "lbDamageMessage").Text)
            Ctl(Of TextBox)(f, "tbContractorsEstimate").Text = "300000"
            f.GetPercentDamaged()
            ' 300,000 ÷ 120,000 would be 250 %, so the figure shown is held at 100.0 %.
            Assert.Equal("100.0 %", Ctl(Of Label)(f, "lbPercentDamaged").Text)
            ' twelve shares of 8.3 total 99.6; the rounding check ends and the largest takes the rest (on a worker, so a hang fails)
            For i = 1 To 12 : Ctl(Of Label)(f, "lbPercentBreakdown" & i).Text = "8.3" : Next
            ' checkRoundingPercent is private, so it is reached by reflection and run against the
            ' labels just overwritten.
            Dim rounding = GetType(frmNewResidential).GetMethod("checkRoundingPercent", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Assert.True(Threading.Tasks.Task.Run(Sub() rounding.Invoke(f, Nothing)).Wait(10000), "the rounding check does not end")
            Assert.Equal(100.0, Math.Round(Enumerable.Range(1, 12).Sum(Function(i) CDbl(Ctl(Of Label)(f, "lbPercentBreakdown" & i).Text)), 1))
            ' Closing a form with unsaved entries raises frmVerifiySave; answering No discards
            ' them.
            Dialogs(Sub() f.Close(), Function(d) If(TypeOf d Is frmVerifiySave, "btNo", Nothing))
        End Using
    End Sub

    ''' <summary>Answers frmVerifiySave and frmShowErrors with Save and closes messages, waiting for the
    ''' save's message, whose text it returns.</summary>
    Private Shared Function Save(ByVal act As Action) As String
        ' said keeps the text of the last frmMessage seen, and stays Nothing if no message
        ' appears.
        Dim said As String = Nothing
        Dialogs(act, Function(d)
                         If TypeOf d Is frmMessage Then said = CType(d, frmMessage).theMessage
                         ' The error list is answered with btSave and the save question with
                         ' btYes. Every other dialog gets Nothing.
                         Return If(TypeOf d Is frmShowErrors, "btSave", If(TypeOf d Is frmVerifiySave, "btYes", Nothing))
                     End Function, "frmMessage")
        Return said
    End Function

    ''' <summary>What the form does when the user leaves the named box.</summary>
    Private Shared Sub Leave(ByVal f As frmNewResidential, ByVal box As String)
        ' The handler is private and named after the box, so it is found by reflection and called
        ' with the form as sender. If a box has no such handler, GetMethod returns Nothing and
        ' Invoke throws NullReferenceException.
        GetType(frmNewResidential).GetMethod(box & "_Leave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f, EventArgs.Empty})
    End Sub

    ''' <summary>House() built 1990 with what a save requires (NFIP community ID, inspection date), as a child of the
    ''' main window like every assessment form (the save reads it).</summary>
    Private Shared Function SavableHouse() As frmNewResidential
        ' The main window is shown first so the form can take it as its MDI parent.
        If Not Mdi().Visible Then Mdi().Show()
        Dim f = House(Mdi())
        Ctl(Of TextBox)(f, "tbCommunityNameID").Text = "120345"
        ' Running the leave handler makes the form take up the community id as if the user had
        ' tabbed out of the box.
        Leave(f, "tbCommunityNameID")
        Ctl(Of UltraDateTimeEditor)(f, "cbDateOfInspection").Value = #12/10/2026#
        ' The construction year goes into a TextBox, despite the box's cb prefix.
        Ctl(Of TextBox)(f, "cbDateOfConstruction").Text = "1990"
        Return f
    End Function

    ''' <summary>
    ''' Reads the stored base cost back through GetAssessment, so assertions check what reached the
    ''' database rather than what the form shows.
    ''' </summary>
    Private Shared Function BaseCost(ByVal aid As String) As Double
        Return Assessment.GetAssessment(aid).BaseCostPerSF
    End Function

    <Fact>
    Public Sub J19_Calculator_TotalsLAndUShapesAndStaysUsableAfterTheShapeDialog()
        ' This SquareFoot is never written to the database; the calculator and its dialogs fill
        ' its shape lists in place.
        Dim sf As New SquareFoot With {.SquareFootID = "sf"}
        ' L: a 50 x 20 wing and a 20 x 20 wing, one story each
        sf.LShapes.add(New LShape With {.LShapeID = "l", .LengthA = 50, .LengthB = 30, .LengthC = 20, .WidthA = 40, .WidthB = 20, .WidthC = 20, .StoriesA = 1, .StoriesB = 1})
        Using c As New frmSquareFootCalculator With {.NumberOfStories = 1, .StructureType = "Residential", .PassInSquareFoot = sf}
            c.Show()
            ' 50 × 20 + 20 × 20 = 1,000 + 400 = 1,400 square feet.
            Assert.Equal("1400", Ctl(Of Label)(c, "lbTotalSqFt").Text)
            ' U: wings 40 x 10 and 30 x 10 joined by a 20-wide middle as long as the shorter inner gap, 30 - 10
            Dialogs(Sub() Ctl(Of Button)(c, "btUShape").PerformClick(),
                    Function(d)
                        ' Each "box=value" pair is split on the equals sign and typed into the
                        ' U-shape dialog before btSave is returned as the answer.
                        For Each v In {"tbLengthA=40", "tbWidthB=10", "tbStoriesA=1", "tbWidthC=20", "tbStoriesB=1", "tbLengthD=30", "tbWidthD=10", "tbStoriesC=1", "tbLengthB=10", "tbLengthC=10"}
                            Ctl(Of TextBox)(d, v.Split("="c)(0)).Text = v.Split("="c)(1)
                        Next
                        Return "btSave"
                    End Function)
            ' The U adds 40 × 10 + 30 × 10 + 20 × (30 − 10) = 400 + 300 + 400 = 1,100 to the
            ' earlier 1,400.
            Assert.Equal("2500", Ctl(Of Label)(c, "lbTotalSqFt").Text)
            ' The dialog appended its shape to the SquareFoot passed in, and its first U shape
            ' stores WidthA as 40.
            Assert.Equal(40.0, sf.UShapes.item(0).WidthA)
            ' the hidden U dialog leaves Mono's calculator disabled unless it re-enables itself
            Assert.True(c.Enabled)
            Ctl(Of Button)(c, "btSave").PerformClick()
            ' Save on the calculator hands the total back through PassOutSquareFoot.
            Assert.Equal(2500.0, c.PassOutSquareFoot.TotalSquareFoot)
        End Using
    End Sub

    <Fact>
    Public Sub J19_CalculatorButton_OpensTheCalculatorWhenTheTotalIsBlank()
        Using f = House()
            Ctl(Of TextBox)(f, "tbTotalSquareFoot").Text = ""
            Dim tab = Ctl(Of TabPage)(f, "tabCost")
            CType(tab.Parent, TabControl).SelectedTab = tab
            ' The answer function returns Nothing, so the test only checks which dialogs opened.
            Assert.Contains("frmSquareFootCalculator", Dialogs(Sub() Ctl(Of Button)(f, "btCalculator").PerformClick(), Function(d) Nothing))
            Dialogs(Sub() f.Close(), Function(d) "btNo")
        End Using
    End Sub

    <Fact>
    Public Sub J19_Calculator_ShapeThatFailsToSaveStaysOpenAndAddsNothing()
        Dim sf As New SquareFoot With {.SquareFootID = "sf"}
        Using c As New frmSquareFootCalculator With {.NumberOfStories = 1, .StructureType = "Residential", .PassInSquareFoot = sf}
            c.Show()
            ' a lone decimal point left in a box: Save reports the error and the dialog stays for the user to close
            Dim stayed = 0
            ' In each entry, the first word names the calculator's button and the rest are
            ' box=value steps. The last step types a lone "." over a box already filled, so every
            ' shape fails when saved.
            For Each shape In {"btSquareShape tbLength=30 tbWidth=40 tbStories=1 tbLength=.", "btLShape tbTotalLength=50 tbLengthA=30 tbLengthB=20 tbTotalWidth=40 tbWidthA=20 tbWidthB=20 tbStoriesA=1 tbStoriesB=1 tbLengthA=.", "btnNoShape tbTotalSquareFootage=.", "btTShape tbLengthA=20 tbLengthB=40 tbLengthD=20 tbWidthB=10 tbWidthC=15 tbWidthD=10 tbStoriesA=1 tbStoriesB=1 tbStoriesC=1 tbStoriesA=."}
                Dim steps = shape.Split(" "c)
                ' Each of the four shapes must produce exactly this one error message.
                Assert.Equal({"There was an error, please try again."}, Messages(Sub() Ctl(Of Button)(c, steps(0)).PerformClick(),
                    Sub(d)
                        ' Only dialogs owned by the calculator are handled, and nothing is done
                        ' while a message box is visible.
                        If d.Owner IsNot c OrElse Application.OpenForms.OfType(Of frmMessage)().Any(Function(m) m.Visible) Then Return
                        If d.Tag IsNot Nothing Then stayed += 1 : Ctl(Of Button)(d, "btClose").PerformClick() : Return
                        ' The Tag marks the first visit: that visit fills the boxes and posts
                        ' Save, and any later visit means the dialog stayed open.
                        d.Tag = "saved"
                        For Each v In steps.Skip(1)
                            Ctl(Of TextBox)(d, v.Split("="c)(0)).Text = v.Split("="c)(1)
                        Next
                        ' posted, so its error message opens outside this answer
                        d.BeginInvoke(New Action(Sub() Ctl(Of Button)(d, "btSave").PerformClick()))
                    End Sub))
            Next
            Assert.Equal(4, stayed)
            ' None of the four shape lists may have gained an entry.
            Assert.Equal(0, sf.SquareShapes.Count + sf.LShapes.Count + sf.NoShapes.Count + sf.TShapes.Count)
        End Using
    End Sub

    <Fact>
    Public Sub J19_ShapeDialogs_KeepDecimalWidthsThatAddUpExactly()
        ' 30.3 = 10.1 + 10.1 + 10.1, 20.3 = 12.1 + 8.2 and 30.3 = 10.1 + 20.2, though not in binary floating point;
        ' a bare name is a box the user leaves, which must keep its value
        Dim shapes As New Dictionary(Of Form, String) From {
            {New frmTShaped, "808 tbLengthA=20 tbLengthB=40 tbLengthC=20 tbLengthD=20 tbWidthA=30.3 tbWidthB=10.1 tbWidthC=10.1 tbWidthD=10.1 tbStoriesA=1 tbStoriesB=1 tbStoriesC=1 tbWidthD"},
            {New frmLShaped, "370.67 tbTotalLength=20.3 tbLengthA=12.1 tbLengthB=8.2 tbTotalWidth=30.3 tbWidthA=10.1 tbWidthB=20.2 tbStoriesA=1 tbStoriesB=1 tbLengthB tbWidthB"},
            {New frmUShaped, "909 tbLengthA=40 tbLengthB=10 tbLengthC=10 tbLengthD=30 tbWidthB=10.1 tbWidthC=10.1 tbWidthD=10.1 tbStoriesA=1 tbStoriesB=1 tbStoriesC=1 tbWidthA=30.3"}}
        ' Each dialog is shown on its own, without the calculator. The leading number in its
        ' string is the expected total square feet.
        For Each d In shapes.Keys
            d.Show()
            Dim steps = shapes(d).Split(" "c)
            For Each v In steps.Skip(1)
                ' A "box=value" step types the value. A bare box name instead runs that box's
                ' private LostFocus handler by reflection, and the box must not be reset to "0".
                If v.Contains("=") Then Ctl(Of TextBox)(d, v.Split("="c)(0)).Text = v.Split("="c)(1) : Continue For
                d.GetType().GetMethod(v & "_LostFocus", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(d, {d, EventArgs.Empty})
                Assert.NotEqual("0", Ctl(Of TextBox)(d, v).Text)
            Next
            ' The Save button must still be visible; the dialog's name is the failure message.
            Assert.True(Ctl(Of Button)(d, "btSave").Visible, d.Name)
            ' The total is compared at two decimals, so binary rounding of the widths cannot fail
            ' it.
            Assert.Equal(CDbl(steps(0)), CDbl(Ctl(Of Label)(d, "lbTotalSqFt").Text), 2)
            ' The forms are disposed here because no Using block covers them.
            d.Dispose()
        Next
    End Sub

    <Fact>
    Public Sub J20_Photo_IsCopiedIntoAttachmentsShownAndMadeTheDefault()
        ' A blank 40 × 30 JPEG in the fixture folder serves as the chosen file.
        Dim jpg = IO.Path.Combine(db.Folder, "Front.jpg")
        Using b As New Bitmap(40, 30)
            b.Save(jpg, Imaging.ImageFormat.Jpeg)
        End Using
        Using f = House()
            Dim tab = Ctl(Of TabPage)(f, "tabPhoto")
            CType(tab.Parent, TabControl).SelectedTab = tab
            Dim pm = Ctl(Of ucPhotoManager)(f, "UcPhotoManager1")
            ' The control's load handler is run directly, after its tab is selected, so that the
            ' thumbnail strip gets built.
            pm.PhotoControl_Load(pm, EventArgs.Empty)
            ' what "Select Photo/File" does with the file chosen in its dialog
            Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
            ' OriginalFileLocation is the private field the file dialog would set. fileUpload then
            ' stores the file, and no message may appear.
            GetType(ucPhotoManager).GetField("OriginalFileLocation", flags).SetValue(pm, jpg)
            Assert.Empty(Messages(Sub() GetType(ucPhotoManager).GetMethod("fileUpload", flags).Invoke(pm, Nothing)))
            Dim photo = PhotoOperation.getAttachments(f.AssessmentID).Cast(Of PhotoOperation)().Single()
            Assert.True(IO.File.Exists(photo.Path))
            ' The stored path does not keep the original file name, so the attachment is a copy
            ' under a new name.
            Assert.DoesNotContain("Front", photo.Path)
            Dim strip = pm.Controls.Find("picTHMPanel", True)(0)
            Assert.NotNull(strip.Controls.OfType(Of PictureBox)().Single().Image)
            ' Ticking the thumbnail's check box marks the photo as the default in the database.
            strip.Controls.OfType(Of CheckBox)().Single().Checked = True
            Assert.True(PhotoOperation.getAttachments(f.AssessmentID).Cast(Of PhotoOperation)().Single().DisplayDefault)
            ' a document shows its type's logo, keeps its description and is deleted again
            Dim pdf = IO.Path.Combine(db.Folder, "Plan.pdf")
            IO.File.WriteAllText(pdf, "%PDF-1.4")
            GetType(ucPhotoManager).GetField("OriginalFileLocation", flags).SetValue(pm, pdf)
            Assert.Empty(Messages(Sub() GetType(ucPhotoManager).GetMethod("fileUpload", flags).Invoke(pm, Nothing)))
            ' Type is False for a document, which picks the PDF out of the two attachments.
            Dim doc = PhotoOperation.getAttachments(f.AssessmentID).Cast(Of PhotoOperation)().Single(Function(a) Not a.Type)
            Assert.True(IO.File.Exists(doc.Path))
            ' A document's thumbnail shows the PDF logo image instead of its content.
            Assert.Single(strip.Controls.OfType(Of PictureBox)(), Function(b) b.ImageLocation.EndsWith("pdf-logo.jpg"))
            Ctl(Of TextBox)(pm, "txtDesc").Text = "site plan"
            Ctl(Of Button)(pm, "btnUpdateDesc").PerformClick()
            Assert.Equal("site plan", PhotoOperation.getPhotoByPath(f.AssessmentID, doc.Path).Description)
            ' clicking the document's thumbnail shows and then saves its own description
            Dim logo = strip.Controls.OfType(Of PictureBox)().Single(Function(b) b.ImageLocation.EndsWith("pdf-logo.jpg"))
            ' OnClick is protected on Control, so the click on the logo is raised by reflection.
            Assert.Empty(Messages(Sub() GetType(Control).GetMethod("OnClick", flags).Invoke(logo, {EventArgs.Empty})))
            Assert.Equal("site plan", Ctl(Of TextBox)(pm, "txtDesc").Text)
            Ctl(Of TextBox)(pm, "txtDesc").Text = "deed plan"
            Ctl(Of Button)(pm, "btnUpdateDesc").PerformClick()
            Assert.Equal("deed plan", PhotoOperation.getPhotoByPath(f.AssessmentID, doc.Path).Description)
            ' The delete button for an attachment is named by the attachment's path. Answering Yes
            ' removes both the file and the record, leaving only the photo.
            Dialogs(Sub() strip.Controls.OfType(Of Button)().Single(Function(b) b.Name = doc.Path).PerformClick(), Function(d) "btYes")
            Assert.False(IO.File.Exists(doc.Path))
            Assert.Equal(1, PhotoOperation.getAttachments(f.AssessmentID).Count)
            Dialogs(Sub() f.Close(), Function(d) "btNo")
        End Using
    End Sub

    <Fact>
    Public Sub J20_ReopenedAssessment_ShowsItsPhotoAndDocumentInTheStrip()
        Dim a = Assessment.GetAssessment(ReportTests.SaveAssessment("Residential", "Reed", "10.0 %", "$1,000.00"))
        Using b As New Bitmap(40, 30)
            b.Save(IO.Path.Combine(db.Folder, "Side.jpg"), Imaging.ImageFormat.Jpeg)
        End Using
        IO.File.WriteAllText(IO.Path.Combine(db.Folder, "Deed.pdf"), "%PDF-1.4")
        ' One photo (True) and one document (False) are attached to the saved assessment, pointing
        ' at the files just written.
        PhotoOperation.addPhoto(Guid.NewGuid().ToString(), "side", a.AssessmentID, True, db.Folder & "\Side.jpg", True)
        PhotoOperation.addPhoto(Guid.NewGuid().ToString(), "deed", a.AssessmentID, False, db.Folder & "\Deed.pdf")
        Using f As New frmNewResidential With {.PropertyID = a.PropertyID, .AssessmentID = a.AssessmentID, .MdiParent = Mdi()}
            f.Show()
            Dim tab = Ctl(Of TabPage)(f, "tabPhoto")
            CType(tab.Parent, TabControl).SelectedTab = tab
            Dim strip = Ctl(Of ucPhotoManager)(f, "UcPhotoManager1").Controls.Find("picTHMPanel", True)(0)
            ' Reopening by PropertyID and AssessmentID must draw both thumbnails with an image.
            Assert.Equal(2, strip.Controls.OfType(Of PictureBox)().Count(Function(p) p.Image IsNot Nothing))
            Dialogs(Sub() f.Close(), Function(d) "btNo")
        End Using
    End Sub

    <Fact>
    Public Sub J18_Save_ListsEmptyRequiredFieldsThenSavesAndAsksOnCloseAnsweredBothWays()
        ' The ids are kept so the assessment can be reopened after the first form is disposed.
        Dim pid, aid As String
        Using f = SavableHouse()
            pid = f.PropertyID : aid = f.AssessmentID
            Ctl(Of UltraCurrencyEditor)(f, "tbLumpSumRefine1Value").Value = 8000D
            Ctl(Of TextBox)(f, "tbCommunityNameID").Text = ""
            Dim listed As New List(Of String)
            Assert.Equal({"frmShowErrors"}, Dialogs(Sub() f.SaveFunction(), Function(d)
                                                                              ' Column 1 of the error grid holds the names of the
                                                                              ' empty required fields. btFix returns to the form
                                                                              ' without saving.
                                                                              listed.AddRange(From r In CType(Ctl(Of UltraGrid)(d, "ugStopErrors").DataSource, DataTable).Rows.Cast(Of DataRow)() Select CStr(r(1)))
                                                                              Return "btFix"
                                                                          End Function))
            Assert.Equal({"NFIP Community ID"}, listed)
            ' The stored base cost is still 0, so nothing was saved.
            Assert.Equal(0.0, BaseCost(aid))
            Ctl(Of TextBox)(f, "tbCommunityNameID").Text = "120345"
            ' With the community id filled in again, the save goes through and 100 is stored.
            Assert.Equal("Save Complete", Save(Sub() f.SaveFunction()))
            Assert.Equal(100.0, BaseCost(aid))
            ' a change closed with No is dropped
            Ctl(Of TextBox)(f, "tbBaseCostPerSF").Text = "110"
            Assert.Equal({"frmVerifiySave"}, Dialogs(Sub() f.Close(), Function(d) "btNo"))
            ' Answering No both closes and disposes the form.
            Assert.True(f.IsDisposed)
        End Using
        Assert.Equal(100.0, BaseCost(aid))
        Using f As New frmNewResidential With {.PropertyID = pid, .AssessmentID = aid, .MdiParent = Mdi()}
            f.Show()
            ' square feet are saved by the calculator alone; the carport, the $8,000 lump sum and rating 4 come back
            Assert.Equal(4, Ctl(Of ComboBox)(f, "cbDepreciationRating").SelectedIndex)
            ' (200 × 15 + 8,000) × 1.1 = 12,100, and 85 % of that is 10,285; with no square feet
            ' stored, the base cost adds nothing.
            Assert.Equal(10285.0, CDbl(Ctl(Of Label)(f, "lbComputedCashValueOST").Text))
            ' a change closed with Yes is saved; the form stays open until the save is done
            Ctl(Of TextBox)(f, "tbBaseCostPerSF").Text = "110"
            ' Closing with a pending change answered Yes saves first, and the helper returns that
            ' save's message.
            Assert.Equal("Save Complete", Save(Sub() f.Close()))
            Assert.Equal(110.0, BaseCost(aid))
            ' After that save nothing is pending, so closing shows no dialog.
            Assert.Empty(Dialogs(Sub() f.Close(), Function(d) "btNo"))
        End Using
    End Sub

    <Fact>
    Public Sub J18_Save_WithTheStateBoxEmptiedStillSaves()
        Using f = SavableHouse()
            ' the user emptied the state box: no state is selected
            Ctl(Of ComboBox)(f, "cbState").SelectedIndex = -1
            ' The save must still succeed with no state selected.
            Assert.Equal("Save Complete", Save(Sub() f.SaveFunction()))
            Dialogs(Sub() f.Close(), Function(d) "btNo")
        End Using
    End Sub

    <Fact>
    Public Sub J18_SaveLeftToFixTheListedFields_StillAsksOnClose()
        Using f = SavableHouse()
            Ctl(Of TextBox)(f, "tbCommunityNameID").Text = ""
            Assert.Equal({"frmShowErrors"}, Dialogs(Sub() f.SaveFunction(), Function(d) "btFix"))
            ' nothing was saved, so the entries are still offered for saving
            Assert.Equal({"frmVerifiySave"}, Dialogs(Sub() f.Close(), Function(d) "btNo"))
        End Using
    End Sub

    <Fact>
    Public Sub J17_PercentDamaged_AClearedEstimateLeavesNoEarlierSourceInThePreview()
        Using f = House()
            Ctl(Of TextBox)(f, "tbProfessionalAppraisal").Text = "120000"
            Ctl(Of RadioButton)(f, "rbProfessionalAppraisal").Checked = True
            Ctl(Of TextBox)(f, "tbContractorsEstimate").Text = "66000"
            Ctl(Of RadioButton)(f, "rbContractorsEstimate").Checked = True
            Assert.Equal("55.0 %", Ctl(Of Label)(f, "lbPercentDamaged").Text)
            ' The contractor's estimate is cleared while its radio button stays checked, leaving
            ' no repair cost to work from.
            Ctl(Of TextBox)(f, "tbContractorsEstimate").Text = ""
            f.GetPercentDamaged()
            Assert.Equal("Data Entry Incomplete", Ctl(Of Label)(f, "lbPercentDamaged").Text)
            ' ThisAssessment is the form's private copy of the assessment. Its preview must show
            ' the incomplete message and an empty cost determination, not the estimate-based one
            ' from before.
            Dim a = CType(GetType(frmNewResidential).GetField("ThisAssessment", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), Assessment)
            Assert.Equal({"Data Entry Incomplete", ""}, {a.TheAssessmentPreview.PercentDamaged, a.TheAssessmentPreview.CostDetermination})
            Dialogs(Sub() f.Close(), Function(d) "btNo")
        End Using
    End Sub

    <Fact>
    Public Sub J21_CustomField_IsSavedWithTheAssessmentShownOnReopenAndRemoved()
        ' Defines a custom field with the fixed id "cf-parcel" for the test database.
        CustomField.AddCustomField("cf-parcel", "Parcel Code", "test", False, False)
        Dim pid, aid As String
        Using f = SavableHouse()
            pid = f.PropertyID : aid = f.AssessmentID
            ' FindStringExact returns -1 when the name is absent, which would leave no field
            ' selected.
            Ctl(Of ComboBox)(f, "cbCustomeFields").SelectedIndex = Ctl(Of ComboBox)(f, "cbCustomeFields").FindStringExact("Parcel Code")
            Ctl(Of Button)(f, "btAddField").PerformClick()
            ' The added field appears in the second custom-field box; leaving the box stores its
            ' value.
            Ctl(Of TextBox)(f, "tbCustomField2").Text = "P-77"
            Leave(f, "tbCustomField2")
            Save(Sub() f.SaveFunction())
            Dialogs(Sub() f.Close(), Function(d) "btNo")
        End Using
        ' The value is read from the database, not from the form.
        Assert.Equal("P-77", CustomField.GetCustomFieldForAssessment(aid).item(0).theValue)
        Using f As New frmNewResidential With {.PropertyID = pid, .AssessmentID = aid, .MdiParent = Mdi()}
            f.Show()
            Assert.Equal("Parcel Code", Ctl(Of GroupBox)(f, "gbCF2").Text)
            Assert.Equal("P-77", Ctl(Of TextBox)(f, "tbCustomField2").Text)
            ' removing the only field takes its box away and the save drops it
            Ctl(Of Button)(f, "btCF2Remove").PerformClick()
            Assert.False(Ctl(Of GroupBox)(f, "gbCF2").Visible)
            Save(Sub() f.SaveFunction())
            Assert.Equal(0, CustomField.GetCustomFieldForAssessment(aid).Count)
            Dialogs(Sub() f.Close(), Function(d) "btNo")
        End Using
    End Sub

    <Fact>
    Public Sub J22_CarryOver_FillsTheNextAssessmentFromTheLastOneClosedAndCalculationsGoOn()
        Using f = SavableHouse()
            Ctl(Of TextBox)(f, "tbCommunityName").Text = "Mobile County"
            Ctl(Of TextBox)(f, "tbAddressLine2").Text = "Oak"
            Ctl(Of TextBox)(f, "tbCity").Text = "Mobile"
            Ctl(Of TextBox)(f, "tbInspectorName").Text = "Jane Inspector"
            ' The first form is closed without saving; its entries are what the next form carries
            ' over.
            Dialogs(Sub() f.Close(), Function(d) "btNo")
        End Using
        ' This second form has no MDI parent.
        Using f As New frmNewResidential With {.PropertyID = "New", .DataBaseID = "test"}
            f.Show()
            ' Pressing the carry-over button must raise no dialog.
            Assert.Empty(Dialogs(Sub() Ctl(Of Button)(f, "btnGetCarryOver").PerformClick(), Function(d) "OK"))
            ' The community id comes from SavableHouse; the other four values were typed above.
            Assert.Equal({"120345", "Mobile County", "Oak", "Mobile", "Jane Inspector"}, From b In {"tbCommunityNameID", "tbCommunityName", "tbAddressLine2", "tbCity", "tbInspectorName"} Select Ctl(Of TextBox)(f, b).Text)
            Assert.Equal(#12/10/2026#, CDate(Ctl(Of UltraDateTimeEditor)(f, "cbDateOfInspection").Value))
            ' and the form still calculates afterwards
            Ctl(Of TextBox)(f, "tbTotalSquareFoot").Text = "2000"
            Ctl(Of TextBox)(f, "tbBaseCostPerSF").Text = "100"
            ' No local multiplier was typed into this form, and the label shows 2,000 × 100 =
            ' 200,000.
            Assert.Equal(200000.0, CDbl(Ctl(Of Label)(f, "lbBaseCost").Text))
            Dialogs(Sub() f.Close(), Function(d) "btNo")
        End Using
    End Sub

    <Fact>
    Public Sub J17_AssociateProperty_TickedThenUntickedRow_IsNotChosen()
        ' Adds a property through PropertyJobsTests.AddProperty and keeps its id.
        Dim id = PropertyJobsTests.AddProperty(db.DataFile, "Untick", "Mobile", 1)
        Using f As New frmAssociateProperty With {.StructureType = "Residential"}
            f.Show()
            ' The rows are reached through the DataGridView inside the UltraGrid control.
            Dim view = Ctl(Of UltraGrid)(f, "UltraGrid1").Controls.OfType(Of DataGridView)().Single()
            Dim col = Function() view.Columns.Cast(Of DataGridViewColumn)().FirstOrDefault(Function(c) c.HeaderText = "Select a Property")
            ' Pump keeps processing until the check-box column appears, because it is not there
            ' right after Show.
            Pump(Function() col() IsNot Nothing)
            Dim tick = Sub()
                           ' The row is found through its Tag, which holds the UltraGridRow with
                           ' the PropertyID cell.
                           Dim row = view.Rows.Cast(Of DataGridViewRow)().Single(Function(r) id.Equals(CType(r.Tag, UltraGridRow).Cells("PropertyID").Value)).Index
                           ' OnCellMouseClick is protected, so a left click on the check-box cell
                           ' is raised by reflection, and the queued events are then processed.
                           GetType(DataGridView).GetMethod("OnCellMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(view, {New DataGridViewCellMouseEventArgs(col().Index, row, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))})
                           Application.DoEvents()
                       End Sub
            tick()
            ' Ticking the row makes its PropertyID the form's choice.
            Assert.Equal(id, f.PropertyID)
            ' the user unticks it again and presses Select
            tick()
            Assert.Equal({"Please select a property - check a check box on the corresponding row."}, Click(f, "btSelected"))
            f.Close()
            ' Closing with no row ticked sets PropertyID to "CancThis".
            Assert.Equal("CancThis", f.PropertyID)
        End Using
    End Sub

    <Fact>
    Public Sub Validation_AcceptsLongitude100West_AndStoresReferenceDocumentAndLumpSumNamesOnLeave()
        Using f = House()
            ' -100.xxxxx is a valid longitude in the central US; five decimals are still required
            For Each lon In {"-100.12345", "-97.12345", "-179.12345"}
                Ctl(Of TextBox)(f, "tbLongitude").Text = lon
                Leave(f, "tbLongitude")
                Assert.Equal("", f.ErrorProvider2.GetError(Ctl(Of TextBox)(f, "tbLongitude")))
            Next
            ' Four decimals must be refused, with an error shown on the box.
            Ctl(Of TextBox)(f, "tbLongitude").Text = "-100.1234"
            Leave(f, "tbLongitude")
            Assert.NotEqual("", f.ErrorProvider2.GetError(Ctl(Of TextBox)(f, "tbLongitude")))
            ' the boxes' own validation stores them in the assessment
            Dim a = CType(GetType(frmNewResidential).GetField("ThisAssessment", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), Assessment)
            Ctl(Of TextBox)(f, "tbReferenceDocument").Text = "Marshall & Swift 2026"
            Leave(f, "tbReferenceDocument")
            Assert.Equal("Marshall & Swift 2026", a.TheDepreciation.ReferenceDocument)
            ' Each lump-sum name box is given its own name as text.
            For Each box In {"tbLumpSumRefine1Name", "tbLumpSumRefine2Name"}
                Ctl(Of TextBox)(f, box).Text = box
                Leave(f, box)
            Next
            Assert.Equal({"tbLumpSumRefine1Name", "tbLumpSumRefine2Name"}, {a.TheAdditionalAdjustments.LumpSumRefine1Name, a.TheAdditionalAdjustments.LumpSumRefine2Name})
            Dialogs(Sub() f.Close(), Function(d) "btNo")
        End Using
    End Sub

    ''' <summary>What the user leaving a box sets off (the Leave event, as the form wires it).</summary>
    Private Shared Sub LeaveBox(ByVal box As Control)
        ' Unlike Leave, which calls one named handler, OnLeave raises the Leave event and so runs
        ' every handler the form attached to the box.
        GetType(Control).GetMethod("OnLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(box, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub Validation_OnLeave_RefusesDepthsOutOfRangeAndMarksAZeroLocalMultiplier()
        Using f = House()
            Dim a = CType(GetType(frmNewResidential).GetField("ThisAssessment", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), Assessment)
            ' A damage type is chosen by position before the depths are entered.
            Ctl(Of ComboBox)(f, "cbDamage").SelectedIndex = 2
            ' A flood depth of 1,500 is out of range, and the later 0 above the floor is refused,
            ' so the earlier 2 stays.
            For Each v In {"tbDepthOfFloodAboveFloor=2", "tbDepthOfFlood=1500", "tbDepthOfFloodAboveFloor=0"}
                Ctl(Of TextBox)(f, v.Split("="c)(0)).Text = v.Split("="c)(1)
                LeaveBox(Ctl(Of TextBox)(f, v.Split("="c)(0)))
            Next
            ' depths are kept only from 0.000001 to 1000 feet
            Assert.Equal({"", "2"}, {a.DepthOfFlood, a.DepthOfFloodAboveFloor})
            Ctl(Of TextBox)(f, "tbLocalMultiplier").Text = "0"
            LeaveBox(Ctl(Of TextBox)(f, "tbLocalMultiplier"))
            ' A local multiplier of 0 is marked as if the box were empty.
            Assert.Equal("Please enter the local multiplier.", f.ErrorProvider2.GetError(Ctl(Of TextBox)(f, "tbLocalMultiplier")))
            Dialogs(Sub() f.Close(), Function(d) "btNo")
        End Using
    End Sub

    <Fact>
    Public Sub Address_RefusedSuffixesTypedOverPickedOnes_AreNotKept()
        Using f = House()
            Dim p = CType(GetType(frmNewResidential).GetField("ThisProperty", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), TheProperty)
            For Each cb In {Ctl(Of ComboBox)(f, "cbStreetSuffix"), Ctl(Of ComboBox)(f, "cbOwnerStreetSuffix")}
                ' A suffix is picked by value, and then text that matches no list item is typed
                ' over it.
                cb.SelectedValue = 4
                cb.Text = "Avenu"
                ' Leaving the box raises one frmMessage and clears the box.
                Assert.Equal({"frmMessage"}, Dialogs(Sub() LeaveBox(cb), Function(d) Nothing))
                Assert.Equal("", cb.Text)
            Next
            ' the boxes are cleared, and so are the suffixes the property keeps
            Assert.Equal({0, 0}, {p.ThePropertyAddress.StreetSuffixID, p.OwnerAddress.StreetSuffixID})
            Dialogs(Sub() f.Close(), Function(d) "btNo")
        End Using
    End Sub

End Class
