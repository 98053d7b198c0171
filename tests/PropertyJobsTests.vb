Imports BELMETEC.CALMEVIO.BELMETEC
Imports Xunit

''' <summary>Property jobs through frmNewProperty, frmPropertyPreview and ucPossibleMatches.</summary>
<Collection("Database")>
Public Class PropertyJobsTests
    Implements IClassFixture(Of TestDatabase)

    ''' <summary>
    ''' Used for direct SQL checks and for the trigger below.
    ''' </summary>
    Private ReadOnly db As TestDatabase

    Public Sub New(ByVal db As TestDatabase)
        Me.db = db
        CustomFieldTests.ProgramFolders()
        ' Set directly, so no tblDatabaseInfo row is needed.
        Mdi().theDataBase = New DataBaseInfo With {.DataBaseID = "test", .DataBaseType = "Stand Alone"}
    End Sub

    ''' <summary>A property at 7 street (suffix Avenue) in city with its address and NFIP rows, as the search and preview read them.</summary>
    Friend Shared Function AddProperty(ByVal file As String, ByVal street As String, ByVal city As String, ByVal overwritable As Integer, Optional ByVal type As String = "Residential") As String
        ' Rows are written straight with SQL, so the forms under test are the only program code
        ' that reads them.
        Dim id = Guid.NewGuid().ToString()
        ' IsImport is always 0; an empty type leaves the property without a structure type.
        TestDatabase.Run(file, "INSERT INTO tblProperty (PropertyID, StructureType, IsOverWritable, IsImport) VALUES (?, ?, ?, 0)", id, type, overwritable)
        ' House number 7, suffix ID 4 and zip 36602 are fixed, so these properties differ only by
        ' street, city and the overwritable flag.
        TestDatabase.Run(file, "INSERT INTO tblPropertyAddress (PropertyAddressID, PropertyID, FirstName, LastName, AddressLine1, AddressLine2, StreetSuffixID, Zip, City) VALUES (?, ?, 'Ann', 'Lee', '7', ?, 4, '36602', ?)", Guid.NewGuid().ToString(), id, street, city)
        TestDatabase.Run(file, "INSERT INTO tblNFIPInfo (NFIPInfoID, PropertyID, FloodWayID, FirmZoneID) VALUES (?, ?, 1, 3)", Guid.NewGuid().ToString(), id)
        Return id
    End Function

    <Fact>
    Public Sub NewProperty_RefusedWithoutStructureTypeThenSavedOnce()
        Dim f As New frmNewProperty
        f.Show()
        Ctl(Of TextBox)(f, "tbCity").Text = "Mobile"
        ' With only a city filled in, the save is refused with this one message.
        Assert.Equal({"This property can't be saved until the errors marked with a red pushpin are addressed."}, Click(f, "Button1"))
        Assert.NotEqual("", f.ErrorProvider1.GetError(Ctl(Of ComboBox)(f, "cbStructureType")))
        ' Index 1 is stored as Residential, as the joined row below shows.
        Ctl(Of ComboBox)(f, "cbStructureType").SelectedIndex = 1
        Ctl(Of ComboBox)(f, "cbFirmZone").SelectedValue = 3
        ' suggestions are saved past once; closing after the save asks nothing more (a "Close without Save" there deleted the row)
        Assert.Equal({"frmConfirmString", "frmMessage"}, CustomFieldTests.Dialogs(Sub() Ctl(Of Button)(f, "Button1").PerformClick(), "frmMessage"))
        ' One row joining the property, address and NFIP tables shows all three were written.
        Dim row = TestDatabase.Run(db.DataFile, "SELECT a.City, p.StructureType, n.FirmZoneID FROM tblProperty p JOIN tblPropertyAddress a USING (PropertyID) JOIN tblNFIPInfo n USING (PropertyID) WHERE p.PropertyID = ?", f.ThisProperty.ThePropertyID).Rows(0)
        Assert.Equal({"Mobile", "Residential", "3"}, row.ItemArray.Select(Function(v) v.ToString()))
        ' a save the database refuses keeps the new record: closing asks again and saves it
        CustomField.AddCustomField("cf-save", "Permit Save", "test", False, False)
        Dim g As New frmNewProperty
        g.Show()
        Ctl(Of TextBox)(g, "tbCity").Text = "Daphne"
        Ctl(Of ComboBox)(g, "cbStructureType").SelectedIndex = 1
        Dim fields = Ctl(Of ComboBox)(g, "cbCustomeFields")
        fields.SelectedIndex = fields.FindStringExact("Permit Save")
        Ctl(Of Button)(g, "btAddField").PerformClick()
        ' Makes every insert into that table fail with a database is locked error.
        TestDatabase.Run(db.DataFile, "CREATE TRIGGER tNoSave BEFORE INSERT ON tblProperty_CustomField BEGIN SELECT RAISE(ABORT, 'database is locked'); END")
        Try
            ' Confirm prompts during the save are answered Yes; the refused save shows the generic
            ' error.
            Assert.Equal({"There was an error, please try again."}, Messages(Sub() Ctl(Of Button)(g, "Button1").PerformClick(), Sub(m) If TypeOf m Is frmConfirmString Then Ctl(Of Button)(m, "btYes").PerformClick(), 1))
        Finally
            ' Dropped in Finally so the trigger is removed even when the assertion fails.
            TestDatabase.Run(db.DataFile, "DROP TRIGGER tNoSave")
        End Try
        ' closed as on Windows, which validates only the focused button (Mono validates every box on Close, which marks the form changed)
        Dim closing = Sub() GetType(frmNewProperty).GetMethod("frmNewProperty_FormClosing", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(g, {g, New FormClosingEventArgs(CloseReason.UserClosing, False)})
        ' Yes to any frmConfirm, default handling for every other dialog.
        Dim save As Func(Of Form, String) = Function(d) If(TypeOf d Is frmConfirm, "btYes", Nothing)
        ' Closing asks to save, then reports; with the trigger gone the record is written this
        ' time.
        Assert.Equal({"frmConfirm", "frmMessage"}, Dialogs(closing, save, "frmMessage"))
        ' The city typed before the refused save is what got stored.
        Assert.Equal("Daphne", TestDatabase.Run(db.DataFile, "SELECT City FROM tblPropertyAddress WHERE PropertyID = ?", g.ThisProperty.ThePropertyID).Rows(0)(0))
        Dialogs(Sub() g.Close(), save, "frmMessage")
    End Sub

    <Fact>
    Public Sub LockedPreview_RemovesACustomFieldAndStartsAResidentialAssessment()
        ' Empty structure type and not overwritable, so starting an assessment has to ask for the
        ' type.
        Dim id = AddProperty(db.DataFile, "Bay", "Mobile", 0, "")
        CustomField.AddCustomField("cf-j15", "Permit J15", "test", False, False)
        Dim cf = CustomField.GetCustomFieldByName("Permit J15")
        cf.theValue = "P-1"
        ' Stored directly, so the preview loads it into a custom field slot.
        CustomFieldDB.AddCustomFieldForProperty(cf, id)
        ' Turned off on the main window before the preview is shown.
        Mdi().AddressMatching = False
        Dim f As New frmPropertyPreview With {.PropertyID = id}
        f.Show()
        Assert.Equal("Mobile", Ctl(Of Control)(f, "tbCity").Text)
        Assert.Equal("Permit J15", Ctl(Of Control)(f, "gbCF2").Text)
        Ctl(Of Button)(f, "btCF2Remove").PerformClick()
        ' Removing it in the preview deletes the stored value at once, without a save.
        Assert.Equal(0, CustomField.GetCustomFieldsForProperty(id).Count)
        Assert.False(Ctl(Of Control)(f, "gbCF2").Visible)
        ' no structure type yet: the user is asked and answers Residential
        Assert.Equal({"frmConfirmString"}, CustomFieldTests.Dialogs(Sub() Ctl(Of Button)(f, "btNewAssesment").PerformClick()))
        Assert.Equal("Residential", ThePropertyDB.getTheProperty(id).StructureType)
        ' The new assessment opens as the main window's only residential child form.
        Dim r = Mdi().MdiChildren.OfType(Of frmNewResidential)().Single()
        Assert.Equal(id, r.PropertyID)
        ' Disposed so the form does not stay among the main window's children for later tests.
        r.Dispose()
    End Sub

    <Fact>
    Public Sub PossibleMatches_ListsTheOtherPropertyAtTheSameAddress()
        Dim id = AddProperty(db.DataFile, "Elm", "Mobile", 0)
        ' Same number, but the street is upper case with a trailing space, in another city and
        ' overwritable; it is still the expected match.
        Dim twin = AddProperty(db.DataFile, "ELM ", "Prichard", 1)
        ' A third property, moved to number 8, must not be listed.
        TestDatabase.Run(db.DataFile, "UPDATE tblPropertyAddress SET AddressLine1 = '8' WHERE PropertyID = ?", AddProperty(db.DataFile, "Elm", "Mobile", 1))
        Using host As New Form
            Dim uc As New ucPossibleMatches With {.IncomingProperty = ThePropertyDB.getTheProperty(id)}
            host.Controls.Add(uc)
            host.Show()
            uc.LoadData()
            ' Late-bound, so the grid's members are reached without a typed reference.
            Dim grid As Object = uc.Controls.Find("UltraGrid1", True)(0)
            ' The grid is filled later, so the message loop is pumped until it has a data source.
            Pump(Function() grid.DataSource IsNot Nothing)
            Assert.True(uc.Visible)
            ' Only the twin is listed, neither the incoming property itself nor the one at number
            ' 8.
            Assert.Equal(1, grid.Rows.Count)
            Assert.Equal(twin, grid.Rows(0).Cells("theID").Value)
            ' number, name and suffix match; city and zip: zip only
            Assert.Equal("80%", grid.Rows(0).Cells("Percentage").Value)
        End Using
    End Sub
End Class
