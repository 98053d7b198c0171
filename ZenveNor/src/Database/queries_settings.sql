-- Saved queries for settings, lookups, properties, custom fields, default values, the recent list and search.
-- Lists opened with CommandType.TableDirect are views; each starts with its ID 0 "Select One" entry where it has one.
CREATE VIEW qryGetAllStates AS SELECT StateID, StateAbb, State FROM tblState ORDER BY StateID;
CREATE VIEW qryGetAllStreetSuffixs AS SELECT StreetSuffixID, StreetSuffix FROM tblStreetSuffix ORDER BY StreetSuffixID;
CREATE VIEW qryGetAllStreetSuffixAbb AS SELECT StreetSuffixAbbID, StreetSuffixAbb, StreetSuffixID FROM tblStreetSuffixAbb ORDER BY StreetSuffixAbbID;
CREATE VIEW qryGetAllFirmZones AS SELECT FirmZoneID, FirmZone FROM tblFirmZone ORDER BY FirmZoneID;
CREATE VIEW qryGetAllFloodWayTypes AS SELECT FloodWayID, FloodWay FROM tblFloodWay ORDER BY FloodWayID;
CREATE VIEW qryGetSearchItems AS SELECT SearchItemID, DisplayMember, IsAssignment FROM tblSearchItems ORDER BY SearchItemID;

-- Database settings
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetDataBaseInfo', 'SELECT DataBaseID, DataBaseType, DataBaseName, ServerConnectionString FROM tblDatabaseInfo');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qrySetDataBaseType', 'INSERT INTO tblDatabaseInfo (DataBaseID, DataBaseType, DataBaseName) VALUES (@theID, @theType, @DataBaseName)');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryUpdateDataBaseType', 'UPDATE tblDatabaseInfo SET DataBaseType = @theType, DataBaseName = @DataBaseName WHERE DataBaseID = @theID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qrySetServerPath', 'UPDATE tblDatabaseInfo SET ServerConnectionString = @ServerConnectionString WHERE DataBaseID = @DataBaseID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qrySetServerInfo', 'INSERT INTO tblDatabaseInfo (DataBaseID, DataBaseType) VALUES (@DataBaseID, @DataBaseType)');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryDeleteServerInfo', 'DELETE FROM tblDatabaseInfo');

-- The five most recent assessments
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetLastFiveAssessments', 'SELECT AssessmentID, PropertyID, StreetAddress, StructureType, ZOrder FROM tblLastFiveAssesments ORDER BY ZOrder');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryAddLastFiveAssessments', 'INSERT INTO tblLastFiveAssesments (AssessmentID, PropertyID, StreetAddress, StructureType, ZOrder) VALUES (@AssessmentID, @PropertyID, @StreetAddress, @StructureType, @ZOrder)');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryDeleteFromLastFiveAssessments', 'DELETE FROM tblLastFiveAssesments WHERE AssessmentID = @AssessmentID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryDeleteLastFiveAssessments', 'DELETE FROM tblLastFiveAssesments');

