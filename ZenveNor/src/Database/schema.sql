-- Tables of dbSubstantialDamageEstimator.mdb (the local database; the "server" database is a copy of the same file).
CREATE TABLE MSysQueries (Name TEXT PRIMARY KEY COLLATE NOCASE, SQL TEXT NOT NULL);

-- Settings and housekeeping
CREATE TABLE tblDatabaseInfo (DataBaseID TEXT COLLATE NOCASE PRIMARY KEY, DataBaseType TEXT COLLATE NOCASE, DataBaseName TEXT COLLATE NOCASE, ServerConnectionString TEXT COLLATE NOCASE);
CREATE TABLE tblDefaultValues (City TEXT COLLATE NOCASE, State INT, County INT, Zip TEXT COLLATE NOCASE, NFIPCommunityID TEXT COLLATE NOCASE, NFIPCommunityName TEXT COLLATE NOCASE,
  Datum TEXT COLLATE NOCASE, YearOfConstruction TEXT COLLATE NOCASE, DateDamagedOccurred TEXT COLLATE NOCASE, CauseOfDamage TEXT COLLATE NOCASE, DurationOfFlood TEXT COLLATE NOCASE,
  DurationOfFloodUnit TEXT COLLATE NOCASE, RegulatoryFloodway TEXT COLLATE NOCASE, LocalMultiplier TEXT COLLATE NOCASE, InspectedBy TEXT COLLATE NOCASE, InspectedPhone TEXT COLLATE NOCASE,
  DateOfInspection TEXT COLLATE NOCASE, FirmPanelNumber TEXT COLLATE NOCASE, Suffix TEXT COLLATE NOCASE, DateOfFirmPanel TEXT COLLATE NOCASE, FirmZone TEXT COLLATE NOCASE, BFE DOUBLE,
  CommunityUse TEXT COLLATE NOCASE);
CREATE TABLE tblLastFiveAssesments (AssessmentID TEXT COLLATE NOCASE, PropertyID TEXT COLLATE NOCASE, StreetAddress TEXT COLLATE NOCASE, StructureType TEXT COLLATE NOCASE, ZOrder INT);
CREATE TABLE tblSDEVersions (VersionID TEXT COLLATE NOCASE PRIMARY KEY, PropertyID TEXT COLLATE NOCASE, AssessmentID TEXT COLLATE NOCASE, SDEVersion TEXT COLLATE NOCASE);

-- Property data, keyed by PropertyID; children go with their property
CREATE TABLE tblProperty (PropertyID TEXT COLLATE NOCASE PRIMARY KEY, OriginalDataBaseID TEXT COLLATE NOCASE, ResidenceTypeID INT, StoriesID INT, StructureUseID INT, QualityID INT,
  ParcelNumber TEXT COLLATE NOCASE, LotNumber TEXT COLLATE NOCASE, Subdivision TEXT COLLATE NOCASE, YearOfConstruction TEXT COLLATE NOCASE, Longitude TEXT COLLATE NOCASE,
  Latitude TEXT COLLATE NOCASE, Datum TEXT COLLATE NOCASE, StructureType TEXT COLLATE NOCASE, FloorElevation TEXT COLLATE NOCASE, ResidenceInformation TEXT COLLATE NOCASE,
  IsOverWritable BIT, DateOfLastModification DATETIME, IsImport BIT);
CREATE TABLE tblPropertyAddress (PropertyAddressID TEXT COLLATE NOCASE PRIMARY KEY, PropertyID TEXT COLLATE NOCASE REFERENCES tblProperty ON DELETE CASCADE,
  FirstName TEXT COLLATE NOCASE, LastName TEXT COLLATE NOCASE, AddressLine1 TEXT COLLATE NOCASE, AddressLine2 TEXT COLLATE NOCASE, StreetSuffixID INT DEFAULT 203,
  CountyID INT DEFAULT 3252, StateID INT DEFAULT 60, Zip TEXT COLLATE NOCASE, City TEXT COLLATE NOCASE, AddressPhone TEXT COLLATE NOCASE, CellPhone TEXT COLLATE NOCASE, SameChecked BIT);
