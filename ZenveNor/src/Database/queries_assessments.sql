-- Saved queries for assessments, cost estimate, shapes, photos, overrides, reports and the bulk editor.
CREATE VIEW qryGetAllResidenceTypes AS SELECT ResidenceTypeID, ResidenceType FROM tblResidenceType ORDER BY ResidenceTypeID;
CREATE VIEW qryGetAllFoundations AS SELECT FoundationID, FoundationType FROM tblFoundation ORDER BY FoundationID;
CREATE VIEW qryGetAllSuperStructures AS SELECT SuperStructureID, SuperStructureType FROM tblSuperStructure ORDER BY SuperStructureID;
CREATE VIEW qryGetAllRoofings AS SELECT RoofingID, RoofingType FROM tblRoofing ORDER BY RoofingID;
CREATE VIEW qryGetAllExteriorFinishs AS SELECT ExteriorFinishID, ExteriorFinishType FROM tblExteriorFinish ORDER BY ExteriorFinishID;
CREATE VIEW qryGetAllHVACs AS SELECT HVACID, HVACType FROM tblHVAC ORDER BY HVACID;
CREATE VIEW qryGetAllStorys AS SELECT StoryID, StoryType FROM tblStory ORDER BY StoryID;
CREATE VIEW qryGetAllStories AS SELECT StoriesID, StoriesType FROM tblStories ORDER BY StoriesID;
CREATE VIEW qryGetAllQualities AS SELECT QualityID, Quality FROM tblQuality ORDER BY QualityID;
CREATE VIEW qryGetAllSprinklers AS SELECT SprinklerID, SprinklerType FROM tblSprinkler ORDER BY SprinklerID;
CREATE VIEW qryGetAllConveyances AS SELECT ConveyanceID, ConveyanceType FROM tblConveyance ORDER BY ConveyanceID;
CREATE VIEW qryGetAllDamageTypes AS SELECT DamageTypeID, DamageType FROM tblDamageType ORDER BY DamageTypeID;
CREATE VIEW qryDamageItems AS SELECT ad.AssessmentID,
 MAX(CASE WHEN d.Damage = 'Appliances' THEN ad.PercentDamage END) AS [Appliances],
 MAX(CASE WHEN d.Damage = 'Cabinets and Countertops' THEN ad.PercentDamage END) AS [Cabinets and Countertops],
 MAX(CASE WHEN d.Damage = 'Doors and Windows' THEN ad.PercentDamage END) AS [Doors and Windows],
 MAX(CASE WHEN d.Damage = 'Electrical' THEN ad.PercentDamage END) AS [Electrical],
 MAX(CASE WHEN d.Damage = 'Exterior Finish' THEN ad.PercentDamage END) AS [Exterior Finish],
 MAX(CASE WHEN d.Damage = 'Floor Finish' THEN ad.PercentDamage END) AS [Floor Finish],
 MAX(CASE WHEN d.Damage = 'Foundation' THEN ad.PercentDamage END) AS [Foundation],
 MAX(CASE WHEN d.Damage = 'HVAC' THEN ad.PercentDamage END) AS [HVAC],
 MAX(CASE WHEN d.Damage = 'Interior Finish' THEN ad.PercentDamage END) AS [Interior Finish],
 MAX(CASE WHEN d.Damage = 'Interiors' THEN ad.PercentDamage END) AS [Interiors],
 MAX(CASE WHEN d.Damage = 'Plumbing' THEN ad.PercentDamage END) AS [Plumbing],
 MAX(CASE WHEN d.Damage = 'Roof Covering' THEN ad.PercentDamage END) AS [Roof Covering],
 MAX(CASE WHEN d.Damage = 'Skirting / Forms Piers' THEN ad.PercentDamage END) AS [Skirting / Forms Piers],
 MAX(CASE WHEN d.Damage = 'Superstructure' THEN ad.PercentDamage END) AS [Superstructure]
 FROM tblAssessment_Damage AS ad INNER JOIN tblDamage AS d ON d.DamageID = ad.DamageID GROUP BY ad.AssessmentID;
CREATE VIEW qryBulkEditor AS SELECT a.AssessmentID AS [qryAssessments.AssessmentID], p.PropertyID, pa.PropertyAddressID, n.NFIPInfoID, dp.DepreciationID, i.InspectorID,
 pa.StateID, pa.CountyID, pa.StreetSuffixID, p.StoriesID, p.StructureUseID, p.ResidenceTypeID, adj.FoundationID, adj.RoofingID, adj.SuperStructureID, adj.HVACID,
 adj.ExteriorFinishID, adj.StoryID, adj.SprinklerID, adj.ConveyanceID, sf.TotalSquareFoot, p.StructureType, p.Datum, p.FloorElevation, p.Latitude, p.Longitude,
 p.LotNumber, p.ParcelNumber, p.Subdivision, p.YearOfConstruction, pa.FirstName, pa.LastName, pa.AddressLine1 AS StructureBuildingNumber,
 pa.AddressLine2 AS StructuresStreetName, ss.StreetSuffix, pa.City, st.StateAbb, c.County, pa.Zip, n.CommunityName, n.CommunityID, n.FirmPanelNumber,
 n.FirmPanelDate, n.BaseFloodElevation, a.DateOfAssessment, a.LocalMultiplier, a.BaseCostPerSqFt, i.InspectorName, i.InspectorPhone, dp.DepreciationValueID,
 dp.Explanation, dp.DepreciationValue, ROUND((1 - dp.DepreciationValue) * 100, 1) AS DepreciationPercentage, pv.PercentDamaged, pv.AppraisalValue, pv.TaxValue,
 pv.ContractorValue, pv.CommunityValue, pv.RepairRecontstruction, os.TaxAssessment, os.FactorAdjustment, pv.ComputedValue, pv.ComputedDamage,
 pv.CostDetermination, pv.ValueDetermination, di.AssessmentID AS [qryDamageItems.AssessmentID], di.[Foundation], di.[Superstructure], di.[Roof Covering],
 di.[Exterior Finish], di.[Interior Finish], di.[Interiors], di.[Doors and Windows], di.[Cabinets and Countertops], di.[Floor Finish], di.[Plumbing],
 di.[Electrical], di.[Appliances], di.[HVAC], di.[Skirting / Forms Piers]
 FROM tblAssessment AS a INNER JOIN tblProperty AS p ON p.PropertyID = a.PropertyID
 LEFT JOIN tblPropertyAddress AS pa ON pa.PropertyID = p.PropertyID LEFT JOIN tblStreetSuffix AS ss ON ss.StreetSuffixID = pa.StreetSuffixID
 LEFT JOIN tblState AS st ON st.StateID = pa.StateID LEFT JOIN tblCounty AS c ON c.CountyID = pa.CountyID
 LEFT JOIN tblNFIPInfo AS n ON n.PropertyID = p.PropertyID LEFT JOIN tblAdjustments AS adj ON adj.PropertyID = p.PropertyID
 LEFT JOIN tblSquareFoot_Assessment AS sf ON sf.AssessmentID = a.AssessmentID LEFT JOIN tblDepreciation AS dp ON dp.AssessmentID = a.AssessmentID
 LEFT JOIN tblInspector AS i ON i.AssessmentID = a.AssessmentID LEFT JOIN tblAssessmentPreview AS pv ON pv.AssessmentID = a.AssessmentID
 LEFT JOIN tblOutputSummary AS os ON os.AssessmentID = a.AssessmentID LEFT JOIN qryDamageItems AS di ON di.AssessmentID = a.AssessmentID;
