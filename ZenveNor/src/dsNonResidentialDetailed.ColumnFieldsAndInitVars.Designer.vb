Partial Public Class dsNonResidentialDetailed
    Inherits Global.System.Data.DataSet
    
    Partial Public Class dtNonResidentialDetailDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnSubdivision As Global.System.Data.DataColumn
        
        Private columnParcel As Global.System.Data.DataColumn
        
        Private columnLot As Global.System.Data.DataColumn
        
        Private columnLowestFloorElevation As Global.System.Data.DataColumn
        
        Private columnDatum As Global.System.Data.DataColumn
        
        Private columnCommunityName As Global.System.Data.DataColumn
        
        Private columnLatitude As Global.System.Data.DataColumn
        
        Private columnLongitude As Global.System.Data.DataColumn
        
        Private columnBName As Global.System.Data.DataColumn
        
        Private columnBStreet As Global.System.Data.DataColumn
        
        Private columnBCity As Global.System.Data.DataColumn
        
        Private columnBState As Global.System.Data.DataColumn
        
        Private columnBZip As Global.System.Data.DataColumn
        
        Private columnBPhone As Global.System.Data.DataColumn
        
        Private columnBCounty As Global.System.Data.DataColumn
        
        Private columnMName As Global.System.Data.DataColumn
        
        Private columnMStreet As Global.System.Data.DataColumn
        
        Private columnMCity As Global.System.Data.DataColumn
        
        Private columnMState As Global.System.Data.DataColumn
        
        Private columnMZip As Global.System.Data.DataColumn
        
        Private columnMPhone As Global.System.Data.DataColumn
        
        Private columnMCounty As Global.System.Data.DataColumn
        
        Private columnCareOf As Global.System.Data.DataColumn
        
        Private columnYearOfConstruction As Global.System.Data.DataColumn
        
        Private columnCauseOfDamage As Global.System.Data.DataColumn
        
        Private columnDateOfDamage As Global.System.Data.DataColumn
        
        Private columnDurationOfFlood As Global.System.Data.DataColumn
        
        Private columnResidenceInfo As Global.System.Data.DataColumn
        
        Private columnStories As Global.System.Data.DataColumn
        
        Private columnStructureUse As Global.System.Data.DataColumn
        
        Private columnSprinkler As Global.System.Data.DataColumn
        
        Private columnConveyance As Global.System.Data.DataColumn
        
        Private columnQuality As Global.System.Data.DataColumn
        
        Private columnInspectorName As Global.System.Data.DataColumn
        
        Private columnInspectionDate As Global.System.Data.DataColumn
        
        Private columnInspectorPhone As Global.System.Data.DataColumn
        
        Private columnDepthAboveFloor As Global.System.Data.DataColumn
        
        Private columnNFIPID As Global.System.Data.DataColumn
        
        Private columnFirmPanel As Global.System.Data.DataColumn
        
        Private columnSuffix As Global.System.Data.DataColumn
        
        Private columnDateOfFirmPanel As Global.System.Data.DataColumn
        
        Private columnFirmZone As Global.System.Data.DataColumn
        
        Private columnBFE As Global.System.Data.DataColumn
        
        Private columnRegFloodway As Global.System.Data.DataColumn
        
        Private columnCommunityInfo As Global.System.Data.DataColumn
        
        Private columnImage1 As Global.System.Data.DataColumn
        
        Private columnImage2 As Global.System.Data.DataColumn
        
        Private columnTotalSqFt As Global.System.Data.DataColumn
        
        Private columnCostPerSqFt As Global.System.Data.DataColumn
        
        Private columnGeographicAdjustment As Global.System.Data.DataColumn
        
        Private columnBaseCost As Global.System.Data.DataColumn
        
        Private columnAdjustment1Name As Global.System.Data.DataColumn
        
        Private columnAdjustment1Qty As Global.System.Data.DataColumn
        
        Private columnAdjustment1Unit As Global.System.Data.DataColumn
        
        Private columnAdjustment1UnitCost As Global.System.Data.DataColumn
        
        Private columnAdjustment1ItemCost As Global.System.Data.DataColumn
        
        Private columnAdjustment2Name As Global.System.Data.DataColumn
        
        Private columnAdjustment2Qty As Global.System.Data.DataColumn
        
        Private columnAdjustment2Unit As Global.System.Data.DataColumn
        
        Private columnAdjustment2UnitCost As Global.System.Data.DataColumn
        
        Private columnAdjustment2ItemCost As Global.System.Data.DataColumn
        
        Private columnAdjustment3Name As Global.System.Data.DataColumn
        
        Private columnAdjustment3Qty As Global.System.Data.DataColumn
        
        Private columnAdjustment3Unit As Global.System.Data.DataColumn
        
        Private columnAdjustment3UnitCost As Global.System.Data.DataColumn
        
        Private columnAdjustment3ItemCost As Global.System.Data.DataColumn
        
        Private columnAdjustment4Name As Global.System.Data.DataColumn
        
        Private columnAdjustment4Qty As Global.System.Data.DataColumn
        
        Private columnAdjustment4Unit As Global.System.Data.DataColumn
        
        Private columnAdjustment4UnitCost As Global.System.Data.DataColumn
        
        Private columnAdjustment4ItemCost As Global.System.Data.DataColumn
        
        Private columnAdjustment5Name As Global.System.Data.DataColumn
        
        Private columnAdjustment5Qty As Global.System.Data.DataColumn
        
        Private columnAdjustment5Unit As Global.System.Data.DataColumn
        
        Private columnAdjustment5UnitCost As Global.System.Data.DataColumn
        
        Private columnAdjustment5ItemCost As Global.System.Data.DataColumn
        
        Private columnAdjustment6Name As Global.System.Data.DataColumn
        
        Private columnAdjustment6Qty As Global.System.Data.DataColumn
        
        Private columnAdjustment6Unit As Global.System.Data.DataColumn
        
        Private columnAdjustment6UnitCost As Global.System.Data.DataColumn
        
        Private columnAdjustment6ItemCost As Global.System.Data.DataColumn
        
        Private columnAddAdj1Name As Global.System.Data.DataColumn
        
        Private columnAddAdj1Qty As Global.System.Data.DataColumn
        
        Private columnAddAdj1UnitCost As Global.System.Data.DataColumn
        
        Private columnAddAdj1ItemCost As Global.System.Data.DataColumn
        
        Private columnAddAdj2Name As Global.System.Data.DataColumn
        
        Private columnAddAdj2Qty As Global.System.Data.DataColumn
        
        Private columnAddAdj2UnitCost As Global.System.Data.DataColumn
        
        Private columnAddAdj2ItemCost As Global.System.Data.DataColumn
        
        Private columnAddAdj3Name As Global.System.Data.DataColumn
        
        Private columnAddAdj3Qty As Global.System.Data.DataColumn
        
        Private columnAddAdj3UnitCost As Global.System.Data.DataColumn
        
        Private columnAddAdj3ItemCost As Global.System.Data.DataColumn
        
        Private columnLumpSum1Name As Global.System.Data.DataColumn
        
        Private columnLumpSum1Cost As Global.System.Data.DataColumn
        
        Private columnLumpSum2Name As Global.System.Data.DataColumn
        
        Private columnLumpSum2Cost As Global.System.Data.DataColumn
        
        Private columnTotalRefinements As Global.System.Data.DataColumn
        
        Private columnTotalReplacementCost As Global.System.Data.DataColumn
        
        Private columnRplcCostPerSqFt As Global.System.Data.DataColumn
        
        Private columnReferenceDoc As Global.System.Data.DataColumn
        
        Private columnReferenceDate As Global.System.Data.DataColumn
        
        Private columnDepreciationDetermination As Global.System.Data.DataColumn
        
        Private columnDepreciationPercent As Global.System.Data.DataColumn
        
        Private columnComputedActualCashValue As Global.System.Data.DataColumn
        
        Private columnDepreciationOther As Global.System.Data.DataColumn
        
        Private columnDamage1Name As Global.System.Data.DataColumn
        
        Private columnDamage1Percent As Global.System.Data.DataColumn
        
        Private columnDamage1Breakdown As Global.System.Data.DataColumn
        
        Private columnDamage1ItemCost As Global.System.Data.DataColumn
        
        Private columnDamage1Value As Global.System.Data.DataColumn
        
        Private columnDamage2Name As Global.System.Data.DataColumn
        
        Private columnDamage2Percent As Global.System.Data.DataColumn
        
        Private columnDamage2Breakdown As Global.System.Data.DataColumn
        
        Private columnDamage2ItemCost As Global.System.Data.DataColumn
        
        Private columnDamage2Value As Global.System.Data.DataColumn
        
        Private columnDamage3Name As Global.System.Data.DataColumn
        
        Private columnDamage3Percent As Global.System.Data.DataColumn
        
        Private columnDamage3Breakdown As Global.System.Data.DataColumn
        
        Private columnDamage3ItemCost As Global.System.Data.DataColumn
        
        Private columnDamage3Value As Global.System.Data.DataColumn
        
        Private columnDamage4Name As Global.System.Data.DataColumn
        
        Private columnDamage4Percent As Global.System.Data.DataColumn
        
        Private columnDamage4Breakdown As Global.System.Data.DataColumn
        
        Private columnDamage4ItemCost As Global.System.Data.DataColumn
        
        Private columnDamage4Value As Global.System.Data.DataColumn
        
        Private columnDamage5Name As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Overloads Sub InitVars()
            Me.columnSubdivision = MyBase.Columns("Subdivision")
            Me.columnParcel = MyBase.Columns("Parcel")
            Me.columnLot = MyBase.Columns("Lot")
            Me.columnLowestFloorElevation = MyBase.Columns("LowestFloorElevation")
            Me.columnDatum = MyBase.Columns("Datum")
            Me.columnCommunityName = MyBase.Columns("CommunityName")
            Me.columnLatitude = MyBase.Columns("Latitude")
            Me.columnLongitude = MyBase.Columns("Longitude")
            Me.columnBName = MyBase.Columns("BName")
            Me.columnBStreet = MyBase.Columns("BStreet")
            Me.columnBCity = MyBase.Columns("BCity")
            Me.columnBState = MyBase.Columns("BState")
            Me.columnBZip = MyBase.Columns("BZip")
            Me.columnBPhone = MyBase.Columns("BPhone")
            Me.columnBCounty = MyBase.Columns("BCounty")
            Me.columnMName = MyBase.Columns("MName")
            Me.columnMStreet = MyBase.Columns("MStreet")
            Me.columnMCity = MyBase.Columns("MCity")
            Me.columnMState = MyBase.Columns("MState")
            Me.columnMZip = MyBase.Columns("MZip")
            Me.columnMPhone = MyBase.Columns("MPhone")
            Me.columnMCounty = MyBase.Columns("MCounty")
            Me.columnCareOf = MyBase.Columns("CareOf")
            Me.columnYearOfConstruction = MyBase.Columns("YearOfConstruction")
            Me.columnCauseOfDamage = MyBase.Columns("CauseOfDamage")
            Me.columnDateOfDamage = MyBase.Columns("DateOfDamage")
            Me.columnDurationOfFlood = MyBase.Columns("DurationOfFlood")
            Me.columnResidenceInfo = MyBase.Columns("ResidenceInfo")
            Me.columnStories = MyBase.Columns("Stories")
            Me.columnStructureUse = MyBase.Columns("StructureUse")
            Me.columnSprinkler = MyBase.Columns("Sprinkler")
            Me.columnConveyance = MyBase.Columns("Conveyance")
            Me.columnQuality = MyBase.Columns("Quality")
            Me.columnInspectorName = MyBase.Columns("InspectorName")
            Me.columnInspectionDate = MyBase.Columns("InspectionDate")
            Me.columnInspectorPhone = MyBase.Columns("InspectorPhone")
            Me.columnDepthAboveFloor = MyBase.Columns("DepthAboveFloor")
            Me.columnNFIPID = MyBase.Columns("NFIPID")
            Me.columnFirmPanel = MyBase.Columns("FirmPanel")
            Me.columnSuffix = MyBase.Columns("Suffix")
            Me.columnDateOfFirmPanel = MyBase.Columns("DateOfFirmPanel")
            Me.columnFirmZone = MyBase.Columns("FirmZone")
            Me.columnBFE = MyBase.Columns("BFE")
            Me.columnRegFloodway = MyBase.Columns("RegFloodway")
            Me.columnCommunityInfo = MyBase.Columns("CommunityInfo")
            Me.columnImage1 = MyBase.Columns("Image1")
            Me.columnImage2 = MyBase.Columns("Image2")
            Me.columnTotalSqFt = MyBase.Columns("TotalSqFt")
            Me.columnCostPerSqFt = MyBase.Columns("CostPerSqFt")
            Me.columnGeographicAdjustment = MyBase.Columns("GeographicAdjustment")
            Me.columnBaseCost = MyBase.Columns("BaseCost")
            Me.columnAdjustment1Name = MyBase.Columns("Adjustment1Name")
            Me.columnAdjustment1Qty = MyBase.Columns("Adjustment1Qty")
            Me.columnAdjustment1Unit = MyBase.Columns("Adjustment1Unit")
            Me.columnAdjustment1UnitCost = MyBase.Columns("Adjustment1UnitCost")
            Me.columnAdjustment1ItemCost = MyBase.Columns("Adjustment1ItemCost")
            Me.columnAdjustment2Name = MyBase.Columns("Adjustment2Name")
            Me.columnAdjustment2Qty = MyBase.Columns("Adjustment2Qty")
            Me.columnAdjustment2Unit = MyBase.Columns("Adjustment2Unit")
            Me.columnAdjustment2UnitCost = MyBase.Columns("Adjustment2UnitCost")
            Me.columnAdjustment2ItemCost = MyBase.Columns("Adjustment2ItemCost")
            Me.columnAdjustment3Name = MyBase.Columns("Adjustment3Name")
            Me.columnAdjustment3Qty = MyBase.Columns("Adjustment3Qty")
            Me.columnAdjustment3Unit = MyBase.Columns("Adjustment3Unit")
            Me.columnAdjustment3UnitCost = MyBase.Columns("Adjustment3UnitCost")
            Me.columnAdjustment3ItemCost = MyBase.Columns("Adjustment3ItemCost")
            Me.columnAdjustment4Name = MyBase.Columns("Adjustment4Name")
            Me.columnAdjustment4Qty = MyBase.Columns("Adjustment4Qty")
            Me.columnAdjustment4Unit = MyBase.Columns("Adjustment4Unit")
            Me.columnAdjustment4UnitCost = MyBase.Columns("Adjustment4UnitCost")
            Me.columnAdjustment4ItemCost = MyBase.Columns("Adjustment4ItemCost")
            Me.columnAdjustment5Name = MyBase.Columns("Adjustment5Name")
            Me.columnAdjustment5Qty = MyBase.Columns("Adjustment5Qty")
            Me.columnAdjustment5Unit = MyBase.Columns("Adjustment5Unit")
            Me.columnAdjustment5UnitCost = MyBase.Columns("Adjustment5UnitCost")
            Me.columnAdjustment5ItemCost = MyBase.Columns("Adjustment5ItemCost")
            Me.columnAdjustment6Name = MyBase.Columns("Adjustment6Name")
            Me.columnAdjustment6Qty = MyBase.Columns("Adjustment6Qty")
            Me.columnAdjustment6Unit = MyBase.Columns("Adjustment6Unit")
            Me.columnAdjustment6UnitCost = MyBase.Columns("Adjustment6UnitCost")
            Me.columnAdjustment6ItemCost = MyBase.Columns("Adjustment6ItemCost")
            Me.columnAddAdj1Name = MyBase.Columns("AddAdj1Name")
            Me.columnAddAdj1Qty = MyBase.Columns("AddAdj1Qty")
            Me.columnAddAdj1UnitCost = MyBase.Columns("AddAdj1UnitCost")
            Me.columnAddAdj1ItemCost = MyBase.Columns("AddAdj1ItemCost")
            Me.columnAddAdj2Name = MyBase.Columns("AddAdj2Name")
            Me.columnAddAdj2Qty = MyBase.Columns("AddAdj2Qty")
            Me.columnAddAdj2UnitCost = MyBase.Columns("AddAdj2UnitCost")
            Me.columnAddAdj2ItemCost = MyBase.Columns("AddAdj2ItemCost")
            Me.columnAddAdj3Name = MyBase.Columns("AddAdj3Name")
            Me.columnAddAdj3Qty = MyBase.Columns("AddAdj3Qty")
            Me.columnAddAdj3UnitCost = MyBase.Columns("AddAdj3UnitCost")
            Me.columnAddAdj3ItemCost = MyBase.Columns("AddAdj3ItemCost")
            Me.columnLumpSum1Name = MyBase.Columns("LumpSum1Name")
            Me.columnLumpSum1Cost = MyBase.Columns("LumpSum1Cost")
            Me.columnLumpSum2Name = MyBase.Columns("LumpSum2Name")
            Me.columnLumpSum2Cost = MyBase.Columns("LumpSum2Cost")
            Me.columnTotalRefinements = MyBase.Columns("TotalRefinements")
            Me.columnTotalReplacementCost = MyBase.Columns("TotalReplacementCost")
            Me.columnRplcCostPerSqFt = MyBase.Columns("RplcCostPerSqFt")
            Me.columnReferenceDoc = MyBase.Columns("ReferenceDoc")
            Me.columnReferenceDate = MyBase.Columns("ReferenceDate")
            Me.columnDepreciationDetermination = MyBase.Columns("DepreciationDetermination")
            Me.columnDepreciationPercent = MyBase.Columns("DepreciationPercent")
            Me.columnComputedActualCashValue = MyBase.Columns("ComputedActualCashValue")
            Me.columnDepreciationOther = MyBase.Columns("DepreciationOther")
            Me.columnDamage1Name = MyBase.Columns("Damage1Name")
            Me.columnDamage1Percent = MyBase.Columns("Damage1Percent")
            Me.columnDamage1Breakdown = MyBase.Columns("Damage1Breakdown")
            Me.columnDamage1ItemCost = MyBase.Columns("Damage1ItemCost")
            Me.columnDamage1Value = MyBase.Columns("Damage1Value")
            Me.columnDamage2Name = MyBase.Columns("Damage2Name")
            Me.columnDamage2Percent = MyBase.Columns("Damage2Percent")
            Me.columnDamage2Breakdown = MyBase.Columns("Damage2Breakdown")
            Me.columnDamage2ItemCost = MyBase.Columns("Damage2ItemCost")
            Me.columnDamage2Value = MyBase.Columns("Damage2Value")
            Me.columnDamage3Name = MyBase.Columns("Damage3Name")
            Me.columnDamage3Percent = MyBase.Columns("Damage3Percent")
            Me.columnDamage3Breakdown = MyBase.Columns("Damage3Breakdown")
            Me.columnDamage3ItemCost = MyBase.Columns("Damage3ItemCost")
            Me.columnDamage3Value = MyBase.Columns("Damage3Value")
            Me.columnDamage4Name = MyBase.Columns("Damage4Name")
            Me.columnDamage4Percent = MyBase.Columns("Damage4Percent")
            Me.columnDamage4Breakdown = MyBase.Columns("Damage4Breakdown")
            Me.columnDamage4ItemCost = MyBase.Columns("Damage4ItemCost")
            Me.columnDamage4Value = MyBase.Columns("Damage4Value")
            Me.columnDamage5Name = MyBase.Columns("Damage5Name")
            Me.columnDamage5Percent = MyBase.Columns("Damage5Percent")
            Me.columnDamage5Breakdown = MyBase.Columns("Damage5Breakdown")
            Me.columnDamage5ItemCost = MyBase.Columns("Damage5ItemCost")
            Me.columnDamage5Value = MyBase.Columns("Damage5Value")
            Me.columnDamage6Name = MyBase.Columns("Damage6Name")
            Me.columnDamage6Percent = MyBase.Columns("Damage6Percent")
            Me.columnDamage6Breakdown = MyBase.Columns("Damage6Breakdown")
            Me.columnDamage6ItemCost = MyBase.Columns("Damage6ItemCost")
            Me.columnDamage6Value = MyBase.Columns("Damage6Value")
            Me.columnDamage7Name = MyBase.Columns("Damage7Name")
            Me.columnDamage7Percent = MyBase.Columns("Damage7Percent")
            Me.columnDamage7Breakdown = MyBase.Columns("Damage7Breakdown")
            Me.columnDamage7ItemCost = MyBase.Columns("Damage7ItemCost")
            Me.columnDamage7Value = MyBase.Columns("Damage7Value")
            Me.columnTotalEstimatedDamages = MyBase.Columns("TotalEstimatedDamages")
            Me.columnValueOfBuilding = MyBase.Columns("ValueOfBuilding")
            Me.columnCostOfRepair = MyBase.Columns("CostOfRepair")
            Me.columnPercentDamaged = MyBase.Columns("PercentDamaged")
            Me.columnPreExistingImprovements = MyBase.Columns("PreExistingImprovements")
            Me.columnAppraisal = MyBase.Columns("Appraisal")
            Me.columnTaxAssessment = MyBase.Columns("TaxAssessment")
            Me.columnTaxFactor = MyBase.Columns("TaxFactor")
            Me.columnTaxValue = MyBase.Columns("TaxValue")
            Me.columnContractorValue = MyBase.Columns("ContractorValue")
            Me.columnCommunityValue = MyBase.Columns("CommunityValue")
            Me.columnDamageMessage = MyBase.Columns("DamageMessage")
            Me.columnRepairReconstruction = MyBase.Columns("RepairReconstruction")
            Me.columnCF1Name = MyBase.Columns("CF1Name")
            Me.columnCF1Value = MyBase.Columns("CF1Value")
            Me.columnCF2Name = MyBase.Columns("CF2Name")
            Me.columnCF2Value = MyBase.Columns("CF2Value")
            Me.columnCF3Name = MyBase.Columns("CF3Name")
            Me.columnCF3Value = MyBase.Columns("CF3Value")
            Me.columnFloodElevation = MyBase.Columns("FloodElevation")
        End Sub
        
    End Class
    
End Class