-- Lookups
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetTheState', 'SELECT StateID, StateAbb, State FROM tblState WHERE StateID = @StateID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetState_Name', 'SELECT StateID, StateAbb, State FROM tblState WHERE State = @State');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetState_Abb', 'SELECT StateID, StateAbb, State FROM tblState WHERE StateAbb = REPLACE(@State, ''.'', '''')');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetLongLats', 'SELECT LongMax, LongMin, LatMax, LatMin FROM tblState WHERE StateID = @StateID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetCountyByStateID', 'SELECT CountyID, County FROM tblCounty WHERE StateID = @StateID OR CountyID = 0 OR StateID = 60 ORDER BY CountyID <> 0, County');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetCountyByID', 'SELECT CountyID, County, StateID FROM tblCounty WHERE CountyID = @CountyID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetCountyIDByStateIDandName', 'SELECT CountyID FROM tblCounty WHERE StateID = @theStateID AND County = @CountyName');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetCountyByName', 'SELECT CountyID, County, StateID FROM tblCounty WHERE County = @CountyName');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetCountyByNameAndState', 'SELECT tblCounty.CountyID, tblCounty.County, tblCounty.StateID FROM tblCounty INNER JOIN tblState ON tblState.StateID = tblCounty.StateID WHERE tblCounty.County = @theCounty AND tblState.State = @theState');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetAllCounties', 'SELECT CountyID, County, StateID FROM tblCounty ORDER BY CountyID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetStreetSuffix', 'SELECT StreetSuffixID, StreetSuffix FROM tblStreetSuffix WHERE StreetSuffixID = @StreetSuffixID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetStreetSuffix_Name', 'SELECT StreetSuffixID, StreetSuffix FROM tblStreetSuffix WHERE StreetSuffix = @StreetSuffix');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetStreetSuffixAbb', 'SELECT StreetSuffixAbbID, StreetSuffixAbb, StreetSuffixID FROM tblStreetSuffixAbb WHERE StreetSuffixAbbID = @StreetSuffixAbbID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetStreetSuffixAbbByAbb', 'SELECT StreetSuffixAbbID, StreetSuffixAbb, StreetSuffixID FROM tblStreetSuffixAbb WHERE StreetSuffixAbb = @TheAbb');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetZipCodeInfo', 'SELECT ZipCodeID, ZipCode, PostalName, State, County FROM tblZipCode WHERE ZipCode = @ZipCode');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetFirmZone', 'SELECT FirmZoneID, FirmZone FROM tblFirmZone WHERE FirmZoneID = @FirmZoneID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetFloodWayType', 'SELECT FloodWayID, FloodWay FROM tblFloodWay WHERE FloodWayID = @FloodWayID');

-- Properties
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetAllProperties', 'SELECT * FROM tblProperty');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetProperty', 'SELECT * FROM tblProperty WHERE PropertyID = @ThePropertyID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryAddProperty', 'INSERT INTO tblProperty (PropertyID, OriginalDataBaseID, StructureType, IsOverWritable, DateOfLastModification) VALUES (@PropertyID, @OriginalDatabaseID, @StructureType, @IsOverwriteable, @DateOfLastModification)');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryUpdateProperty', 'UPDATE tblProperty SET ResidenceTypeID = @ResidenceTypeID, StoriesID = @StoriesID, StructureUseID = @StructureUseID, QualityID = @QualityID, ParcelNumber = @ParcelNumber, LotNumber = @LotNumber, Subdivision = @Subdivision, YearOfConstruction = @YearOfConstruction, Longitude = @Longitude, Latitude = @Latitude, Datum = @Datum, StructureType = @StructureType, FloorElevation = @FloorElevation, ResidenceInformation = @ResidenceInformation, IsOverWritable = @IsOverWritable, DateOfLastModification = @DateOfLastModification WHERE PropertyID = @PropertyID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryDelProperty', 'DELETE FROM tblProperty WHERE PropertyID = @PropertyID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryUpdateLatLong', 'UPDATE tblProperty SET Latitude = @Latitude, Longitude = @Longitude WHERE PropertyID = @PropertyID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qrySetPropertyStructureType', 'UPDATE tblProperty SET StructureType = @StructureTpye WHERE PropertyID = @PropertyID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qrySetPropertyIsImport', 'UPDATE tblProperty SET IsImport = @IsImport WHERE PropertyID = @PropertyID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryAddPropertyAddress', 'INSERT INTO tblPropertyAddress (PropertyAddressID, PropertyID, FirstName, LastName, AddressLine1, AddressLine2, StreetSuffixID, CountyID, StateID, Zip, City, AddressPhone, CellPhone, SameChecked) VALUES (@PropertyAddressID, @PropertyID, @FirstName, @LastName, @AddressLine1, @AddressLine2, @StreetSuffixID, @CountyID, @StateID, @Zip, @City, @AddressPhone, @CellPhone, @SameChecked)');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryUpdatePropertyAddress', 'UPDATE tblPropertyAddress SET AddressLine1 = @AddressLine1, AddressLine2 = @AddressLine2, StreetSuffixID = @StreetSuffixID, StateID = @StateID, CountyID = @CountyID, Zip = @Zip, FirstName = @FirstName, LastName = @LastName, City = @City, AddressPhone = @AddressPhone, CellPhone = @CellPhone WHERE PropertyAddressID = @PropertyAddressID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetPropertyAddress_PropertyID', 'SELECT * FROM tblPropertyAddress WHERE PropertyID = @ThePropertyID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetBldgAddress', 'SELECT * FROM tblPropertyAddress WHERE PropertyAddressID = @ThePropertyAddressID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryAddOwnerAddress', 'INSERT INTO tblOwnerAddress (OwnerAddressID, PropertyID, FirstName, LastName, AddressLine1, AddressLine2, StreetSuffixID, CountyID, StateID, Zip, City, AddressPhone, CareOf, SameChecked) VALUES (@OwnerAddressID, @PropertyID, @FirstName, @LastName, @AddressLine1, @AddressLine2, @StreetSuffixID, @CountyID, @StateID, @Zip, @City, @AddressPhone, @CareOf, @SameChecked)');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryUpdateOwnerAddress', 'UPDATE tblOwnerAddress SET AddressLine1 = @AddressLine1, AddressLine2 = @AddressLine2, StreetSuffixID = @StreetSuffixID, StateID = @StateID, CountyID = @CountyID, Zip = @Zip, FirstName = @FirstName, LastName = @LastName, City = @City, CareOf = @CareOf, AddressPhone = @AddressPhone, SameChecked = @SameChecked WHERE OwnerAddressID = @OwnerAddressID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetOwnerAddress_PropertyID', 'SELECT * FROM tblOwnerAddress WHERE PropertyID = @ThePropertyID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryAddNFIPInfo', 'INSERT INTO tblNFIPInfo (NFIPInfoID, PropertyID, FloodWayID, FirmZoneID, FirmPanelNumber, FirmPanelDate, BaseFloodElevation, Suffix, CommunityName, CommunityID) VALUES (@NFIPInfoID, @PropertyID, @FloodWayID, @FirmZoneID, @FirmPanelNumber, @FirmPanelDate, @BaseFloodElevation, @Suffix, @CommunityName, @CommunityID)');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryUpdateNFIPInfo', 'UPDATE tblNFIPInfo SET FirmPanelNumber = @FirmPanelNumber, FirmPanelDate = @FirmPanelDate, BaseFloodElevation = @BaseFloodElevation, Suffix = @Suffix, FloodWayID = @FloodWayID, CommunityName = @CommunityName, CommunityID = @CommunityID, FirmZoneID = @FirmZoneID WHERE NFIPInfoID = @NFIPInfoID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetNFIPInfo_PropertyID', 'SELECT * FROM tblNFIPInfo WHERE PropertyID = @PropertyID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryAddAdjustments', 'INSERT INTO tblAdjustments (AdjustmentsID, PropertyID, FoundationID, RoofingID, SuperStructureID, HVACID, ConveyanceID, SprinklerID, ExteriorFinishID, StoryID) VALUES (@AdjustmentID, @PropertyID, @FoundationID, @RoofingID, @SuperStructureID, @HVACID, @ConveyanceID, @SprinklerID, @ExteriorFinishID, @StoryID)');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryUpdAdjustments', 'UPDATE tblAdjustments SET FoundationID = @FoundationID, RoofingID = @RoofingID, HVACID = @HVACID, SuperStructureID = @SuperStructureID, ConveyanceID = @ConveyanceID, SprinklerID = @SprinklerID, ExteriorFinishID = @ExteriorFinishID, StoryID = @StoryID WHERE PropertyID = @PropertyID AND AdjustmentsID = @AdjustmentsID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetAllAdjustmentsByPropertyID', 'SELECT * FROM tblAdjustments WHERE PropertyID = @PropertyID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetPropertyOverrideForProperty', 'SELECT * FROM tblPropertyOverride WHERE PropertyID = @PropertyID ORDER BY DateStamp');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetPropertyOverrideForPropertyAndField', 'SELECT * FROM tblPropertyOverride WHERE PropertyID = @PropertyID AND PropertyFieldID = @PropertyFieldID ORDER BY DateStamp');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryAddPropertyOverride', 'INSERT INTO tblPropertyOverride (PropertyOverrideID, PropertyID, PropertyFieldID, OriginalValue, NewValue, TheUser, DateStamp) VALUES (@PropertyOverrideID, @PropertyID, @PropertyFieldID, @OriginalValue, @NewValue, @TheUser, @DateStamp)');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryUpdatePropertyOverride', 'UPDATE tblPropertyOverride SET PropertyID = @PropertyID, PropertyFieldID = @PropertyFieldID, OriginalValue = @OriginalValue, NewValue = @NewValue, TheUser = @TheUser, DateStamp = @DateStamp WHERE PropertyOverrideID = @PropertyOverrideID');

-- Custom fields and their values
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetAllCustomFields', 'SELECT CustomFieldID, CustomField, OriginalDatabaseID, isUnique, IsDefault, DateOfLastMod FROM tblCustomField ORDER BY CustomField');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetAutomaticCustomFields', 'SELECT CustomFieldID, CustomField, OriginalDatabaseID, isUnique, IsDefault, DateOfLastMod FROM tblCustomField WHERE IsDefault = 1 ORDER BY CustomField');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetCustomField', 'SELECT CustomFieldID, CustomField, OriginalDatabaseID, isUnique, IsDefault, DateOfLastMod FROM tblCustomField WHERE CustomFieldID = @CustomFieldID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetCustomField_Name', 'SELECT CustomFieldID, CustomField, OriginalDatabaseID, isUnique, IsDefault, DateOfLastMod FROM tblCustomField WHERE CustomField = @CustomField');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryAddCustomField', 'INSERT INTO tblCustomField (CustomFieldID, CustomField, OriginalDatabaseID, IsDefault, isUnique, DateOfLastMod) VALUES (@CustomFieldID, @CustomField, @OriginalDatabaseID, @IsDefault, @IsUnique, @DateOfLastMod)');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryUpdateCustomField', 'UPDATE tblCustomField SET CustomField = @CustomField, IsDefault = @IsDefault, isUnique = @IsUnique, DateOfLastMod = @DateOfLastMod WHERE CustomFieldID = @CustomFieldID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryDeleteCustomField', 'DELETE FROM tblCustomField WHERE CustomFieldID = @CustomFieldID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryAddCustomFieldForProperty', 'INSERT INTO tblProperty_CustomField (PropertyID, CustomFieldID, TheValue) VALUES (@PropertyID, @CustomFieldID, @TheValue)');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryUpdateCustomFieldValues', 'UPDATE tblProperty_CustomField SET TheValue = @TheValue WHERE CustomFieldID = @CustomFieldID AND PropertyID = @PropertyID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryDeleteCustomFieldForProperty', 'DELETE FROM tblProperty_CustomField WHERE PropertyID = @PropertyID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetCustomFields_Property', 'SELECT tblCustomField.CustomFieldID, CustomField, isUnique, IsDefault, TheValue, DateOfLastMod, OriginalDatabaseID FROM tblProperty_CustomField INNER JOIN tblCustomField ON tblCustomField.CustomFieldID = tblProperty_CustomField.CustomFieldID WHERE tblProperty_CustomField.PropertyID = @PropertyID ORDER BY CustomField');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryAddCustomFieldForAssessment', 'INSERT INTO tblAssessment_CustomField (AssessmentID, CustomFieldID, TheValue) VALUES (@AssessmentID, @CustomFieldID, @TheValue)');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryDeleteCustomFieldForAssessment', 'DELETE FROM tblAssessment_CustomField WHERE AssessmentID = @AssessmentID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetCustomFields_Assessment', 'SELECT tblCustomField.CustomFieldID, CustomField, isUnique, IsDefault, TheValue FROM tblAssessment_CustomField INNER JOIN tblCustomField ON tblCustomField.CustomFieldID = tblAssessment_CustomField.CustomFieldID WHERE tblAssessment_CustomField.AssessmentID = @AssessmentID ORDER BY CustomField');

-- Default values (one row)
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetAllDefaultValues', 'SELECT * FROM tblDefaultValues');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetAllPropertyDefaultValues', 'SELECT * FROM tblDefaultValues');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryAddDefaultValues', 'INSERT INTO tblDefaultValues (City, State, County, Zip, NFIPCommunityID, NFIPCommunityName, Datum, YearOfConstruction, DateDamagedOccurred, CauseOfDamage, DurationOfFlood, DurationOfFloodUnit, RegulatoryFloodway, InspectedBy, InspectedPhone, DateOfInspection, FirmPanelNumber, Suffix, DateOfFirmPanel, FirmZone, BFE, CommunityUse, LocalMultiplier) VALUES (@City, @State, @County, @Zip, @NFIPCommunityID, @NFIPCommunityName, @Datum, @YearOfConstruction, @DateDamagedOccurred, @CauseOfDamage, @DurationOfFlood, @DurationOfFloodUnit, @RegulatoryFloodway, @InspectedBy, @InspectedPhone, @DateOfInspection, @FirmPanelNumber, @Suffix, @DateOfFirmPanel, @FirmZone, @BFE, @CommunityUse, @LocalMultiplier)');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryUpdateDefaultValues', 'UPDATE tblDefaultValues SET City = @City, State = @State, County = @County, Zip = @Zip, NFIPCommunityID = @NFIPCommunityID, NFIPCommunityName = @NFIPCommunityName, Datum = @Datum, YearOfConstruction = @YearOfConstruction, DateDamagedOccurred = @DateDamagedOccurred, CauseOfDamage = @CauseOfDamage, DurationOfFlood = @DurationOfFlood, DurationOfFloodUnit = @DurationOfFloodUnit, RegulatoryFloodway = @RegulatoryFloodway, InspectedBy = @InspectedBy, InspectedPhone = @InspectedPhone, DateOfInspection = @DateOfInspection, FirmPanelNumber = @FirmPanelNumber, Suffix = @Suffix, DateOfFirmPanel = @DateOfFirmPanel, FirmZone = @FirmZone, BFE = @BFE, CommunityUse = @CommunityUse, LocalMultiplier = @LocalMultiplier');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryDelDefaultValues', 'DELETE FROM tblDefaultValues');

-- Search items; DataMember is the WHERE fragment the search appends its text to
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetWherePart', 'SELECT DataMember FROM tblSearchItems WHERE SearchItemID = @searchID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetSearchItem_Name', 'SELECT SearchItemID, DisplayMember, IsAssignment, DataMember FROM tblSearchItems WHERE DisplayMember = @Name');
