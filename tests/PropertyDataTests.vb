Imports BELMETEC.CALMEVIO.BELMETEC
Imports Xunit

''' <summary>Properties, custom fields, default values and search through 001's classes on the built database.</summary>
<Collection("Database")>
Public Class PropertyDataTests
    Implements IClassFixture(Of TestDatabase)

    ''' <summary>
    ''' Used to check the tables directly with SQL.
    ''' </summary>
    Private ReadOnly db As TestDatabase

    Public Sub New(ByVal db As TestDatabase)
        Me.db = db
    End Sub

    ''' <summary>A property in Mobile, Alabama with its address, owner and NFIP info, as AddBasePropertyInfo writes them.</summary>
    Private Shared Function AddProperty(ByVal city As String) As String
        ' A fresh GUID keeps each added property apart from rows other tests leave behind.
        Dim p As New TheProperty() With {.ThePropertyID = Guid.NewGuid().ToString(), .OriginalDataBaseID = "test", .StructureType = "Residential"}
        ThePropertyDB.AddProperty(p)
        ' Set after AddProperty and written with updProperty, so the reads below go through the
        ' update path.
        p.ResidenceTypeID = 1 : p.QualityID = 2 : p.YearOfConstruction = "1978" : p.ParcelNumber = "P-7"
        ThePropertyDB.updProperty(p)
        ' Starts with raw suffix, county and state IDs that the lookups below replace.
        Dim a As New ThePropertyAddress() With {.ThePropertyAddressID = Guid.NewGuid().ToString(), .ThePropertyID = p.ThePropertyID, .FirstName = "Ann", .LastName = "Lee",
            .AddressLine1 = "12", .AddressLine2 = "Oak", .StreetSuffixID = 203, .CountyID = 3252, .StateID = 60, .Zip = "36602", .City = city}
        ThePropertyAddressDB.AddPropertyAddress(a)
        ' Looked up by a lower-case name; the test reads the suffix back as Avenue.
        a.StreetSuffixID = StreetSuffix.getStreetSuffix_Name("avenue").StreetSuffixID
        ' An abbreviation with dots, which the test expects to resolve to Alabama.
        a.StateID = State.getState_Abb("A.L.")
        a.CountyID = County.getCountyByCountyNameAndState("Mobile", "Alabama").CountyID
        ThePropertyAddressDB.UpdatePropertyAddress(a)
        ' The owner address keeps its raw IDs; the test reads CountyID 3252 back unchanged.
        OwnerAddressDB.AddOwnerAddress(New OwnerAddress() With {.OwnerAddressID = Guid.NewGuid().ToString(), .ThePropertyID = p.ThePropertyID, .FirstName = "Ann", .LastName = "Lee",
            .AddressLine1 = "9", .AddressLine2 = "Elm", .StreetSuffixID = 203, .CountyID = 3252, .StateID = 60, .Zip = "36602", .City = city, .CareOf = "Bo"})
        Dim n As New NFIPInfo() With {.NFIPInfoID = Guid.NewGuid().ToString(), .PropertyID = p.ThePropertyID, .FirmPanelNumber = "0105C", .CommunityName = city, .CommunityNameID = "015007"}
        ' Added first, then updated with zone, floodway and elevation, so both writes are used.
        NFIPInfoDB.AddNFIPInfo(n)
        n.FirmZoneID = 7 : n.FloodWayID = 1 : n.BaseFloodElevation = "12.5"
        NFIPInfoDB.UpdateNFIPInfo(n)
        Return p.ThePropertyID
    End Function

    <Fact>
    Public Sub Property_WithAddressOwnerAndNfip_IsSavedUpdatedAndDeleted()
        Dim id = AddProperty("Mobile")
        Dim p = ThePropertyDB.getTheProperty(id)
        Assert.Equal(2, p.QualityID)
        Assert.Equal("1978", p.YearOfConstruction)
        Dim a = ThePropertyAddress.getPropertyAddress_PropertyID(id)
        Assert.Equal("Avenue", StreetSuffix.getStreetSuffix(a.StreetSuffixID).StreetSuffix)
        Assert.Equal("Alabama", State.getState(a.StateID).State)
        Assert.Equal("Mobile", County.getCounty(a.CountyID).County)
        Dim o = OwnerAddress.getOwnerAddress_PropertyID(id)
        Assert.Equal("Bo", o.CareOf)
        Assert.Equal(3252, o.CountyID)
        Dim n = NFIPInfo.getNFIPInfoByPropertyID(id)
        ' Zone 7 and floodway 1 set in AddProperty read back as A1-A30 and Yes.
        Assert.Equal("A1-A30", FirmZoneDB.getFirmZone(n.FirmZoneID).FirmZone)
        Assert.Equal("Yes", FloodWayTypeDB.getFloodWayType(n.FloodWayID).FloodWay)
        Assert.Equal("015007", n.CommunityNameID)

        ' qryDelProperty alone removes the property's rows in the other tables
        ThePropertyDB.deleteProperty(id)
        ' Each table is checked by the property's ID after the single delete call.
        For Each t In {"tblProperty", "tblPropertyAddress", "tblOwnerAddress", "tblNFIPInfo"}
            Assert.Equal(0, TestDatabase.Run(db.DataFile, "SELECT * FROM " & t & " WHERE PropertyID = ?", id).Rows.Count)
        Next
    End Sub

    <Fact>
    Public Sub CustomFieldAndDefaultValues_AreSavedAndRead()
        Dim id = AddProperty("Mobile")
        ' A new GUID as both ID and name suffix keeps names unique when the tests rerun on the
        ' same database.
        Dim cf = Guid.NewGuid().ToString()
        CustomField.AddCustomField(cf, "Permit " & cf, "test", True, False)
        ' Looked up in upper case, so the name lookup must ignore case.
        Dim field = CustomField.GetCustomFieldByName("PERMIT " & cf)
        Assert.Equal(cf, field.CustomFieldID)
        ' The fourth argument to AddCustomField comes back as IsDefault.
        Assert.True(field.IsDefault)
        field.theValue = "A-1"
        CustomFieldDB.AddCustomFieldForProperty(field, id)
        field.theValue = "B-2"
        ' The value is first inserted for the property, then updated; the read must see B-2.
        CustomFieldDB.updCustomFieldValues(field, id)
        Assert.Equal("B-2", CustomField.GetCustomFieldsForProperty(id).item(0).theValue)

        ' Clearing first makes item(0) below the row just added.
        DefaultValues.deleteDefaultValues()
        DefaultValues.AddDefaultValues(New DefaultValues() With {.City = "Mobile", .StateID = 1, .CountyID = 4, .BFE = 12.5, .LocalMultiplier = "1.1"})
        Dim d = DefaultValues.getAllDefaultValues().item(0)
        d.City = "Prattville"
        DefaultValues.updDefaultValues(d)
        ' Read again after the update so the checks see stored values, not the edited object.
        d = DefaultValues.getAllDefaultValues().item(0)
        Assert.Equal("Prattville", d.City)
        ' Fields the update did not touch keep their values.
        Assert.Equal(4, d.CountyID)
        Assert.Equal(12.5, d.BFE)
        Assert.Equal("1.1", d.LocalMultiplier)
    End Sub

    <Fact>
    Public Sub SearchByField_FindsTheProperty()
        Dim id = AddProperty("Fairhope")
        Dim item = SearchItems.getSearchItem_Name("city")
        ' as frmSearchResults builds the WHERE from the item's DataMember
        Dim where = SearchItems.getWherePart(item.SearchItemID).Replace("WHERE", "") & "fairh%' AND StructureType = 'Residential'"
        ' Other properties may match too, so the result is narrowed to this ID.
        Dim found = Utilities.getSearchByWhere(where, "Active", "", "").Tables(0)
        Assert.Equal(id, found.Select("PropertyID = '" & id & "'").Single()("PropertyID"))
        ' Item 8's where part completed with 1978, the year AddProperty stored, must also return
        ' the property.
        where = SearchItems.getWherePart(8).Replace("WHERE", "") & "1978"
        Assert.Contains(Utilities.getSearchByWhere(where, "Active", "", "").Tables(0).Rows.Cast(Of DataRow), Function(r) r("PropertyID").Equals(id))
    End Sub

End Class