CREATE TABLE tblOwnerAddress (OwnerAddressID TEXT COLLATE NOCASE PRIMARY KEY, PropertyID TEXT COLLATE NOCASE REFERENCES tblProperty ON DELETE CASCADE,
  FirstName TEXT COLLATE NOCASE, LastName TEXT COLLATE NOCASE, AddressLine1 TEXT COLLATE NOCASE, AddressLine2 TEXT COLLATE NOCASE, StreetSuffixID INT DEFAULT 203,
  CountyID INT DEFAULT 3252, StateID INT DEFAULT 60, Zip TEXT COLLATE NOCASE, City TEXT COLLATE NOCASE, AddressPhone TEXT COLLATE NOCASE, CareOf TEXT COLLATE NOCASE, SameChecked BIT);
CREATE TABLE tblNFIPInfo (NFIPInfoID TEXT COLLATE NOCASE PRIMARY KEY, PropertyID TEXT COLLATE NOCASE REFERENCES tblProperty ON DELETE CASCADE, FloodWayID INT, FirmZoneID INT,
  FirmPanelNumber TEXT COLLATE NOCASE, FirmPanelDate TEXT COLLATE NOCASE, BaseFloodElevation TEXT COLLATE NOCASE, Suffix TEXT COLLATE NOCASE, CommunityID TEXT COLLATE NOCASE,
  CommunityName TEXT COLLATE NOCASE);
CREATE TABLE tblAdjustments (AdjustmentsID TEXT COLLATE NOCASE PRIMARY KEY, PropertyID TEXT COLLATE NOCASE REFERENCES tblProperty ON DELETE CASCADE, FoundationID INT, RoofingID INT,
  SuperStructureID INT, HVACID INT, ConveyanceID INT, SprinklerID INT, ExteriorFinishID INT, StoryID INT);
CREATE TABLE tblCustomField (CustomFieldID TEXT COLLATE NOCASE PRIMARY KEY, CustomField TEXT COLLATE NOCASE, OriginalDatabaseID TEXT COLLATE NOCASE, IsDefault BIT, isUnique BIT,
  DateOfLastMod DATETIME);
CREATE TABLE tblProperty_CustomField (PropertyID TEXT COLLATE NOCASE REFERENCES tblProperty ON DELETE CASCADE, CustomFieldID TEXT COLLATE NOCASE, TheValue TEXT COLLATE NOCASE);
CREATE TABLE tblPropertyOverride (PropertyOverrideID TEXT COLLATE NOCASE PRIMARY KEY, PropertyID TEXT COLLATE NOCASE REFERENCES tblProperty ON DELETE CASCADE, PropertyFieldID INT,
  OriginalValue TEXT COLLATE NOCASE, NewValue TEXT COLLATE NOCASE, TheUser TEXT COLLATE NOCASE, DateStamp DATETIME);

-- Assessment data, keyed by AssessmentID; children go with their assessment
CREATE TABLE tblAssessment (AssessmentID TEXT COLLATE NOCASE PRIMARY KEY, PropertyID TEXT COLLATE NOCASE REFERENCES tblProperty ON DELETE CASCADE, DateOfAssessment TEXT COLLATE NOCASE,
  LocalMultiplier TEXT COLLATE NOCASE, CommunityUse TEXT COLLATE NOCASE, BaseCostPerSqFt DOUBLE, DateOfLastModification DATETIME, AssessmentDepreciation DOUBLE DEFAULT 0, DamageTypeID INT,
  DepthOfFloodAboveFloor TEXT COLLATE NOCASE, DepthOfFlood TEXT COLLATE NOCASE, DurationOfFlood TEXT COLLATE NOCASE, UnitMeasureOfTime TEXT COLLATE NOCASE, OtherDamage TEXT COLLATE NOCASE,
  DateOfDamage TEXT COLLATE NOCASE, IsComplete BIT, RepairRecon TEXT COLLATE NOCASE, PreExistingImprovements TEXT COLLATE NOCASE, IsPreview BIT);
