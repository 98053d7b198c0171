Imports BELMETEC.CALMEVIO.BELMETEC
Imports Xunit

''' <summary>Custom-field definitions and default values through their forms.</summary>
<Collection("Database")>
Public Class CustomFieldTests
    Implements IClassFixture(Of TestDatabase)

    Public Sub New(ByVal db As TestDatabase)
        ProgramFolders()
        Mdi().theDataBase = New DataBaseInfo With {.DataBaseID = "test", .DataBaseType = "Stand Alone"}
    End Sub

    ''' <summary>The folders the forms read beside the program: Documentation (ErrorWriter, next to the shadow-copied
    ''' program) and Images (BaseDirectory &amp; "Images\...": the test host's base directory lacks the trailing separator;
    ''' and next to the shadow-copied program, where the attachments' type logos are read).</summary>
    Friend Shared Sub ProgramFolders()
        Dim program = IO.Path.GetDirectoryName(GetType(frmMDIParent).Assembly.Location)
        IO.Directory.CreateDirectory(IO.Path.Combine(program, "Documentation"))
        For Each images In {AppDomain.CurrentDomain.BaseDirectory & "Images", IO.Path.Combine(program, "Images")}
            IO.Directory.CreateDirectory(images)
            For Each ico In IO.Directory.GetFiles(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Images"))
                IO.File.Copy(ico, IO.Path.Combine(images, IO.Path.GetFileName(ico)), True)
            Next
        Next
    End Sub

    ''' <summary>Runs act and answers each dialog it opens as a user would (messages OK, save questions Save,
    ''' a second "save?" on closing Close without Save), waiting for the dialog named last if given, and
    ''' returns the dialogs' form names in order.</summary>
    Friend Shared Function Dialogs(ByVal act As Action, Optional ByVal last As String = Nothing) As List(Of String)
        Dim press As New Dictionary(Of String, String) From {{"frmConfirmString", "btYes"}, {"frmConfirm", "btNo"}, {"frmShowErrorsNon", "btSave"}, {"frmVerifiySave", "btNo"}}
        Return Ui.Dialogs(act, Function(f) If(press.ContainsKey(f.GetType().Name), press(f.GetType().Name), Nothing), last)
    End Function

    <Fact>
    Public Sub CustomFields_RefusesADuplicateNameAndSavesTheDisplayedFlags()
        Using f As New frmCustomFields
            f.Show()
            Ctl(Of TextBox)(f, "tbNewName").Text = "Permit"
            Ctl(Of CheckBox)(f, "cbIsUnique").Checked = True
            Assert.Equal({"Permit was added to the database"}, Click(f, "btAddCustomField"))
            Assert.True(CustomField.GetCustomFieldByName("permit").IsDefault)
            Ctl(Of TextBox)(f, "tbNewName").Text = "PERMIT"
            Assert.Equal({"This Custom Field is stored in the database, please choose another name."}, Click(f, "btAddCustomField"))
            ' the one automatically displayed field sits in the middle slot
            Ctl(Of CheckBox)(f, "cbADCF2Unique").Checked = False
            Ctl(Of CheckBox)(f, "cbADCF2AD").Checked = False
            Assert.Equal({"Your changes have been saved."}, Click(f, "btSaveAuto"))
        End Using
        Dim cf = CustomField.GetCustomFieldByName("Permit")
        Assert.False(cf.IsDefault)
        Assert.False(cf.IsUnique)
        Assert.Equal(1, CustomField.getAllCustomFields().Count)
    End Sub

    <Fact>
    Public Sub CustomFields_UpdateNeedsAFieldAndThreeAutomaticFieldsLeaveNoUniqueChoice()
        Using f As New frmCustomFields
            f.Show()
            ' "Select One..." is chosen: Update neither changes nor reports anything
            Assert.Empty(Click(f, "btUpdateCustomField"))
        End Using
        For Each n In {"A1", "A2", "A3"}
            CustomField.AddCustomField("cf-" & n, n, "test", True, False)
        Next
        Try
            Using f As New frmCustomFields
                f.Show()
                ' unique would make a fourth automatic field, which has no slot
                Assert.False(Ctl(Of CheckBox)(f, "cbIsUnique").Enabled)
            End Using
        Finally
            For Each n In {"A1", "A2", "A3"}
                CustomField.DeleteCustomField("cf-" & n)
            Next
        End Try
    End Sub

    <Fact>
    Public Sub DefaultValues_SavedOnceWithTheRefusedYearDroppedAndKeptOnClose()
        DefaultValues.deleteDefaultValues()
        Dim asked As List(Of String)
        Using f As New frmDefaultValues
            f.Show()
            Ctl(Of TextBox)(f, "tbdvCity").Text = "Mobile"
            Ctl(Of ComboBox)(f, "cbdvState").SelectedIndex = 1
            Ctl(Of ComboBox)(f, "cbdvCounty").SelectedIndex = 1
            Ctl(Of TextBox)(f, "tbdvInspectedBy").Text = "Joe Smith"
            Ctl(Of TextBox)(f, "tbdvYearOfConstruction").Text = "19x5"
            ' suggestions are asked about once, then the form saves and closes without asking again
            asked = Dialogs(Sub() Ctl(Of Button)(f, "btndvSave").PerformClick())
        End Using
        Assert.Equal({"frmConfirmString", "frmMessage"}, asked)
        Dim all = DefaultValues.getAllDefaultValues()
        Assert.Equal(1, all.Count)
        Assert.Equal("Mobile", all.item(0).City)
        Assert.Equal("Joe Smith", all.item(0).InspectedBy)
        Assert.True(all.item(0).CountyID > 0)
        Assert.Equal("", all.item(0).YearOfConstruction)
        ' Delete, then new values: Save adds them as the new record
        Using f As New frmDefaultValues
            f.Show()
            Assert.Equal({"frmMessage"}, Dialogs(Sub() Ctl(Of Button)(f, "btndvDelete").PerformClick()))
            Ctl(Of TextBox)(f, "tbdvCity").Text = "Davis"
            Ctl(Of ComboBox)(f, "cbdvState").SelectedIndex = 1
            Ctl(Of TextBox)(f, "tbdvInspectedBy").Text = "Ann Lee"
            Dialogs(Sub() Ctl(Of Button)(f, "btndvSave").PerformClick())
        End Using
        all = DefaultValues.getAllDefaultValues()
        Assert.Equal(1, all.Count)
        Assert.Equal("Davis", all.item(0).City)
        Assert.Equal("Ann Lee", all.item(0).InspectedBy)
    End Sub

    <Fact>
    Public Sub DefaultValues_UnknownCountyIsReportedOnce()
        Using f As New frmDefaultValues
            f.Show()
            Ctl(Of ComboBox)(f, "cbdvState").SelectedIndex = 1
            Ctl(Of ComboBox)(f, "cbdvCounty").Text = "Nowhere"
            Dim leave = Sub() GetType(frmDefaultValues).GetMethod("cbdvCounty_Leave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f, EventArgs.Empty})
            Assert.Equal({"'Nowhere' is not a correct county name. Please select a correct county name from the list."}, Messages(leave))
            Dialogs(Sub() f.Close())
        End Using
    End Sub

    <Fact>
    Public Sub DefaultValues_MissingCityIsSuggestedYetSaved()
        DefaultValues.deleteDefaultValues()
        Using f As New frmDefaultValues
            f.Show()
            Ctl(Of ComboBox)(f, "cbdvState").SelectedIndex = 1
            Ctl(Of ComboBox)(f, "cbdvCounty").SelectedIndex = 1
            Ctl(Of TextBox)(f, "tbdvInspectedBy").Text = "Joe Smith"
            ' the result tells whether something was marked
            Assert.True(ValidationRules.validationCheckDefaultValues(f, ""))
            Assert.Equal("Please enter the city for the property.", f.ErrorProvider2.GetError(Ctl(Of TextBox)(f, "tbdvCity")))
            Ctl(Of TextBox)(f, "tbdvCity").Text = "Mobile"
            Assert.False(ValidationRules.validationCheckDefaultValues(f, "tbdvCity"))
            Assert.Equal("", f.ErrorProvider2.GetError(Ctl(Of TextBox)(f, "tbdvCity")))
            ' the city stays optional: a blank one is only suggested, and Save saves past it
            Ctl(Of TextBox)(f, "tbdvCity").Text = ""
            Assert.Equal({"frmConfirmString", "frmMessage"}, Dialogs(Sub() Ctl(Of Button)(f, "btndvSave").PerformClick()))
        End Using
        Assert.Equal("Joe Smith", DefaultValues.getAllDefaultValues().item(0).InspectedBy)
    End Sub

End Class
