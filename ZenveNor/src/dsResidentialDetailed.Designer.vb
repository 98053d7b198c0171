Partial Public Class dsResidentialDetailed
    Inherits Global.System.Data.DataSet
    
    Partial Public Class dtResidentialDetailDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AdddtResidentialDetailRow( _
                    ByVal Subdivision As String,  _
                    ByVal Parcel As String,  _
                    ByVal Lot As String,  _
                    ByVal LowestFloorElevation As String,  _
                    ByVal Datum As String,  _
                    ByVal CommunityName As String,  _
                    ByVal Latitude As String,  _
                    ByVal Longitude As String,  _
                    ByVal BName As String,  _
                    ByVal BStreet As String,  _
                    ByVal BCity As String,  _
                    ByVal BState As String,  _
                    ByVal BZip As String,  _
                    ByVal BPhone As String,  _
                    ByVal BCounty As String,  _
                    ByVal MName As String,  _
                    ByVal MStreet As String,  _
                    ByVal MCity As String,  _
                    ByVal MState As String,  _
                    ByVal MZip As String,  _
                    ByVal MPhone As String,  _
                    ByVal MCounty As String,  _
                    ByVal CareOf As String,  _
                    ByVal YearOfConstruction As String,  _
                    ByVal CauseOfDamage As String,  _
                    ByVal DateOfDamage As String,  _
                    ByVal DurationOfFlood As String,  _
                    ByVal ResidenceInfo As String,  _
                    ByVal Type As String,  _
                    ByVal Foundation As String,  _
                    ByVal Superstructure As String,  _
                    ByVal RoofCovering As String,  _
                    ByVal ExteriorFinish As String,  _
                    ByVal HVAC As String,  _
                    ByVal Story As String,  _
                    ByVal Quality As String,  _
                    ByVal InspectorName As String,  _
                    ByVal InspectionDate As String,  _
                    ByVal InspectorPhone As String,  _
                    ByVal DepthAboveFloor As String,  _
                    ByVal NFIPID As String,  _
                    ByVal FirmPanel As String,  _
                    ByVal Suffix As String,  _
                    ByVal DateOfFirmPanel As String,  _
                    ByVal FirmZone As String,  _
                    ByVal BFE As String,  _
                    ByVal RegFloodway As String,  _
                    ByVal CommunityInfo As String,  _
                    ByVal Image1 As String,  _
                    ByVal Image2 As String,  _
                    ByVal TotalSqFt As String,  _
                    ByVal CostPerSqFt As String,  _
                    ByVal GeographicAdjustment As String,  _
                    ByVal BaseCost As String,  _
                    ByVal Adjustment1Name As String,  _
                    ByVal Adjustment1Qty As String,  _
                    ByVal Adjustment1Unit As String,  _
                    ByVal Adjustment1UnitCost As String,  _
                    ByVal Adjustment1ItemCost As String,  _
                    ByVal Adjustment2Name As String,  _
                    ByVal Adjustment2Qty As String,  _
                    ByVal Adjustment2Unit As String,  _
                    ByVal Adjustment2UnitCost As String,  _
                    ByVal Adjustment2ItemCost As String,  _
                    ByVal Adjustment3Name As String,  _
                    ByVal Adjustment3Qty As String,  _
                    ByVal Adjustment3Unit As String,  _
                    ByVal Adjustment3UnitCost As String,  _
                    ByVal Adjustment3ItemCost As String,  _
                    ByVal Adjustment4Name As String,  _
                    ByVal Adjustment4Qty As String,  _
                    ByVal Adjustment4Unit As String,  _
                    ByVal Adjustment4UnitCost As String,  _
                    ByVal Adjustment4ItemCost As String,  _
                    ByVal Adjustment5Name As String,  _
                    ByVal Adjustment5Qty As String,  _
                    ByVal Adjustment5Unit As String,  _
                    ByVal Adjustment5UnitCost As String,  _
                    ByVal Adjustment5ItemCost As String,  _
                    ByVal Adjustment6Name As String,  _
                    ByVal Adjustment6Qty As String,  _
                    ByVal Adjustment6Unit As String,  _
                    ByVal Adjustment6UnitCost As String,  _
                    ByVal Adjustment6ItemCost As String,  _
                    ByVal Adjustment7Name As String,  _
                    ByVal Adjustment7Qty As String,  _
                    ByVal Adjustment7Unit As String,  _
                    ByVal Adjustment7UnitCost As String,  _
                    ByVal Adjustment7ItemCost As String,  _
                    ByVal AddAdj1Name As String,  _
                    ByVal AddAdj1Qty As String,  _
                    ByVal AddAdj1UnitCost As String,  _
                    ByVal AddAdj1ItemCost As String,  _
                    ByVal AddAdj2Name As String,  _
                    ByVal AddAdj2Qty As String,  _
                    ByVal AddAdj2UnitCost As String,  _
                    ByVal AddAdj2ItemCost As String,  _
                    ByVal AddAdj3Name As String,  _
                    ByVal AddAdj3Qty As String,  _
                    ByVal AddAdj3UnitCost As String,  _
                    ByVal AddAdj3ItemCost As String,  _
                    ByVal LumpSum1Name As String,  _
                    ByVal LumpSum1Cost As String,  _
                    ByVal LumpSum2Name As String,  _
                    ByVal LumpSum2Cost As String,  _
                    ByVal TotalRefinements As String,  _
                    ByVal TotalReplacementCost As String,  _
                    ByVal RplcCostPerSqFt As String,  _
                    ByVal ReferenceDoc As String,  _
                    ByVal ReferenceDate As String,  _
                    ByVal DepreciationDetermination As String,  _
                    ByVal DepreciationPercent As String,  _
                    ByVal ComputedActualCashValue As String,  _
                    ByVal DepreciationOther As String,  _
                    ByVal Damage1Name As String,  _
                    ByVal Damage1Percent As String,  _
                    ByVal Damage1Breakdown As String,  _
                    ByVal Damage1ItemCost As String,  _
                    ByVal Damage1Value As String,  _
                    ByVal Damage2Name As String,  _
                    ByVal Damage2Percent As String,  _
                    ByVal Damage2Breakdown As String,  _
                    ByVal Damage2ItemCost As String,  _
                    ByVal Damage2Value As String,  _
                    ByVal Damage3Name As String,  _
                    ByVal Damage3Percent As String,  _
                    ByVal Damage3Breakdown As String,  _
                    ByVal Damage3ItemCost As String,  _
                    ByVal Damage3Value As String,  _
                    ByVal Damage4Name As String,  _
                    ByVal Damage4Percent As String,  _
                    ByVal Damage4Breakdown As String,  _
                    ByVal Damage4ItemCost As String,  _
                    ByVal Damage4Value As String,  _
                    ByVal Damage5Name As String,  _
                    ByVal Damage5Percent As String,  _
                    ByVal Damage5Breakdown As String,  _
                    ByVal Damage5ItemCost As String,  _
                    ByVal Damage5Value As String,  _
                    ByVal Damage6Name As String,  _
                    ByVal Damage6Percent As String,  _
                    ByVal Damage6Breakdown As String,  _
                    ByVal Damage6ItemCost As String,  _
                    ByVal Damage6Value As String,  _
                    ByVal Damage7Name As String,  _
                    ByVal Damage7Percent As String,  _
                    ByVal Damage7Breakdown As String,  _
                    ByVal Damage7ItemCost As String,  _
                    ByVal Damage7Value As String,  _
                    ByVal Damage8Name As String,  _
                    ByVal Damage8Percent As String,  _
                    ByVal Damage8Breakdown As String,  _
                    ByVal Damage8ItemCost As String,  _
                    ByVal Damage8Value As String,  _
                    ByVal Damage9Name As String,  _
                    ByVal Damage9Percent As String,  _
                    ByVal Damage9Breakdown As String,  _
                    ByVal Damage9ItemCost As String,  _
                    ByVal Damage9Value As String,  _
                    ByVal Damage10Name As String,  _
                    ByVal Damage10Percent As String,  _
                    ByVal Damage10Breakdown As String,  _
                    ByVal Damage10ItemCost As String,  _
                    ByVal Damage10value As String,  _
                    ByVal Damage11Name As String,  _
                    ByVal Damage11Percent As String,  _
                    ByVal Damage11Breakdown As String,  _
                    ByVal Damage11ItemCost As String,  _
                    ByVal Damage11Value As String,  _
                    ByVal Damage12Name As String,  _
                    ByVal Damage12Percent As String,  _
                    ByVal Damage12Breakdown As String,  _
                    ByVal Damage12ItemCost As String,  _
                    ByVal Damage12Value As String,  _
                    ByVal TotalEstimatedDamages As String,  _
                    ByVal ValueOfBuilding As String,  _
                    ByVal CostOfRepair As String,  _
                    ByVal PercentDamaged As String,  _
                    ByVal PreExistingImprovements As String,  _
                    ByVal Appraisal As String,  _
                    ByVal TaxAssessment As String,  _
                    ByVal TaxFactor As String,  _
                    ByVal TaxValue As String,  _
                    ByVal ContractorValue As String,  _
                    ByVal CommunityValue As String,  _
                    ByVal DamageMessage As String,  _
                    ByVal RepairReconstruction As String,  _
                    ByVal CF1Name As String,  _
                    ByVal CF1Value As String,  _
                    ByVal CF2Name As String,  _
                    ByVal CF2Value As String,  _
                    ByVal CF3Name As String,  _
                    ByVal CF3Value As String,  _
                    ByVal FloodElevation As String) As dtResidentialDetailRow
            Dim rowdtResidentialDetailRow As dtResidentialDetailRow = CType(Me.NewRow,dtResidentialDetailRow)
            Dim columnValuesArray() As Object = New Object() {Subdivision, Parcel, Lot, LowestFloorElevation, Datum, CommunityName, Latitude, Longitude, BName, BStreet, BCity, BState, BZip, BPhone, BCounty, MName, MStreet, MCity, MState, MZip, MPhone, MCounty, CareOf, YearOfConstruction, CauseOfDamage, DateOfDamage, DurationOfFlood, ResidenceInfo, Type, Foundation, Superstructure, RoofCovering, ExteriorFinish, HVAC, Story, Quality, InspectorName, InspectionDate, InspectorPhone, DepthAboveFloor, NFIPID, FirmPanel, Suffix, DateOfFirmPanel, FirmZone, BFE, RegFloodway, CommunityInfo, Image1, Image2, TotalSqFt, CostPerSqFt, GeographicAdjustment, BaseCost, Adjustment1Name, Adjustment1Qty, Adjustment1Unit, Adjustment1UnitCost, Adjustment1ItemCost, Adjustment2Name, Adjustment2Qty, Adjustment2Unit, Adjustment2UnitCost, Adjustment2ItemCost, Adjustment3Name, Adjustment3Qty, Adjustment3Unit, Adjustment3UnitCost, Adjustment3ItemCost, Adjustment4Name, Adjustment4Qty, Adjustment4Unit, Adjustment4UnitCost, Adjustment4ItemCost, Adjustment5Name, Adjustment5Qty, Adjustment5Unit, Adjustment5UnitCost, Adjustment5ItemCost, Adjustment6Name, Adjustment6Qty, Adjustment6Unit, Adjustment6UnitCost, Adjustment6ItemCost, Adjustment7Name, Adjustment7Qty, Adjustment7Unit, Adjustment7UnitCost, Adjustment7ItemCost, AddAdj1Name, AddAdj1Qty, AddAdj1UnitCost, AddAdj1ItemCost, AddAdj2Name, AddAdj2Qty, AddAdj2UnitCost, AddAdj2ItemCost, AddAdj3Name, AddAdj3Qty, AddAdj3UnitCost, AddAdj3ItemCost, LumpSum1Name, LumpSum1Cost, LumpSum2Name, LumpSum2Cost, TotalRefinements, TotalReplacementCost, RplcCostPerSqFt, ReferenceDoc, ReferenceDate, DepreciationDetermination, DepreciationPercent, ComputedActualCashValue, DepreciationOther, Damage1Name, Damage1Percent, Damage1Breakdown, Damage1ItemCost, Damage1Value, Damage2Name, Damage2Percent, Damage2Breakdown, Damage2ItemCost, Damage2Value, Damage3Name, Damage3Percent, Damage3Breakdown, Damage3ItemCost, Damage3Value, Damage4Name, Damage4Percent, Damage4Breakdown, Damage4ItemCost, Damage4Value, Damage5Name, Damage5Percent, Damage5Breakdown, Damage5ItemCost, Damage5Value, Damage6Name, Damage6Percent, Damage6Breakdown, Damage6ItemCost, Damage6Value, Damage7Name, Damage7Percent, Damage7Breakdown, Damage7ItemCost, Damage7Value, Damage8Name, Damage8Percent, Damage8Breakdown, Damage8ItemCost, Damage8Value, Damage9Name, Damage9Percent, Damage9Breakdown, Damage9ItemCost, Damage9Value, Damage10Name, Damage10Percent, Damage10Breakdown, Damage10ItemCost, Damage10value, Damage11Name, Damage11Percent, Damage11Breakdown, Damage11ItemCost, Damage11Value, Damage12Name, Damage12Percent, Damage12Breakdown, Damage12ItemCost, Damage12Value, TotalEstimatedDamages, ValueOfBuilding, CostOfRepair, PercentDamaged, PreExistingImprovements, Appraisal, TaxAssessment, TaxFactor, TaxValue, ContractorValue, CommunityValue, DamageMessage, RepairReconstruction, CF1Name, CF1Value, CF2Name, CF2Value, CF3Name, CF3Value, FloodElevation}
            rowdtResidentialDetailRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowdtResidentialDetailRow)
            Return rowdtResidentialDetailRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As dtResidentialDetailDataTable = CType(MyBase.Clone,dtResidentialDetailDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New dtResidentialDetailDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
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
            Me.columnType = MyBase.Columns("Type")
            Me.columnFoundation = MyBase.Columns("Foundation")
            Me.columnSuperstructure = MyBase.Columns("Superstructure")
            Me.columnRoofCovering = MyBase.Columns("RoofCovering")
            Me.columnExteriorFinish = MyBase.Columns("ExteriorFinish")
            Me.columnHVAC = MyBase.Columns("HVAC")
            Me.columnStory = MyBase.Columns("Story")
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
            Me.columnAdjustment7Name = MyBase.Columns("Adjustment7Name")
            Me.columnAdjustment7Qty = MyBase.Columns("Adjustment7Qty")
            Me.columnAdjustment7Unit = MyBase.Columns("Adjustment7Unit")
            Me.columnAdjustment7UnitCost = MyBase.Columns("Adjustment7UnitCost")
            Me.columnAdjustment7ItemCost = MyBase.Columns("Adjustment7ItemCost")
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
            Me.columnDamage8Name = MyBase.Columns("Damage8Name")
            Me.columnDamage8Percent = MyBase.Columns("Damage8Percent")
            Me.columnDamage8Breakdown = MyBase.Columns("Damage8Breakdown")
            Me.columnDamage8ItemCost = MyBase.Columns("Damage8ItemCost")
            Me.columnDamage8Value = MyBase.Columns("Damage8Value")
            Me.columnDamage9Name = MyBase.Columns("Damage9Name")
            Me.columnDamage9Percent = MyBase.Columns("Damage9Percent")
            Me.columnDamage9Breakdown = MyBase.Columns("Damage9Breakdown")
            Me.columnDamage9ItemCost = MyBase.Columns("Damage9ItemCost")
            Me.columnDamage9Value = MyBase.Columns("Damage9Value")
            Me.columnDamage10Name = MyBase.Columns("Damage10Name")
            Me.columnDamage10Percent = MyBase.Columns("Damage10Percent")
            Me.columnDamage10Breakdown = MyBase.Columns("Damage10Breakdown")
            Me.columnDamage10ItemCost = MyBase.Columns("Damage10ItemCost")
            Me.columnDamage10value = MyBase.Columns("Damage10value")
            Me.columnDamage11Name = MyBase.Columns("Damage11Name")
            Me.columnDamage11Percent = MyBase.Columns("Damage11Percent")
            Me.columnDamage11Breakdown = MyBase.Columns("Damage11Breakdown")
            Me.columnDamage11ItemCost = MyBase.Columns("Damage11ItemCost")
            Me.columnDamage11Value = MyBase.Columns("Damage11Value")
            Me.columnDamage12Name = MyBase.Columns("Damage12Name")
            Me.columnDamage12Percent = MyBase.Columns("Damage12Percent")
            Me.columnDamage12Breakdown = MyBase.Columns("Damage12Breakdown")
            Me.columnDamage12ItemCost = MyBase.Columns("Damage12ItemCost")
            Me.columnDamage12Value = MyBase.Columns("Damage12Value")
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