CREATE TABLE tblAssessmentPreview (AssessmentPreviewID TEXT COLLATE NOCASE PRIMARY KEY, AssessmentID TEXT COLLATE NOCASE REFERENCES tblAssessment ON DELETE CASCADE,
  InspectorName TEXT COLLATE NOCASE, InspectorPhone TEXT COLLATE NOCASE, InspectionDate TEXT COLLATE NOCASE, CauseOfDamage TEXT COLLATE NOCASE, DateOfDamage TEXT COLLATE NOCASE,
  FloodDepth TEXT COLLATE NOCASE, Duration TEXT COLLATE NOCASE, TaxValue TEXT COLLATE NOCASE, CommunityValue TEXT COLLATE NOCASE, ContractorValue TEXT COLLATE NOCASE,
  AppraisalValue TEXT COLLATE NOCASE, ComputedValue TEXT COLLATE NOCASE, ComputedDamage TEXT COLLATE NOCASE, PercentDamaged TEXT COLLATE NOCASE, ValueDetermination TEXT COLLATE NOCASE,
  CostDetermination TEXT COLLATE NOCASE, ModDate TEXT COLLATE NOCASE, RepairRecontstruction TEXT COLLATE NOCASE, ReplacementCost TEXT COLLATE NOCASE);
CREATE TABLE tblAssessment_Damage (AssessmentID TEXT COLLATE NOCASE REFERENCES tblAssessment ON DELETE CASCADE, DamageID INT, PercentDamage DOUBLE);
CREATE TABLE tblAssessment_Refinement (AssessmentID TEXT COLLATE NOCASE REFERENCES tblAssessment ON DELETE CASCADE, RefinementID INT, Quantity DOUBLE, UnitCost DOUBLE);
CREATE TABLE tblAssessment_CustomField (AssessmentID TEXT COLLATE NOCASE REFERENCES tblAssessment ON DELETE CASCADE, CustomFieldID TEXT COLLATE NOCASE, TheValue TEXT COLLATE NOCASE);
CREATE TABLE tblAdditionalAdjustments (AdditionalAdjustmentID TEXT COLLATE NOCASE PRIMARY KEY, AssessmentID TEXT COLLATE NOCASE REFERENCES tblAssessment ON DELETE CASCADE,
  AddRefine1Name TEXT COLLATE NOCASE, AddRefine1Qty DOUBLE, AddRefine1UnitCost DOUBLE, AddRefine2Name TEXT COLLATE NOCASE, AddRefine2Qty DOUBLE, AddRefine2UnitCost DOUBLE,
  AddRefine3Name TEXT COLLATE NOCASE, AddRefine3Qty DOUBLE, AddRefine3UnitCost DOUBLE, LumpSumRefine1Name TEXT COLLATE NOCASE, LumpSumRefine1Value DOUBLE,
  LumpSumRefine2Name TEXT COLLATE NOCASE, LumpSumRefine2Value DOUBLE);
CREATE TABLE tblDepreciation (DepreciationID TEXT COLLATE NOCASE PRIMARY KEY, AssessmentID TEXT COLLATE NOCASE REFERENCES tblAssessment ON DELETE CASCADE, DepreciationValueID INT,
  ReferenceDocument TEXT COLLATE NOCASE, PublicationDate TEXT COLLATE NOCASE, Explanation TEXT COLLATE NOCASE, DepreciationValue DOUBLE);
