Imports System.IO
Imports BELMETEC.CALMEVIO.BELMETEC
Imports NPOI.HSSF.UserModel
Imports Xunit

''' <summary>The data classes of 001 on a copy of the built database, through the OleDb stand-in.</summary>
<Collection("Database")>
Public Class DataAccessTests
    Implements IClassFixture(Of TestDatabase)

    ''' <summary>
    ''' The shared database fixture; its DataFile is read and written directly, and its Folder holds
    ''' the files the tests create.
    ''' </summary>
    Private ReadOnly db As TestDatabase

    Public Sub New(ByVal db As TestDatabase)
        Me.db = db
    End Sub

    ''' <summary>
    ''' Each call adds a bare property under a fresh GUID, so tests never depend on rows that other
    ''' tests made.
    ''' </summary>
    Private Shared Function NewProperty(ByVal structureType As String) As String
        Dim p As New TheProperty() With {.ThePropertyID = Guid.NewGuid().ToString(), .OriginalDataBaseID = "test", .StructureType = structureType}
        ThePropertyDB.AddProperty(p)
        Return p.ThePropertyID
    End Function

    <Fact>
    Public Sub DataBaseType_IsSetAndReadBack()
        Dim id = Guid.NewGuid().ToString()
        ' With the table emptied, SetDataBaseInfo writes the only row, and the getDataBaseType
        ' call below can read back nothing but that row.
        TestDatabase.Run(db.DataFile, "DELETE FROM tblDatabaseInfo")
        Dim info = DataBaseInfo.SetDataBaseInfo(id, "Stand Alone", "Test DB")
        Assert.Equal(id, info.DataBaseID)
        Assert.Equal("Stand Alone", info.DataBaseType)
        ' A stand-alone database carries no server connection string.
        Assert.Null(info.ServerConnectionString)

        ' qryUpdateDataBaseType takes its values in another order (type, name, id)
        DataBaseInfo.updateDataBaseInfo(id, "Client", "Renamed")
        ' The read-back takes no id, so it only proves the update if that single row was the one
        ' changed.
        info = DataBaseInfo.getDataBaseType()
        Assert.Equal("Client", info.DataBaseType)
        Assert.Equal("Renamed", info.DataBaseName)
    End Sub

    <Fact>
    Public Sub LatLongWorkbook_IsReadAndSavedToTheProperty()
        Dim id = NewProperty("Residential")
        Dim book As New HSSFWorkbook()
        Dim sheet = book.CreateSheet("Sheet1")
        ' The import finds its columns by these exact header texts, so the data row is read back
        ' under the same names.
        Dim cells = {"SDE PropertyID DON'T CHANGE", "Address - Any changes will not be recognized", "Latitude", "Longitude"}
        Dim head = sheet.CreateRow(0)
        For c = 0 To 3
            head.CreateCell(c).SetCellValue(cells(c))
        Next
        Dim row = sheet.CreateRow(1)
        row.CreateCell(0).SetCellValue(id)
        row.CreateCell(1).SetCellValue("12 Oak St")
        row.CreateCell(2).SetCellValue(30.25)
        row.CreateCell(3).SetCellValue(-85.5)
        ' HSSF writes the Excel 97-2003 .xls format, which is what Jet's "Excel 8.0" provider
        ' reads.
        Dim xls = Path.Combine(db.Folder, "latlong.xls")
        Using fs = File.Create(xls)
            book.Write(fs)
        End Using

        ' as frmImportLatLong.fileUpload reads it and applies each row
        Dim oledbConn As New OleDbConnection("provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & xls & ";Extended Properties=Excel 8.0;")
        ' "[Sheet1$]" addresses the worksheet itself by name.
        Dim oleAdapater As New OleDbDataAdapter("select * from [Sheet1$]", oledbConn)
        ' Maps the adapter's default "Table" name, so Fill names the table TestTable, checked
        ' below.
        oleAdapater.TableMappings.Add("Table", "TestTable")
        Dim dataSetter As New DataSet()
        oleAdapater.Fill(dataSetter)
        oledbConn.Close()
        Dim data = dataSetter.Tables(0)
        Assert.Equal("TestTable", data.TableName)
        Assert.Equal(1, data.Rows.Count)
        ' The values are passed as Jet typed them from the sheet: text for the id and numbers for
        ' the coordinates.
        ThePropertyDB.updateLatLong(data.Rows(0)("SDE PropertyID DON'T CHANGE"), data.Rows(0)("Latitude"), data.Rows(0)("Longitude"))

        ' Jet compares text without case; the date went in as Date.Now.ToString text
        Dim p = ThePropertyDB.getTheProperty(id.ToUpper())
        ' The upper-cased id still finds the row because Jet compares text without case, and the
        ' stored id keeps its original case.
        Assert.Equal(id, p.ThePropertyID)
        ' Coordinates come back as text: 30.25 reads "30.25".
        Assert.Equal("30.25", p.Latitude)
        Assert.Equal("-85.5", p.Longitude)
        ' The update also marks the property as overwritable and stamps its modification time,
        ' accepted within a minute either way.
        Assert.True(p.IsOverwritable)
        Assert.InRange(p.DateOfModification, Date.Now.AddMinutes(-1), Date.Now.AddMinutes(1))
    End Sub

    <Fact>
    Public Sub PropertyList_JoinsAddressAsJetNamesIt()
        ' NonResidential, so the lower-case "nonresidential" query below shows that structure
        ' types match in any case.
        Dim id = NewProperty("NonResidential")
        ThePropertyAddressDB.AddPropertyAddress(New ThePropertyAddress() With {.ThePropertyAddressID = Guid.NewGuid().ToString(), .ThePropertyID = id,
            .FirstName = "Ann", .LastName = "Lee", .AddressLine1 = "12", .AddressLine2 = "Oak", .StreetSuffixID = 203, .CountyID = 3252, .StateID = 60})

        ' string + and repeated StateID columns in the literal SQL; the structure type matches in any case
        Dim list = Utilities.getAllProperties("nonresidential")
        ' Single throws if the join returns the property more than once.
        Dim found = list.Select("PropertyID = '" & id & "'").Single()
        ' The owner's name is joined from first and last name with one space.
        Assert.Equal("Ann Lee", found("Owner's Name"))
        ' Both StateID columns survive, each under its table-qualified name, because a join
        ' holding the same column twice names them this way.
        Assert.Equal(60, found("tblState.StateID"))
        Assert.Equal(60, found("tblPropertyAddress.StateID"))
    End Sub

    <Fact>
    Public Sub SdeVersion_IsWrittenAndDeletedInTransactions()
        Dim assessment = Guid.NewGuid().ToString()
        ' Counts only this assessment's rows, since other tests write to the same table.
        Dim count = Function() TestDatabase.Run(db.DataFile, "SELECT * FROM tblSDEVersions WHERE AssessmentID = ?", assessment).Rows.Count

        ' True reports that the row was written.
        Assert.True(Utilities.addAssessmentToSDEVersionTable(Guid.NewGuid().ToString(), "p1", assessment, "3.0"))
        Assert.Equal(1, count())
        Utilities.deleteAssessmentFromSDEVersionTable(assessment)
        ' Deleting by assessment ID removes every version row for it.
        Assert.Equal(0, count())
    End Sub

End Class