CREATE VIEW qryReportSDECommunity AS SELECT n.CommunityID AS NFIPID, n.CommunityName, p.PropertyID,
 TRIM(IFNULL(pa.AddressLine1, '') || ' ' || IFNULL(pa.AddressLine2, '') || ' ' || IFNULL(ss.StreetSuffix, '') || ' ' || IFNULL(pa.Zip, '')) AS PropertyAddress,
 IFNULL(pa.FirstName, '') AS FirstName, IFNULL(pa.LastName, '') AS LastName, IFNULL(pa.LastName, '') || ', ' || IFNULL(pa.FirstName, '') AS OwnerName,
 IFNULL(pv.ValueDetermination, '') AS ValueDetermination, pv.ComputedValue AS ActualCashValue, pv.TaxValue, pv.AppraisalValue,
 IFNULL(pv.CostDetermination, '') AS CostDetermination, pv.ComputedDamage AS RepairValue, pv.ContractorValue, pv.CommunityValue,
 IFNULL(pv.PercentDamaged, 'Data Entry Incomplete') AS PercentDamaged, a.DateOfAssessment AS AssessmentDate, IFNULL(p.StructureType, '') AS StructureType,
 rt.ResidenceType, a.AssessmentID, su.StructureUseType,
 (SELECT 'file://' || thePath FROM tblAttachment WHERE AssessmentID = a.AssessmentID AND DisplayDefault = True) AS ImagePath,
 IFNULL(pa.City, '') || ', ' || IFNULL(st.StateAbb, '') AS CityState, c.County AS theCounty
 FROM tblAssessment AS a INNER JOIN tblProperty AS p ON p.PropertyID = a.PropertyID
 LEFT JOIN tblPropertyAddress AS pa ON pa.PropertyID = p.PropertyID LEFT JOIN tblStreetSuffix AS ss ON ss.StreetSuffixID = pa.StreetSuffixID
 LEFT JOIN tblState AS st ON st.StateID = pa.StateID LEFT JOIN tblCounty AS c ON c.CountyID = pa.CountyID
 LEFT JOIN tblNFIPInfo AS n ON n.PropertyID = p.PropertyID LEFT JOIN tblAssessmentPreview AS pv ON pv.AssessmentID = a.AssessmentID
 LEFT JOIN tblResidenceType AS rt ON rt.ResidenceTypeID = p.ResidenceTypeID LEFT JOIN tblStructureUse AS su ON su.StructureUseID = p.StructureUseID;