CREATE TABLE tblInspector (InspectorID TEXT COLLATE NOCASE PRIMARY KEY, AssessmentID TEXT COLLATE NOCASE REFERENCES tblAssessment ON DELETE CASCADE, InspectorName TEXT COLLATE NOCASE,
  InspectorPhone TEXT COLLATE NOCASE);
CREATE TABLE tblOutputSummary (OutputSummaryID TEXT COLLATE NOCASE PRIMARY KEY, AssessmentID TEXT COLLATE NOCASE REFERENCES tblAssessment ON DELETE CASCADE,
  ProfessionalAppraisal DOUBLE, ContractorEstimate DOUBLE, CommunityEstimate DOUBLE, TaxAssessment DOUBLE, FactorAdjustment DOUBLE, PreExistingImprovements DOUBLE, PercentDamaged DOUBLE,
  ValueOfBuildingID INT, CostOfRepairsID INT, ComputedDamages DOUBLE, ComputedActualCashValue DOUBLE, ReplacementCost DOUBLE);
CREATE TABLE tblAssessmentOverride (AssessmentOverrideID TEXT COLLATE NOCASE PRIMARY KEY, AssessmentID TEXT COLLATE NOCASE REFERENCES tblAssessment ON DELETE CASCADE, PropertyFieldID INT,
  OriginalValue TEXT COLLATE NOCASE, NewValue TEXT COLLATE NOCASE, theUser TEXT COLLATE NOCASE, DateStamp DATETIME);
CREATE TABLE tblAttachment (AttachmentID TEXT COLLATE NOCASE PRIMARY KEY, AssessmentID TEXT COLLATE NOCASE REFERENCES tblAssessment ON DELETE CASCADE, Description TEXT COLLATE NOCASE,
  thePath TEXT COLLATE NOCASE, theType BIT, DisplayDefault BIT);

-- Square footage and its shapes, once for the property and once for each assessment
CREATE TABLE tblSquareFoot_Property (SquareFootID TEXT COLLATE NOCASE PRIMARY KEY, PropertyID TEXT COLLATE NOCASE REFERENCES tblProperty ON DELETE CASCADE, TotalSquareFoot TEXT COLLATE NOCASE);
CREATE TABLE tblSquareFoot_Assessment (SquareFootID TEXT COLLATE NOCASE PRIMARY KEY, AssessmentID TEXT COLLATE NOCASE REFERENCES tblAssessment ON DELETE CASCADE, TotalSquareFoot TEXT COLLATE NOCASE);
CREATE TABLE tblSquareShape_Property (SquareShapeID TEXT COLLATE NOCASE PRIMARY KEY, SquareFootID TEXT COLLATE NOCASE REFERENCES tblSquareFoot_Property ON DELETE CASCADE,
  Length DOUBLE, Width DOUBLE, Stories DOUBLE, Description TEXT COLLATE NOCASE);
CREATE TABLE tblSquareShape_Assessment (SquareShapeID TEXT COLLATE NOCASE PRIMARY KEY, SquareFootID TEXT COLLATE NOCASE REFERENCES tblSquareFoot_Assessment ON DELETE CASCADE,
  Length DOUBLE, Width DOUBLE, Stories DOUBLE, Description TEXT COLLATE NOCASE);
CREATE TABLE tblLShape_Property (LShapeID TEXT COLLATE NOCASE PRIMARY KEY, SquareFootID TEXT COLLATE NOCASE REFERENCES tblSquareFoot_Property ON DELETE CASCADE,
  LengthA DOUBLE, LengthB DOUBLE, LengthC DOUBLE, WidthA DOUBLE, WidthB DOUBLE, WidthC DOUBLE, StoriesA DOUBLE, StoriesB DOUBLE, DescriptionA TEXT COLLATE NOCASE, DescriptionB TEXT COLLATE NOCASE);
