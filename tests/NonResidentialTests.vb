Imports BELMETEC.CALMEVIO.BELMETEC
Imports Xunit

''' <summary>Non-residential assessment through frmNewCommercial on the built database.</summary>
<Collection("Database")>
Public Class NonResidentialTests
    Implements IClassFixture(Of TestDatabase)

    Public Sub New(ByVal db As TestDatabase)
        CustomFieldTests.ProgramFolders()
        ' assessments open inside the main window, on a Stand Alone database
        If TestDatabase.Run(db.DataFile, "SELECT * FROM tblDatabaseInfo").Rows.Count = 0 Then TestDatabase.Run(db.DataFile, "INSERT INTO tblDatabaseInfo (DataBaseID, DataBaseType, DataBaseName) VALUES ('test', 'Stand Alone', 'Test')")
        ' The constructor runs for every test, so the window is shown only if hidden and the
        ' database row above is inserted only while tblDatabaseInfo is empty.
        If Not Mdi().Visible Then Mdi().Show()
        ' Read after the row exists, so the main window gets the Stand Alone type.
        Mdi().theDataBase = DataBaseInfo.getDataBaseType()
    End Sub

    ''' <summary>A new assessment for a retail store of 1-3 stories with a sprinkler, 4,000 sq ft at $100.</summary>
    Private Shared Function RetailStore() As frmNewCommercial
        ' PropertyID New opens the form on a new property, inside the main window as its MDI
        ' parent.
        Dim f As New frmNewCommercial With {.PropertyID = "New", .DataBaseID = "test", .MdiParent = Mdi()}
        f.Show()
        ' The tests read the computed labels straight after these settings, with no recalculation
        ' call of their own.
        Ctl(Of ComboBox)(f, "cbStories").SelectedIndex = 1
        ' Use 3 is the one later read back as Retail Store and stored as StructureUseID 3.
        Ctl(Of ComboBox)(f, "cbUse").SelectedValue = 3
        Ctl(Of ComboBox)(f, "cbSprinkler").SelectedIndex = 1
        ' 4,000 sq ft at $100 per sq ft gives the 400,000 total replacement cost checked below.
        Ctl(Of TextBox)(f, "tbTotalSquareFoot").Text = "4000"
        Ctl(Of TextBox)(f, "tbBaseCostPerSF").Text = "100"
        ' Index 4 is the rating that depreciates 13.5 %: 400,000 × 0.865 = 346,000.
        Ctl(Of ComboBox)(f, "cbDepreciationRating").SelectedIndex = 4
        Return f
    End Function

    <Fact>
    Public Sub CostEstimate_GroupSprinklerDepreciationAndPercentDamaged()
        Using f = RetailStore()
            ' group 3 gives Plumbing 20 %, the sprinkler adds 1.5 points and all shares are scaled back to 100
            Assert.Equal("Plumbing", Ctl(Of Label)(f, "lbItem5Name").Text)
            ' Plumbing 20 + 1.5 = 21.5 out of a total of 101.5; 21.5 / 101.5 × 100 = 21.18, shown
            ' as 21.2.
            Assert.Equal("21.2", Ctl(Of Label)(f, "lbRevised5").Text)
            Assert.Equal(400000.0, CDbl(Ctl(Of Label)(f, "lbTotalReplacementCost").Text))
            ' rating 4 for the group depreciates 13.5 %
            Assert.Equal(346000.0, CDbl(Ctl(Of Label)(f, "lbComputedCashValueOST").Text))
            ' Only items 1, 2 and 7 get damage percentages; the other boxes stay empty.
            Ctl(Of TextBox)(f, "tbPercentDamaged1").Text = "50"
            Ctl(Of TextBox)(f, "tbPercentDamaged2").Text = "40"
            Ctl(Of TextBox)(f, "tbPercentDamaged7").Text = "60"
            ' Called directly, so the total is recomputed from the three boxes before the label is
            ' read.
            f.GetPercentDamaged()
            Assert.Equal("30.1 %", Ctl(Of Label)(f, "lbPercentDamaged").Text)
            ' Closing goes through CustomFieldTests.Dialogs so any prompt raised while the form
            ' closes is answered.
            CustomFieldTests.Dialogs(Sub() f.Close())
        End Using
    End Sub

    <Fact>
    Public Sub Save_ReportsEmptyFieldsSavesWithACustomFieldAndReopens()
        ' Registered before the form opens so the field is in the form's custom field list.
        CustomField.AddCustomField("cf-depth", "Flood Depth", "test", False, False)
        Dim pid, aid As String
        Using f = RetailStore()
            Ctl(Of ComboBox)(f, "cbCustomeFields").SelectedIndex = 1
            Ctl(Of Button)(f, "btAddField").PerformClick()
            ' The added field takes the second custom field slot, titled with the field's name.
            Assert.Equal("Flood Depth", Ctl(Of GroupBox)(f, "gbCF2").Text)
            Ctl(Of TextBox)(f, "tbCustomField2").Text = "3 ft"
            ' with the community ID and inspection date given, the empty fields left only ask
            Ctl(Of TextBox)(f, "tbCommunityNameID").Text = "015007"
            Ctl(Of Infragistics.Win.UltraWinEditors.UltraDateTimeEditor)(f, "cbDateOfInspection").Value = Today
            ' Returns the type names of the dialogs the save opened, in order: the empty-fields
            ' list, then the message.
            Dim asked = CustomFieldTests.Dialogs(Sub() f.SaveFunction(), "frmMessage")
            Assert.Equal({"frmShowErrorsNon", "frmMessage"}, asked)
            ' The form is enabled again once the dialogs are closed.
            Assert.True(f.Enabled)
            ' After the save these hold the stored IDs in place of New, used to reopen the
            ' assessment below.
            pid = f.PropertyID
            aid = f.AssessmentID
            CustomFieldTests.Dialogs(Sub() f.Close())
        End Using
        Assert.Equal(3, ThePropertyDB.getTheProperty(pid).StructureUseID)
        ' The depreciated 346,000 is stored in the assessment preview.
        Assert.Equal(346000.0, CDbl(Assessment.GetAssessment(aid).TheAssessmentPreview.ComputedValue))
        ' Opening with both IDs loads the saved property and assessment instead of a blank one.
        Using f As New frmNewCommercial With {.PropertyID = pid, .AssessmentID = aid, .MdiParent = Mdi()}
            f.Show()
            Assert.Equal("Retail Store", Ctl(Of ComboBox)(f, "cbUse").Text)
            Assert.Equal("Sprinkler System", Ctl(Of ComboBox)(f, "cbSprinkler").Text)
            Assert.Equal("3 ft", Ctl(Of TextBox)(f, "tbCustomField2").Text)
            ' removing the only field and saving leaves none stored
            Ctl(Of Button)(f, "btCF2Remove").PerformClick()
            CustomFieldTests.Dialogs(Sub() f.SaveFunction(), "frmMessage")
            CustomFieldTests.Dialogs(Sub() f.Close())
        End Using
        ' Checked in the database after the form has closed.
        Assert.Equal(0, CustomField.GetCustomFieldsForProperty(pid).Count)
    End Sub

    <Fact>
    Public Sub Save_WithTheStateBoxEmptiedStillSaves()
        Using f = RetailStore()
            Ctl(Of TextBox)(f, "tbCommunityNameID").Text = "015007"
            Ctl(Of Infragistics.Win.UltraWinEditors.UltraDateTimeEditor)(f, "cbDateOfInspection").Value = Today
            ' the user emptied the state box: no state is selected
            Ctl(Of ComboBox)(f, "cbState").SelectedIndex = -1
            ' The same two dialogs as a normal save, so the empty state does not stop the save.
            Assert.Equal({"frmShowErrorsNon", "frmMessage"}, CustomFieldTests.Dialogs(Sub() f.SaveFunction(), "frmMessage"))
            CustomFieldTests.Dialogs(Sub() f.Close())
        End Using
    End Sub

    <Fact>
    Public Sub NewPropertyWithDefaultValues_FillsTheEmptyInspectorPhone()
        ' Saved before the form opens, so loading defaults can fill the empty inspector boxes.
        DefaultValues.AddDefaultValues(New DefaultValues With {.InspectedBy = "Joe Smith", .InspectorsPhone = "(251) 555-0100"})
        Using f As New frmNewCommercial With {.DataBaseID = "test", .MdiParent = Mdi()}
            ' the user asks for the default values and a new property (asked again when there is no property to pick)
            Ui.Dialogs(Sub() f.Show(), Function(d)
                                          ' Every confirm is answered Yes; any other dialog gets
                                          ' its load-defaults box ticked and closes with
                                          ' btNoSelection.
                                          If TypeOf d Is frmConfirm Then Return "btYes"
                                          Ctl(Of Infragistics.Win.UltraWinEditors.UltraCheckEditor)(d, "cbdvLoadDefaultValues").Checked = True
                                          Return "btNoSelection"
                                      End Function)
            Assert.Equal({"Joe Smith", "(251) 555-0100"}, {Ctl(Of TextBox)(f, "tbInspectorName").Text, Ctl(Of MaskedTextBox)(f, "tbInspectorPhoneNumber").Text})
            CustomFieldTests.Dialogs(Sub() f.Close())
        End Using
        ' Removed afterwards so later forms on the shared database don't load these defaults.
        DefaultValues.deleteDefaultValues()
    End Sub

    <Fact>
    Public Sub CarryOver_FillsCommunityNameAndInspectionDateAndCalculationsGoOn()
        ' Carry-over values live on the main window, where any form can read them.
        Mdi().CarryOverHash("CommunityName") = "Mobile County"
        Mdi().CarryOverHash("DateOfInspection") = #12/10/2026#
        Using f As New frmNewCommercial With {.PropertyID = "New", .DataBaseID = "test", .MdiParent = Mdi()}
            f.Show()
            Ctl(Of Button)(f, "btnGetCarryOver").PerformClick()
            Assert.Equal("Mobile County", Ctl(Of TextBox)(f, "tbCommunityName").Text)
            Assert.Equal(#12/10/2026#, CDate(Ctl(Of Infragistics.Win.UltraWinEditors.UltraDateTimeEditor)(f, "cbDateOfInspection").Value))
            Ctl(Of ComboBox)(f, "cbStories").SelectedIndex = 1
            Ctl(Of ComboBox)(f, "cbUse").SelectedValue = 3
            Ctl(Of TextBox)(f, "tbBaseCostPerSF").Text = "100"
            Ctl(Of TextBox)(f, "tbTotalSquareFoot").Text = "4000"
            ' Same 4,000 × $100 = 400,000 as RetailStore, so calculation still runs after the
            ' carry-over fill.
            Assert.Equal(400000.0, CDbl(Ctl(Of Label)(f, "lbTotalReplacementCost").Text))
            CustomFieldTests.Dialogs(Sub() f.Close())
        End Using
    End Sub

    <Fact>
    Public Sub Validation_AcceptsLongitude100West_AndStoresReferenceDocumentAndLumpSumNamesOnLeave()
        Using f = RetailStore()
            ' Calls the form's private Leave handler for the named box, passing the form as
            ' sender.
            Dim leave = Sub(box As String) GetType(frmNewCommercial).GetMethod(box & "_Leave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f, EventArgs.Empty})
            ' Both -100.12345 and -97.12345 must pass the longitude check and leave no error text.
            For Each lon In {"-100.12345", "-97.12345"}
                Ctl(Of TextBox)(f, "tbLongitude").Text = lon
                leave("tbLongitude")
                Assert.Equal("", f.ErrorProvider2.GetError(Ctl(Of TextBox)(f, "tbLongitude")))
            Next
            ' The form's private assessment, which the Leave handlers write to.
            Dim a = CType(GetType(frmNewCommercial).GetField("ThisAssessment", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), Assessment)
            Ctl(Of TextBox)(f, "tbReferenceDocument").Text = "Marshall & Swift 2026"
            leave("tbReferenceDocument")
            ' Each name box gets its own name as text, so values stored under the wrong name would
            ' show.
            For Each box In {"tbLumpSumRefine1Name", "tbLumpSumRefine2Name"}
                Ctl(Of TextBox)(f, box).Text = box
                leave(box)
            Next
            Assert.Equal({"Marshall & Swift 2026", "tbLumpSumRefine1Name", "tbLumpSumRefine2Name"}, {a.TheDepreciation.ReferenceDocument, a.TheAdditionalAdjustments.LumpSumRefine1Name, a.TheAdditionalAdjustments.LumpSumRefine2Name})
            CustomFieldTests.Dialogs(Sub() f.Close())
        End Using
    End Sub

    <Fact>
    Public Sub Address_RefusedSuffixesTypedOverPickedOnes_AreNotKept()
        Using f = RetailStore()
            ' The form's private property object, whose address suffixes are checked below.
            Dim p = CType(GetType(frmNewCommercial).GetField("ThisProperty", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), TheProperty)
            For Each cb In {Ctl(Of ComboBox)(f, "cbStreetSuffix"), Ctl(Of ComboBox)(f, "cbOwnerStreetSuffix")}
                ' A valid suffix is picked, then text not in the list is typed over it.
                cb.SelectedValue = 4
                cb.Text = "Avenu"
                ' OnLeave raises Leave as losing focus would; exactly one message must appear, and
                ' the callback picks no button.
                Assert.Equal({"frmMessage"}, Dialogs(Sub() GetType(Control).GetMethod("OnLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(cb, {EventArgs.Empty}), Function(d) Nothing))
                Assert.Equal("", cb.Text)
            Next
            ' the boxes are cleared, and so are the suffixes the property keeps
            Assert.Equal({0, 0}, {p.ThePropertyAddress.StreetSuffixID, p.OwnerAddress.StreetSuffixID})
            CustomFieldTests.Dialogs(Sub() f.Close())
        End Using
    End Sub

End Class