CREATE VIEW qryReportSDESummary AS SELECT a.AssessmentID, IFNULL(p.StructureType, '') AS StructureType, IFNULL(p.Subdivision, '') AS Subdivision,
 IFNULL(p.ParcelNumber, '') AS Parcel, IFNULL(p.LotNumber, '') AS LotNumber, IFNULL(p.FloorElevation, '') AS FloorElevation, IFNULL(p.Datum, '') AS Datum,
 IFNULL(n.CommunityName, '') AS CommunityName, IFNULL(p.Latitude, '') AS Latitude, IFNULL(p.Longitude, '') AS Longitude,
 IFNULL(pa.FirstName, '') AS FirstName, IFNULL(pa.LastName, '') AS LastName,
 TRIM(IFNULL(pa.AddressLine1, '') || ' ' || IFNULL(pa.AddressLine2, '') || ' ' || IFNULL(ss.StreetSuffix, '')) AS StreetAddress,
 IFNULL(pa.City, '') AS City, IFNULL(c.County, '') AS County, IFNULL(st.State, '') AS State, IFNULL(pa.Zip, '') AS Zip, IFNULL(pa.AddressPhone, '') AS Phone,
 (SELECT 'file://' || thePath FROM tblAttachment WHERE AssessmentID = a.AssessmentID AND DisplayDefault = True) AS ImagePath,
 IFNULL(p.YearOfConstruction, '') AS DateOfConstruction, IFNULL(rt.ResidenceType, '') AS ResidenceType, IFNULL(su.StructureUseType, '') AS StructureUseType,
 IFNULL(q.Quality, '') AS Quality, IFNULL(a.DateOfAssessment, '') AS DateOfInspection, IFNULL(i.InspectorName, '') AS InspectorName,
 IFNULL(i.InspectorPhone, '') AS InspectorPhone, IFNULL(a.DateOfDamage, '') AS DateOfDamage, IFNULL(dt.DamageType, '') AS CauseOfDamage,
 IFNULL(a.DurationOfFlood, '') || CASE WHEN IFNULL(a.UnitMeasureOfTime, 'Select One') = 'Select One' THEN '' ELSE ' ' || a.UnitMeasureOfTime END AS DurationOfFlood,
 IFNULL(a.DepthOfFloodAboveFloor, '') AS FloodAboveFloor, IFNULL(p.ResidenceInformation, '') AS ResidenceInfo, IFNULL(n.CommunityID, '') AS NFIPID,
 IFNULL(n.FirmPanelNumber, '') AS FirmPanel, IFNULL(n.Suffix, '') AS Suffix, IFNULL(n.FirmPanelDate, '') AS DateOfFirmPanel, IFNULL(fz.FirmZone, '') AS FirmZone,
 IFNULL(n.BaseFloodElevation, '') AS BFE, IFNULL(fw.FloodWay, '') AS RegFloodWay, IFNULL(pv.ValueDetermination, '') AS ValueDetermination,
 IFNULL(pv.TaxValue, '') AS TaxValue, IFNULL(pv.ComputedValue, '') AS ComputedValue, IFNULL(pv.AppraisalValue, '') AS AppraisalValue,
 IFNULL(pv.PercentDamaged, 'Data Entry Incomplete') AS PercentDamaged, IFNULL(pv.CostDetermination, '') AS CostDetermination,
 IFNULL(pv.ContractorValue, '') AS Contractor, IFNULL(pv.ComputedDamage, '') AS ComputedDamages, IFNULL(pv.CommunityValue, '') AS Community,
 IFNULL(pv.ReplacementCost, '') AS ReplacementCost, IFNULL(pv.RepairRecontstruction, '') AS RepairRecon, IFNULL(dp.Explanation, '') AS Explanation,
 dp.DepreciationValue, os.PreExistingImprovements, os.TaxAssessment, os.FactorAdjustment AS TaxPercent
 FROM tblAssessment AS a INNER JOIN tblProperty AS p ON p.PropertyID = a.PropertyID
 LEFT JOIN tblPropertyAddress AS pa ON pa.PropertyID = p.PropertyID LEFT JOIN tblStreetSuffix AS ss ON ss.StreetSuffixID = pa.StreetSuffixID
 LEFT JOIN tblState AS st ON st.StateID = pa.StateID LEFT JOIN tblCounty AS c ON c.CountyID = pa.CountyID
 LEFT JOIN tblNFIPInfo AS n ON n.PropertyID = p.PropertyID LEFT JOIN tblFirmZone AS fz ON fz.FirmZoneID = n.FirmZoneID
 LEFT JOIN tblFloodWay AS fw ON fw.FloodWayID = n.FloodWayID LEFT JOIN tblResidenceType AS rt ON rt.ResidenceTypeID = p.ResidenceTypeID
 LEFT JOIN tblStructureUse AS su ON su.StructureUseID = p.StructureUseID LEFT JOIN tblQuality AS q ON q.QualityID = p.QualityID
 LEFT JOIN tblDamageType AS dt ON dt.DamageTypeID = a.DamageTypeID LEFT JOIN tblInspector AS i ON i.AssessmentID = a.AssessmentID
 LEFT JOIN tblAssessmentPreview AS pv ON pv.AssessmentID = a.AssessmentID LEFT JOIN tblDepreciation AS dp ON dp.AssessmentID = a.AssessmentID
 LEFT JOIN tblOutputSummary AS os ON os.AssessmentID = a.AssessmentID;
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryAddAssessment', 'INSERT INTO tblAssessment (AssessmentID, DateOfLastModification, PropertyID, IsComplete) VALUES (@AssessmentID, @DateOfLastModification, @PropertyID, @IsComplete)');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryUpdAssessment', 'UPDATE tblAssessment SET PropertyID = @PropertyID, DateOfAssessment = @DateOfAssessment, LocalMultiplier = @LocalMultiplier, CommunityUse = @CommunityUse, BaseCostPerSqFt = @BaseCostPerSqFt, DateOfLastModification = @DateOfLastModification, DamageTypeID = @DamageTypeID, DepthOfFloodAboveFloor = @DepthOfFloodAboveFloor, DepthOfFlood = @DepthOfFlood, DurationOfFlood = @DurationOfFlood, UnitMeasureOfTime = @UnitMeasureOfTime, OtherDamage = @OtherDamage, DateOfDamage = @DateOfDamage, IsComplete = @IsComplete, RepairRecon = @RepairRecon, PreExistingImprovements = @PreExistingImprovements WHERE AssessmentID = @AssessmentID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryDeleteAssessment', 'DELETE FROM tblAssessment WHERE AssessmentID = @AssessmentID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qrySetDepreciation', 'UPDATE tblAssessment SET AssessmentDepreciation = @Depreciation WHERE AssessmentID = @AssessmentID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qrySetIsPreview', 'UPDATE tblAssessment SET IsPreview = @IsTrue WHERE AssessmentID = @AssessmentID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryAddToLastFive', 'INSERT INTO tblLastFiveAssesments (AssessmentID, StreetAddress, ZOrder) VALUES (@AssessmentID, @StreetAddress, @ZOrder)');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetAssessment', 'SELECT * FROM tblAssessment WHERE AssessmentID = @AssessmentID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetAllAssessments', 'SELECT * FROM tblAssessment ORDER BY DateOfLastModification');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetAllAssessmentsByStructureType', 'SELECT a.* FROM tblAssessment AS a INNER JOIN tblProperty AS p ON p.PropertyID = a.PropertyID WHERE p.StructureType = @theType ORDER BY a.DateOfLastModification');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetAllAssessmentsForProperty', 'SELECT PropertyID, AssessmentID, DateOfAssessment, IsPreview FROM tblAssessment WHERE PropertyID = @PropertyID ORDER BY DateOfLastModification');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryAddAssessmentPreview', 'INSERT INTO tblAssessmentPreview (AssessmentPreviewID, AssessmentID, InspectorName, InspectorPhone, InspectionDate, CauseOfDamage, DateOfDamage, FloodDepth, Duration, TaxValue, CommunityValue, ContractorValue, AppraisalValue, ComputedValue, ComputedDamage, PercentDamaged, ValueDetermination, CostDetermination, ModDate, RepairRecontstruction, ReplacementCost) VALUES (@AssessmentPreviewID, @AssessmentID, @InspectorName, @InspectorPhone, @InspectionDate, @CauseOfDamage, @DateOfDamage, @FloodDepth, @Duration, @TaxValue, @CommunityValue, @ContractorValue, @AppraisalValue, @ComputedValue, @ComputedDamage, @PercentDamaged, @ValueDetermination, @CostDetermination, @ModDate, @RepairRecontstruction, @ReplacementCost)');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryUpdateAssessmentPreview', 'UPDATE tblAssessmentPreview SET InspectorName = @InspectorName, InspectorPhone = @InspectorPhone, InspectionDate = @InspectionDate, CauseOfDamage = @CauseOfDamage, DateOfDamage = @DateOfDamage, FloodDepth = @FloodDepth, Duration = @Duration, TaxValue = @TaxValue, CommunityValue = @CommunityValue, ContractorValue = @ContractorValue, AppraisalValue = @AppraisalValue, ComputedValue = @ComputedValue, ComputedDamage = @ComputedDamage, PercentDamaged = @PercentDamaged, ValueDetermination = @ValueDetermination, CostDetermination = @CostDetermination, ModDate = @ModDate, RepairRecontstruction = @RepairRecontstruction, ReplacementCost = @ReplacementCost WHERE AssessmentPreviewID = @AssessmentPreviewID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetAssessmentPreview', 'SELECT * FROM tblAssessmentPreview WHERE AssessmentID = @AssessmentID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetPreviousAssessments_PropertyID', 'SELECT v.* FROM tblAssessmentPreview AS v INNER JOIN tblAssessment AS a ON a.AssessmentID = v.AssessmentID WHERE a.PropertyID = @PropertyID ORDER BY a.DateOfLastModification');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetPreviousAssessments_PropertyID_AllStructurerTypes', 'SELECT v.* FROM tblAssessmentPreview AS v INNER JOIN tblAssessment AS a ON a.AssessmentID = v.AssessmentID WHERE a.PropertyID = @PropertyID ORDER BY a.DateOfLastModification');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetPreviousAssessments_PropertyID_StructurerType', 'SELECT v.* FROM (tblAssessmentPreview AS v INNER JOIN tblAssessment AS a ON a.AssessmentID = v.AssessmentID) INNER JOIN tblProperty AS p ON p.PropertyID = a.PropertyID WHERE a.PropertyID = @PropertyID AND p.StructureType = @StructureType ORDER BY a.DateOfLastModification');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryAddAssessmentOverride', 'INSERT INTO tblAssessmentOverride (AssessmentOverrideID, AssessmentID, PropertyFieldID, OriginalValue, NewValue, theUser, DateStamp) VALUES (@AssessmentOverrideID, @AssessmentID, @theFieldID, @oldValue, @newValue, @theUser, @DateStamp)');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryUpdateAssessmentOverride', 'UPDATE tblAssessmentOverride SET OriginalValue = @oldValue, NewValue = @newValue, theUser = @theUser, DateStamp = @DateStamp WHERE AssessmentOverrideID = @AssessmentOverrideID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetAssessmentOverrideForAssessment', 'SELECT * FROM tblAssessmentOverride WHERE AssessmentID = @AssessmentID ORDER BY PropertyFieldID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetAssessmentOverrideForSingleField', 'SELECT * FROM tblAssessmentOverride WHERE AssessmentID = @AssessmentID AND PropertyFieldID = @PropertyFieldID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryDeleteOverridesForAssessment', 'DELETE FROM tblAssessmentOverride WHERE AssessmentID = @AssessmentID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryDeleteAssessmentOverride', 'DELETE FROM tblAssessmentOverride WHERE AssessmentOverrideID = @AssessmentOverrideID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryAddOutputSummary', 'INSERT INTO tblOutputSummary (OutputSummaryID, AssessmentID, ProfessionalAppraisal, ContractorEstimate, CommunityEstimate, TaxAssessment, FactorAdjustment, PreExistingImprovements, PercentDamaged, ValueOfBuildingID, CostOfRepairsID, ComputedDamages, ComputedActualCashValue, ReplacementCost) VALUES (@OutputSummaryID, @AssessmentID, @ProfessionalAppraisal, @ContractorEstimate, @CommunityEstimate, @TaxAssessment, @FactorAdjustment, @PreExistingImprovements, @PercentDamaged, @ValueOfBuildingID, @CostOfRepairsID, @ComputedDamages, @ComputedActualCashValue, @ReplacementCost)');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryUpdOutputSummary', 'UPDATE tblOutputSummary SET ProfessionalAppraisal = @ProfessionalAppraisal, ContractorEstimate = @ContractorEstimate, CommunityEstimate = @CommunityEstimate, TaxAssessment = @TaxAssessment, FactorAdjustment = @FactorAdjustment, PreExistingImprovements = @PreExistingImprovements, PercentDamaged = @PercentDamaged, ValueOfBuildingID = @ValueOfBuildingID, CostOfRepairsID = @CostOfRepairsID, ComputedDamages = @ComputedDamages, ComputedActualCashValue = @ComputedActualCashValue, ReplacementCost = @ReplacementCost WHERE OutputSummaryID = @OutputSummaryID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetOutputSummary_AssessmentID', 'SELECT * FROM tblOutputSummary WHERE AssessmentID = @AssessmentID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryAllFromOutputSummary', 'SELECT * FROM tblOutputSummary WHERE OutputSummaryID = @OutputSummaryID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryDeleteOutputSummary', 'DELETE FROM tblOutputSummary WHERE OutputSummaryID = @OutputSummaryID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryAddDepreciation', 'INSERT INTO tblDepreciation (DepreciationID, AssessmentID, DepreciationValueID, ReferenceDocument, PublicationDate, Explanation, DepreciationValue) VALUES (@DepreciationID, @AssessmentID, @DepreciationValueID, @ReferenceDocument, @PublicationDate, @Explanation, @DepreciationValue)');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryUpdDepreciation', 'UPDATE tblDepreciation SET DepreciationValueID = @DepreciationValueID, ReferenceDocument = @ReferenceDocument, PublicationDate = @PublicationDate, Explanation = @Explanation, DepreciationValue = @DepreciationValue WHERE DepreciationID = @DepreciationID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetDepreciation_AssessmentID', 'SELECT * FROM tblDepreciation WHERE AssessmentID = @AssessmentID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryAllFromDepreciation', 'SELECT * FROM tblDepreciation WHERE DepreciationID = @DepreciationID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryDeleteDepreciation', 'DELETE FROM tblDepreciation WHERE DepreciationID = @DepreciationID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryAddAdditionalAdjustments_Assessment', 'INSERT INTO tblAdditionalAdjustments (AdditionalAdjustmentID, AssessmentID, AddRefine1Name, AddRefine1Qty, AddRefine1UnitCost, AddRefine2Name, AddRefine2Qty, AddRefine2UnitCost, AddRefine3Name, AddRefine3Qty, AddRefine3UnitCost, LumpSumRefine1Name, LumpSumRefine1Value, LumpSumRefine2Name, LumpSumRefine2Value) VALUES (@AdditionalAdjustmentID, @AssessmentID, @AddRefine1Name, @AddRefine1Qty, @AddRefine1UnitCost, @AddRefine2Name, @AddRefine2Qty, @AddRefine2UnitCost, @AddRefine3Name, @AddRefine3Qty, @AddRefine3UnitCost, @LumpSumRefine1Name, @LumpSumRefine1Value, @LumpSumRefine2Name, @LumpSumRefine2Value)');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryUpdAddAdjustments', 'UPDATE tblAdditionalAdjustments SET AddRefine1Name = @AddRefine1Name, AddRefine1Qty = @AddRefine1Qty, AddRefine1UnitCost = @AddRefine1UnitCost, AddRefine2Name = @AddRefine2Name, AddRefine2Qty = @AddRefine2Qty, AddRefine2UnitCost = @AddRefine2UnitCost, AddRefine3Name = @AddRefine3Name, AddRefine3Qty = @AddRefine3Qty, AddRefine3UnitCost = @AddRefine3UnitCost, LumpSumRefine1Name = @LumpSumRefine1Name, LumpSumRefine1Value = @LumpSumRefine1Value, LumpSumRefine2Name = @LumpSumRefine2Name, LumpSumRefine2Value = @LumpSumRefine2Value WHERE AdditionalAdjustmentID = @AdditionalAdjustmentID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetAdditionalAdjustments', 'SELECT * FROM tblAdditionalAdjustments WHERE AssessmentID = @AssessmentID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryAddAssessment_Refinement', 'INSERT INTO tblAssessment_Refinement (AssessmentID, RefinementID, Quantity, UnitCost) VALUES (@AssessmentID, @RefinementID, @Quantity, @Cost)');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryDelAssessment_Refinement', 'DELETE FROM tblAssessment_Refinement WHERE AssessmentID = @AssessmentID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetRefinements_AssessmentID', 'SELECT ar.RefinementID, r.Refinement, r.Units, ar.UnitCost, ar.Quantity FROM tblAssessment_Refinement AS ar INNER JOIN tblRefinement AS r ON r.RefinementID = ar.RefinementID WHERE ar.AssessmentID = @AssessmentID ORDER BY ar.RefinementID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetRefinementValues', 'SELECT Quantity, UnitCost FROM tblAssessment_Refinement WHERE AssessmentID = @RecordID AND RefinementID = @RefinementID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryAllGetRefinements', 'SELECT r.RefinementID, r.Refinement, r.Units FROM tblRefinement AS r INNER JOIN tblResidenceType_Refinement AS m ON m.RefinementID = r.RefinementID WHERE m.ResidenceTypeID = @TypeID ORDER BY r.RefinementID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetRefinementsByGroupID', 'SELECT r.RefinementID, r.Refinement, r.Units FROM tblRefinement AS r INNER JOIN tblGroup_Refinement AS m ON m.RefinementID = r.RefinementID WHERE m.GroupID = @GroupID ORDER BY r.RefinementID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetRefinementID', 'SELECT RefinementID AS TheRefinementID FROM tblRefinement WHERE Refinement = @RefinementName');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetRefinementID_RefinementName', 'SELECT RefinementID AS TheRefinementID, RefinementID, Refinement, Units FROM tblRefinement WHERE Refinement = @RefinementName');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryAddAssessment_Damage', 'INSERT INTO tblAssessment_Damage (AssessmentID, DamageID, PercentDamage) VALUES (@AssessmentID, @DamageID, @PercentDamage)');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryDelAssessment_Damage', 'DELETE FROM tblAssessment_Damage WHERE AssessmentID = @AssessmentID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetDamageItem_AssessmentID', 'SELECT ad.DamageID, d.Damage, ad.PercentDamage FROM tblAssessment_Damage AS ad INNER JOIN tblDamage AS d ON d.DamageID = ad.DamageID WHERE ad.AssessmentID = @AssessmentID ORDER BY ad.DamageID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetDamagePercent', 'SELECT PercentDamage AS PercentDamaged FROM tblAssessment_Damage WHERE AssessmentID = @RecordID AND DamageID = @DamageID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetDamageID_DamageName', 'SELECT DamageID, Damage FROM tblDamage WHERE Damage = @DamageName');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetDamageItemsByTypeID', 'SELECT d.DamageID, d.Damage, m.SortOrder, m.Percentage FROM tblResidenceType_Damage AS m INNER JOIN tblDamage AS d ON d.DamageID = m.DamageID WHERE m.ResidenceTypeID = @TypeID ORDER BY m.SortOrder');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetDamageItemByGroupID', 'SELECT d.DamageID, d.Damage, m.PercentMultiplier FROM tblGroup_Damage AS m INNER JOIN tblDamage AS d ON d.DamageID = m.DamageID WHERE m.GroupID = @GroupID ORDER BY d.DamageID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetDamageType', 'SELECT DamageTypeID, DamageType FROM tblDamageType WHERE DamageTypeID = @DamageTypeID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetResidenceType', 'SELECT ResidenceTypeID, ResidenceType FROM tblResidenceType WHERE ResidenceTypeID = @ResidenceTypeID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetFoundationType', 'SELECT FoundationID, FoundationType FROM tblFoundation WHERE FoundationID = @FoundationID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetSuperstructureType', 'SELECT SuperStructureID, SuperStructureType FROM tblSuperStructure WHERE SuperStructureID = @SuperstructureID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetRoofingType', 'SELECT RoofingID, RoofingType FROM tblRoofing WHERE RoofingID = @RoofingID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetExteriorFinishType', 'SELECT ExteriorFinishID, ExteriorFinishType FROM tblExteriorFinish WHERE ExteriorFinishID = @ExteriorFinishID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetHVACType', 'SELECT HVACID, HVACType FROM tblHVAC WHERE HVACID = @HVACID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetStoryType', 'SELECT StoryID, StoryType FROM tblStory WHERE StoryID = @StoryID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetSprinkler', 'SELECT SprinklerID, SprinklerType FROM tblSprinkler WHERE SprinklerID = @SprinklerID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetConveyance', 'SELECT ConveyanceID, ConveyanceType FROM tblConveyance WHERE ConveyanceID = @ConveyanceID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetQuality', 'SELECT QualityID, Quality FROM tblQuality WHERE QualityID = @QualityID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetStories', 'SELECT StoriesID, StoriesType FROM tblStories WHERE StoriesID = @StoriesID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetStories_Name', 'SELECT StoriesID, StoriesType FROM tblStories WHERE StoriesType = @Stories');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetStructureUse', 'SELECT StructureUseID, StructureUseType FROM tblStructureUse WHERE StructureUseID = @StructureUseID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetStructureUseByStories', 'SELECT su.StructureUseID, su.StructureUseType FROM tblStructureUse AS su INNER JOIN tblStories_StructureUse AS m ON m.StructureUseID = su.StructureUseID WHERE m.StoriesID = @StoriesID ORDER BY su.StructureUseID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetUseIDByStoriesAndUse', 'SELECT su.StructureUseID FROM tblStructureUse AS su INNER JOIN tblStories_StructureUse AS m ON m.StructureUseID = su.StructureUseID WHERE m.StoriesID = @StoriesID AND su.StructureUseType = @Use');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetGroupByStoriesIDAndUseID', 'SELECT g.GroupID, g.GroupName FROM tblStories_StructureUse AS m INNER JOIN tblGroup AS g ON g.GroupID = m.GroupID WHERE m.StoriesID = @StoriesID AND m.StructureUseID = @StructureUseID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetFoundationFactors', 'SELECT f.FoundationID, f.Percentage, f.DamageID, d.Damage FROM tblFoundationFactor AS f INNER JOIN tblDamage AS d ON d.DamageID = f.DamageID WHERE f.FoundationID = @FoundationID AND f.ResidenceTypeID = @selectedResType');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetSuperStructureFactors', 'SELECT f.SuperStructureID, f.Percentage, f.DamageID, d.Damage FROM tblSuperStructureFactor AS f INNER JOIN tblDamage AS d ON d.DamageID = f.DamageID WHERE f.SuperStructureID = @SuperStructureID AND f.ResidenceTypeID = @selectedResType');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetRoofingFactors', 'SELECT f.RoofingID, f.Percentage, f.DamageID, d.Damage FROM tblRoofingFactor AS f INNER JOIN tblDamage AS d ON d.DamageID = f.DamageID WHERE f.RoofingID = @RoofingID AND f.ResidenceTypeID = @selectedResType');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetExteriorFinishFactors', 'SELECT f.ExteriorFinishID, f.Percentage, f.DamageID, d.Damage FROM tblExteriorFinishFactor AS f INNER JOIN tblDamage AS d ON d.DamageID = f.DamageID WHERE f.ExteriorFinishID = @ExteriorFinishID AND f.ResidenceTypeID = @selectedResType');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetHVACFactors', 'SELECT f.HVACID, f.Percentage, f.DamageID, d.Damage FROM tblHVACFactor AS f INNER JOIN tblDamage AS d ON d.DamageID = f.DamageID WHERE f.HVACID = @HVACID AND f.ResidenceTypeID = @selectedResType');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetStoryFactors', 'SELECT f.StoryID, f.Percentage, f.DamageID, d.Damage FROM tblStoryFactor AS f INNER JOIN tblDamage AS d ON d.DamageID = f.DamageID WHERE f.StoryID = @StoryID AND f.ResidenceTypeID = @selectedResType');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetSprinklerFactors', 'SELECT f.SprinklerID, f.Percentage, f.DamageID, d.Damage FROM tblSprinklerFactor AS f INNER JOIN tblDamage AS d ON d.DamageID = f.DamageID WHERE f.SprinklerID = @SprinklerID AND f.GroupID = @GroupID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetConveyanceFactors', 'SELECT f.ConveyanceID, f.Percentage, f.DamageID, d.Damage FROM tblConveyanceFactor AS f INNER JOIN tblDamage AS d ON d.DamageID = f.DamageID WHERE f.ConveyanceID = @ConveyanceID AND f.GroupID = @GroupID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryAddAttachment', 'INSERT INTO tblAttachment (AttachmentID, Description, theType, thePath, AssessmentID, DisplayDefault) VALUES (@NewID, @Desc, @theType, @thePath, @AssessmentID, @DisplayDefault)');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetAllAttachmentsForAssessment', 'SELECT * FROM tblAttachment WHERE AssessmentID = @AssessmentID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetDefaultAttachment', 'SELECT * FROM tblAttachment WHERE AssessmentID = @AssessmentID AND DisplayDefault = True');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetPhotoByAssessmentID', 'SELECT * FROM tblAttachment WHERE AssessmentID = @AssessmentID ORDER BY theType DESC');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetPhotoByPath', 'SELECT * FROM tblAttachment WHERE AssessmentID = @AssessmentID AND thePath = @Path');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryUpdatePhotoDescription', 'UPDATE tblAttachment SET Description = @Description WHERE thePath = @Path AND AssessmentID = @AssessmentID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryDeletePhotoByPath', 'DELETE FROM tblAttachment WHERE AssessmentID = @AssessmentID AND thePath = @Path');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryRemoveDefault', 'UPDATE tblAttachment SET DisplayDefault = False WHERE AttachmentID = @attachmentID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qrySetDefault', 'UPDATE tblAttachment SET DisplayDefault = True WHERE AttachmentID = @attachmentID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryAddSquareFoot_Property', 'INSERT INTO tblSquareFoot_Property (SquareFootID, PropertyID, TotalSquareFoot) VALUES (@SquareFootID, @PropertyID, @TotalSquareFoot)');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryUpdateSquareFoot_Property', 'UPDATE tblSquareFoot_Property SET TotalSquareFoot = @TotalSquareFoot WHERE SquareFootID = @SquareFootID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetSquareFoot_Property', 'SELECT * FROM tblSquareFoot_Property WHERE SquareFootID = @SquareFootID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetSquareFoot_PropertyID', 'SELECT * FROM tblSquareFoot_Property WHERE PropertyID = @PropertyID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryDeleteSquareFoot_Property', 'DELETE FROM tblSquareFoot_Property WHERE SquareFootID = @SquareFootID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetSquareShape_Property', 'SELECT * FROM tblSquareShape_Property WHERE SquareShapeID = @SquareShapeID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetAllSquareShapes_Property', 'SELECT * FROM tblSquareShape_Property WHERE SquareFootID = @SquareFootID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryAddSquareShape_Property', 'INSERT INTO tblSquareShape_Property (SquareShapeID, SquareFootID, Length, Width, Stories, Description) VALUES (@SquareShapeID, @SquareFootID, @Length, @Width, @Stories, @Description)');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryUpdSquareShape_Property', 'UPDATE tblSquareShape_Property SET Length = @Length, Width = @Width, Stories = @Stories, Description = @Description WHERE SquareShapeID = @SquareShapeID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryDelSquareShape_Property', 'DELETE FROM tblSquareShape_Property WHERE SquareShapeID = @SquareShapeID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetLShape_Property', 'SELECT * FROM tblLShape_Property WHERE LShapeID = @LShapeID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetAllLShapes_Property', 'SELECT * FROM tblLShape_Property WHERE SquareFootID = @SquareFootID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryAddLShape_Property', 'INSERT INTO tblLShape_Property (LShapeID, SquareFootID, LengthA, LengthB, LengthC, WidthA, WidthB, WidthC, StoriesA, StoriesB, DescriptionA, DescriptionB) VALUES (@LShapeID, @SquareFootID, @LengthA, @LengthB, @LengthC, @WidthA, @WidthB, @WidthC, @StoriesA, @StoriesB, @DescriptionA, @DescriptionB)');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryUpdLShape_Property', 'UPDATE tblLShape_Property SET LengthA = @LengthA, LengthB = @LengthB, LengthC = @LengthC, WidthA = @WidthA, WidthB = @WidthB, WidthC = @WidthC, StoriesA = @StoriesA, StoriesB = @StoriesB, DescriptionA = @DescriptionA, DescriptionB = @DescriptionB WHERE LShapeID = @LShapeID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryDelLShape_Property', 'DELETE FROM tblLShape_Property WHERE LShapeID = @LShapeID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetTShape_Property', 'SELECT * FROM tblTShape_Property WHERE TShapeID = @TShapeID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetAllTShapes_Property', 'SELECT * FROM tblTShape_Property WHERE SquareFootID = @SquareFootID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryAddTShape_Property', 'INSERT INTO tblTShape_Property (TShapeID, SquareFootID, LengthA, LengthB, LengthC, LengthD, WidthA, WidthB, WidthC, WidthD, StoriesA, StoriesB, StoriesC, DescriptionA, DescriptionB, DescriptionC) VALUES (@TShapeID, @SquareFootID, @LengthA, @LengthB, @LengthC, @LengthD, @WidthA, @WidthB, @WidthC, @WidthD, @StoriesA, @StoriesB, @StoriesC, @DescriptionA, @DescriptionB, @DescriptionC)');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryUpdTShape_Property', 'UPDATE tblTShape_Property SET LengthA = @LengthA, LengthB = @LengthB, LengthC = @LengthC, LengthD = @LengthD, WidthA = @WidthA, WidthB = @WidthB, WidthC = @WidthC, WidthD = @WidthD, StoriesA = @StoriesA, StoriesB = @StoriesB, StoriesC = @StoriesC, DescriptionA = @DescriptionA, DescriptionB = @DescriptionB, DescriptionC = @DescriptionC WHERE TShapeID = @TShapeID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryDelTShape_Property', 'DELETE FROM tblTShape_Property WHERE TShapeID = @TShapeID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetUShape_Property', 'SELECT * FROM tblUShape_Property WHERE UShapeID = @UShapeID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetAllUShapes_Property', 'SELECT * FROM tblUShape_Property WHERE SquareFootID = @SquareFootID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryAddUShape_Property', 'INSERT INTO tblUShape_Property (UShapeID, SquareFootID, LengthA, LengthB, LengthC, LengthD, WidthA, WidthB, WidthC, WidthD, StoriesA, StoriesB, StoriesC, DescriptionA, DescriptionB, DescriptionC, InnerTriLength, InnerTriWidth, InnerTriStories) VALUES (@UShapeID, @SquareFootID, @LengthA, @LengthB, @LengthC, @LengthD, @WidthA, @WidthB, @WidthC, @WidthD, @StoriesA, @StoriesB, @StoriesC, @DescriptionA, @DescriptionB, @DescriptionC, @InnerTriLength, @InnerTriWidth, @InnerTriStories)');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryUpdUShape_Property', 'UPDATE tblUShape_Property SET LengthA = @LengthA, LengthB = @LengthB, LengthC = @LengthC, LengthD = @LengthD, WidthA = @WidthA, WidthB = @WidthB, WidthC = @WidthC, WidthD = @WidthD, StoriesA = @StoriesA, StoriesB = @StoriesB, StoriesC = @StoriesC, DescriptionA = @DescriptionA, DescriptionB = @DescriptionB, DescriptionC = @DescriptionC, InnerTriLength = @InnerTriLength, InnerTriWidth = @InnerTriWidth, InnerTriStories = @InnerTriStories WHERE UShapeID = @UShapeID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryDelUShape_Property', 'DELETE FROM tblUShape_Property WHERE UShapeID = @UShapeID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetNoShape_Property', 'SELECT * FROM tblNoShape_Property WHERE NoShapeID = @NoShapeID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetAllNoShapes_Property', 'SELECT * FROM tblNoShape_Property WHERE SquareFootID = @SquareFootID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryAddNoShape_Property', 'INSERT INTO tblNoShape_Property (NoShapeID, SquareFootID, TotalSqFt, Stories, Description) VALUES (@NoShapeID, @SquareFootID, @TotalSqFt, @Stories, @Description)');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryUpdNoShape_Property', 'UPDATE tblNoShape_Property SET TotalSqFt = @TotalSqFt, Stories = @Stories, Description = @Description WHERE NoShapeID = @NoShapeID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryDelNoShape_Property', 'DELETE FROM tblNoShape_Property WHERE NoShapeID = @NoShapeID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryAddSquareFoot_Assessment', 'INSERT INTO tblSquareFoot_Assessment (SquareFootID, AssessmentID, TotalSquareFoot) VALUES (@SquareFootID, @AssessmentID, @TotalSquareFoot)');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryUpdateSquareFoot_Assessment', 'UPDATE tblSquareFoot_Assessment SET TotalSquareFoot = @TotalSquareFoot WHERE SquareFootID = @SquareFootID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetSquareFoot_Assessment', 'SELECT * FROM tblSquareFoot_Assessment WHERE SquareFootID = @SquareFootID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetSquareFoot_AssessmentID', 'SELECT * FROM tblSquareFoot_Assessment WHERE AssessmentID = @AssessmentID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryDeleteSquareFoot_Assessment', 'DELETE FROM tblSquareFoot_Assessment WHERE SquareFootID = @SquareFootID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetSquareShape_Assessment', 'SELECT * FROM tblSquareShape_Assessment WHERE SquareShapeID = @SquareShapeID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetAllSquareShapes_Assessment', 'SELECT * FROM tblSquareShape_Assessment WHERE SquareFootID = @SquareFootID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryAddSquareShape_Assessment', 'INSERT INTO tblSquareShape_Assessment (SquareShapeID, SquareFootID, Length, Width, Stories, Description) VALUES (@SquareShapeID, @SquareFootID, @Length, @Width, @Stories, @Description)');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryUpdSquareShape_Assessment', 'UPDATE tblSquareShape_Assessment SET Length = @Length, Width = @Width, Stories = @Stories, Description = @Description WHERE SquareShapeID = @SquareShapeID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryDelSquareShape_Assessment', 'DELETE FROM tblSquareShape_Assessment WHERE SquareShapeID = @SquareShapeID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetLShape_Assessment', 'SELECT * FROM tblLShape_Assessment WHERE LShapeID = @LShapeID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetAllLShapes_Assessment', 'SELECT * FROM tblLShape_Assessment WHERE SquareFootID = @SquareFootID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryAddLShape_Assessment', 'INSERT INTO tblLShape_Assessment (LShapeID, SquareFootID, LengthA, LengthB, LengthC, WidthA, WidthB, WidthC, StoriesA, StoriesB, DescriptionA, DescriptionB) VALUES (@LShapeID, @SquareFootID, @LengthA, @LengthB, @LengthC, @WidthA, @WidthB, @WidthC, @StoriesA, @StoriesB, @DescriptionA, @DescriptionB)');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryUpdLShape_Assessment', 'UPDATE tblLShape_Assessment SET LengthA = @LengthA, LengthB = @LengthB, LengthC = @LengthC, WidthA = @WidthA, WidthB = @WidthB, WidthC = @WidthC, StoriesA = @StoriesA, StoriesB = @StoriesB, DescriptionA = @DescriptionA, DescriptionB = @DescriptionB WHERE LShapeID = @LShapeID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryDelLShape_Assessment', 'DELETE FROM tblLShape_Assessment WHERE LShapeID = @LShapeID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetTShape_Assessment', 'SELECT * FROM tblTShape_Assessment WHERE TShapeID = @TShapeID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetAllTShapes_Assessment', 'SELECT * FROM tblTShape_Assessment WHERE SquareFootID = @SquareFootID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryAddTShape_Assessment', 'INSERT INTO tblTShape_Assessment (TShapeID, SquareFootID, LengthA, LengthB, LengthC, LengthD, WidthA, WidthB, WidthC, WidthD, StoriesA, StoriesB, StoriesC, DescriptionA, DescriptionB, DescriptionC) VALUES (@TShapeID, @SquareFootID, @LengthA, @LengthB, @LengthC, @LengthD, @WidthA, @WidthB, @WidthC, @WidthD, @StoriesA, @StoriesB, @StoriesC, @DescriptionA, @DescriptionB, @DescriptionC)');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryUpdTShape_Assessment', 'UPDATE tblTShape_Assessment SET LengthA = @LengthA, LengthB = @LengthB, LengthC = @LengthC, LengthD = @LengthD, WidthA = @WidthA, WidthB = @WidthB, WidthC = @WidthC, WidthD = @WidthD, StoriesA = @StoriesA, StoriesB = @StoriesB, StoriesC = @StoriesC, DescriptionA = @DescriptionA, DescriptionB = @DescriptionB, DescriptionC = @DescriptionC WHERE TShapeID = @TShapeID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryDelTShape_Assessment', 'DELETE FROM tblTShape_Assessment WHERE TShapeID = @TShapeID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetUShape_Assessment', 'SELECT * FROM tblUShape_Assessment WHERE UShapeID = @UShapeID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetAllUShapes_Assessment', 'SELECT * FROM tblUShape_Assessment WHERE SquareFootID = @SquareFootID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryAddUShape_Assessment', 'INSERT INTO tblUShape_Assessment (UShapeID, SquareFootID, LengthA, LengthB, LengthC, LengthD, WidthA, WidthB, WidthC, WidthD, StoriesA, StoriesB, StoriesC, DescriptionA, DescriptionB, DescriptionC, InnerTriLength, InnerTriWidth, InnerTriStories) VALUES (@UShapeID, @SquareFootID, @LengthA, @LengthB, @LengthC, @LengthD, @WidthA, @WidthB, @WidthC, @WidthD, @StoriesA, @StoriesB, @StoriesC, @DescriptionA, @DescriptionB, @DescriptionC, @InnerTriLength, @InnerTriWidth, @InnerTriStories)');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryUpdUShape_Assessment', 'UPDATE tblUShape_Assessment SET LengthA = @LengthA, LengthB = @LengthB, LengthC = @LengthC, LengthD = @LengthD, WidthA = @WidthA, WidthB = @WidthB, WidthC = @WidthC, WidthD = @WidthD, StoriesA = @StoriesA, StoriesB = @StoriesB, StoriesC = @StoriesC, DescriptionA = @DescriptionA, DescriptionB = @DescriptionB, DescriptionC = @DescriptionC, InnerTriLength = @InnerTriLength, InnerTriWidth = @InnerTriWidth, InnerTriStories = @InnerTriStories WHERE UShapeID = @UShapeID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryDelUShape_Assessment', 'DELETE FROM tblUShape_Assessment WHERE UShapeID = @UShapeID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetNoShape_Assessment', 'SELECT * FROM tblNoShape_Assessment WHERE NoShapeID = @NoShapeID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryGetAllNoShapes_Assessment', 'SELECT * FROM tblNoShape_Assessment WHERE SquareFootID = @SquareFootID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryAddNoShape_Assessment', 'INSERT INTO tblNoShape_Assessment (NoShapeID, SquareFootID, TotalSqFt, Stories, Description) VALUES (@NoShapeID, @SquareFootID, @TotalSqFt, @Stories, @Description)');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryUpdNoShape_Assessment', 'UPDATE tblNoShape_Assessment SET TotalSqFt = @TotalSqFt, Stories = @Stories, Description = @Description WHERE NoShapeID = @NoShapeID');
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryDelNoShape_Assessment', 'DELETE FROM tblNoShape_Assessment WHERE NoShapeID = @NoShapeID');