CREATE TABLE tblLShape_Assessment (LShapeID TEXT COLLATE NOCASE PRIMARY KEY, SquareFootID TEXT COLLATE NOCASE REFERENCES tblSquareFoot_Assessment ON DELETE CASCADE,
  LengthA DOUBLE, LengthB DOUBLE, LengthC DOUBLE, WidthA DOUBLE, WidthB DOUBLE, WidthC DOUBLE, StoriesA DOUBLE, StoriesB DOUBLE, DescriptionA TEXT COLLATE NOCASE, DescriptionB TEXT COLLATE NOCASE);
CREATE TABLE tblTShape_Property (TShapeID TEXT COLLATE NOCASE PRIMARY KEY, SquareFootID TEXT COLLATE NOCASE REFERENCES tblSquareFoot_Property ON DELETE CASCADE,
  LengthA DOUBLE, LengthB DOUBLE, LengthC DOUBLE, LengthD DOUBLE, WidthA DOUBLE, WidthB DOUBLE, WidthC DOUBLE, WidthD DOUBLE, StoriesA DOUBLE, StoriesB DOUBLE, StoriesC DOUBLE,
  DescriptionA TEXT COLLATE NOCASE, DescriptionB TEXT COLLATE NOCASE, DescriptionC TEXT COLLATE NOCASE);
CREATE TABLE tblTShape_Assessment (TShapeID TEXT COLLATE NOCASE PRIMARY KEY, SquareFootID TEXT COLLATE NOCASE REFERENCES tblSquareFoot_Assessment ON DELETE CASCADE,
  LengthA DOUBLE, LengthB DOUBLE, LengthC DOUBLE, LengthD DOUBLE, WidthA DOUBLE, WidthB DOUBLE, WidthC DOUBLE, WidthD DOUBLE, StoriesA DOUBLE, StoriesB DOUBLE, StoriesC DOUBLE,
  DescriptionA TEXT COLLATE NOCASE, DescriptionB TEXT COLLATE NOCASE, DescriptionC TEXT COLLATE NOCASE);
CREATE TABLE tblUShape_Property (UShapeID TEXT COLLATE NOCASE PRIMARY KEY, SquareFootID TEXT COLLATE NOCASE REFERENCES tblSquareFoot_Property ON DELETE CASCADE,
  LengthA DOUBLE, LengthB DOUBLE, LengthC DOUBLE, LengthD DOUBLE, WidthA DOUBLE, WidthB DOUBLE, WidthC DOUBLE, WidthD DOUBLE, StoriesA DOUBLE, StoriesB DOUBLE, StoriesC DOUBLE,
  DescriptionA TEXT COLLATE NOCASE, DescriptionB TEXT COLLATE NOCASE, DescriptionC TEXT COLLATE NOCASE, InnerTriLength DOUBLE, InnerTriWidth DOUBLE, InnerTriStories DOUBLE);
CREATE TABLE tblUShape_Assessment (UShapeID TEXT COLLATE NOCASE PRIMARY KEY, SquareFootID TEXT COLLATE NOCASE REFERENCES tblSquareFoot_Assessment ON DELETE CASCADE,
  LengthA DOUBLE, LengthB DOUBLE, LengthC DOUBLE, LengthD DOUBLE, WidthA DOUBLE, WidthB DOUBLE, WidthC DOUBLE, WidthD DOUBLE, StoriesA DOUBLE, StoriesB DOUBLE, StoriesC DOUBLE,
  DescriptionA TEXT COLLATE NOCASE, DescriptionB TEXT COLLATE NOCASE, DescriptionC TEXT COLLATE NOCASE, InnerTriLength DOUBLE, InnerTriWidth DOUBLE, InnerTriStories DOUBLE);
CREATE TABLE tblNoShape_Property (NoShapeID TEXT COLLATE NOCASE PRIMARY KEY, SquareFootID TEXT COLLATE NOCASE REFERENCES tblSquareFoot_Property ON DELETE CASCADE,
  TotalSqFt DOUBLE, Stories DOUBLE, Description TEXT COLLATE NOCASE);
CREATE TABLE tblNoShape_Assessment (NoShapeID TEXT COLLATE NOCASE PRIMARY KEY, SquareFootID TEXT COLLATE NOCASE REFERENCES tblSquareFoot_Assessment ON DELETE CASCADE,
  TotalSqFt DOUBLE, Stories DOUBLE, Description TEXT COLLATE NOCASE);

-- Field inspectors and assignments (mostly on the server copy)
CREATE TABLE tblFieldInspector (FieldInspectorID TEXT COLLATE NOCASE PRIMARY KEY, FieldInspectorName TEXT COLLATE NOCASE, Active BIT, PhoneNumber TEXT COLLATE NOCASE,
  DataBaseID TEXT COLLATE NOCASE, Password TEXT COLLATE NOCASE);
CREATE TABLE tblAssignment (AssignmentID TEXT COLLATE NOCASE PRIMARY KEY, PropertyID TEXT COLLATE NOCASE, FieldInspectorID TEXT COLLATE NOCASE, DataBaseID TEXT COLLATE NOCASE,
  LocalAssignmentID TEXT COLLATE NOCASE, AssessmentID TEXT COLLATE NOCASE);
CREATE TABLE tblAssignment_AssignmentStatus (AssignmentID TEXT COLLATE NOCASE, AssignmentStatusID INT, StatusDate DATETIME, Active BIT, PRIMARY KEY (AssignmentID, AssignmentStatusID));
CREATE TABLE tblAssignmentStatus (AssignmentStatusID INT PRIMARY KEY, AssignmentStatus TEXT COLLATE NOCASE);

-- Lookups (read-only for the program)
CREATE TABLE tblState (StateID INT PRIMARY KEY, StateAbb TEXT COLLATE NOCASE, State TEXT COLLATE NOCASE, LongMax DOUBLE, LongMin DOUBLE, LatMax DOUBLE, LatMin DOUBLE);
CREATE TABLE tblCounty (CountyID INT PRIMARY KEY, County TEXT COLLATE NOCASE, StateID INT);
CREATE TABLE tblStreetSuffix (StreetSuffixID INT PRIMARY KEY, StreetSuffix TEXT COLLATE NOCASE);
CREATE TABLE tblStreetSuffixAbb (StreetSuffixAbbID INT PRIMARY KEY, StreetSuffixAbb TEXT COLLATE NOCASE, StreetSuffixID INT);
CREATE TABLE tblZipCode (ZipCodeID INT PRIMARY KEY, ZipCode TEXT COLLATE NOCASE, PostalName TEXT COLLATE NOCASE, State TEXT COLLATE NOCASE, County TEXT COLLATE NOCASE);
CREATE TABLE tblFirmZone (FirmZoneID INT PRIMARY KEY, FirmZone TEXT COLLATE NOCASE);
CREATE TABLE tblFloodWay (FloodWayID INT PRIMARY KEY, FloodWay TEXT COLLATE NOCASE);
CREATE TABLE tblSearchItems (SearchItemID INT PRIMARY KEY, DisplayMember TEXT COLLATE NOCASE, IsAssignment BIT, DataMember TEXT COLLATE NOCASE);
CREATE TABLE tblDamageType (DamageTypeID INT PRIMARY KEY, DamageType TEXT COLLATE NOCASE);
CREATE TABLE tblQuality (QualityID INT PRIMARY KEY, Quality TEXT COLLATE NOCASE);
CREATE TABLE tblResidenceType (ResidenceTypeID INT PRIMARY KEY, ResidenceType TEXT COLLATE NOCASE);
CREATE TABLE tblFoundation (FoundationID INT PRIMARY KEY, FoundationType TEXT COLLATE NOCASE);
CREATE TABLE tblSuperStructure (SuperStructureID INT PRIMARY KEY, SuperStructureType TEXT COLLATE NOCASE);
CREATE TABLE tblRoofing (RoofingID INT PRIMARY KEY, RoofingType TEXT COLLATE NOCASE);
CREATE TABLE tblExteriorFinish (ExteriorFinishID INT PRIMARY KEY, ExteriorFinishType TEXT COLLATE NOCASE);
CREATE TABLE tblHVAC (HVACID INT PRIMARY KEY, HVACType TEXT COLLATE NOCASE);
CREATE TABLE tblStory (StoryID INT PRIMARY KEY, StoryType TEXT COLLATE NOCASE);
CREATE TABLE tblSprinkler (SprinklerID INT PRIMARY KEY, SprinklerType TEXT COLLATE NOCASE);
CREATE TABLE tblConveyance (ConveyanceID INT PRIMARY KEY, ConveyanceType TEXT COLLATE NOCASE);
CREATE TABLE tblStories (StoriesID INT PRIMARY KEY, StoriesType TEXT COLLATE NOCASE);
CREATE TABLE tblStructureUse (StructureUseID INT PRIMARY KEY, StructureUseType TEXT COLLATE NOCASE);
CREATE TABLE tblGroup (GroupID INT PRIMARY KEY, GroupName TEXT COLLATE NOCASE);
CREATE TABLE tblStories_StructureUse (StoriesID INT, StructureUseID INT, GroupID INT, PRIMARY KEY (StoriesID, StructureUseID));

-- Cost breakdown: damage items, their shares per residence type or commercial group, the factors that shift them, refinements, depreciation
CREATE TABLE tblDamage (DamageID INT PRIMARY KEY, Damage TEXT COLLATE NOCASE);
CREATE TABLE tblResidenceType_Damage (ResidenceTypeID INT, DamageID INT, SortOrder INT, Percentage DOUBLE, PRIMARY KEY (ResidenceTypeID, DamageID));
CREATE TABLE tblGroup_Damage (GroupID INT, DamageID INT, PercentMultiplier DOUBLE, PRIMARY KEY (GroupID, DamageID));
CREATE TABLE tblFoundationFactor (FoundationID INT, ResidenceTypeID INT, DamageID INT, Percentage DOUBLE);
CREATE TABLE tblSuperStructureFactor (SuperStructureID INT, ResidenceTypeID INT, DamageID INT, Percentage DOUBLE);
CREATE TABLE tblRoofingFactor (RoofingID INT, ResidenceTypeID INT, DamageID INT, Percentage DOUBLE);
CREATE TABLE tblExteriorFinishFactor (ExteriorFinishID INT, ResidenceTypeID INT, DamageID INT, Percentage DOUBLE);
CREATE TABLE tblHVACFactor (HVACID INT, ResidenceTypeID INT, DamageID INT, Percentage DOUBLE);
CREATE TABLE tblStoryFactor (StoryID INT, ResidenceTypeID INT, DamageID INT, Percentage DOUBLE);
-- The commercial forms look sprinkler and conveyance factors up by list position (ID - 1).
CREATE TABLE tblSprinklerFactor (SprinklerID INT, GroupID INT, DamageID INT, Percentage DOUBLE);
CREATE TABLE tblConveyanceFactor (ConveyanceID INT, GroupID INT, DamageID INT, Percentage DOUBLE);
CREATE TABLE tblRefinement (RefinementID INT PRIMARY KEY, Refinement TEXT COLLATE NOCASE, Units TEXT COLLATE NOCASE);
CREATE TABLE tblResidenceType_Refinement (ResidenceTypeID INT, RefinementID INT, PRIMARY KEY (ResidenceTypeID, RefinementID));
CREATE TABLE tblGroup_Refinement (GroupID INT, RefinementID INT, PRIMARY KEY (GroupID, RefinementID));
CREATE TABLE tblDepreciationBasedOnRatings (GroupID INT, ConditionRatingID INT, DepreciationPercentage DOUBLE, PRIMARY KEY (GroupID, ConditionRatingID));
