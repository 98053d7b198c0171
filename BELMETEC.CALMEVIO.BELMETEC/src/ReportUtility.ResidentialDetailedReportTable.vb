Imports System.Data.SqlClient
Imports System.Math

Partial Public Class ReportUtility
    Inherits DataAccess

#Region " Report Functions "

#Region " CreateReportTable "

    '------------------------------------------------ 
    'CreateResidentialDetailedReportTable()
    '------------------------------------------------    
    Public Shared Function CreateResidentialDetailedReportTable() As DataTable

        ' Builds the schema only: 201 String columns and zero rows. The function reads and writes
        ' no shared fields and creates a new DataTable each time. A caller can add rows or columns
        ' to the table it gets back without affecting any other caller. Every column keeps the
        ' default AllowDBNull of True, so a field that is never set reads back as DBNull.Value,
        ' not as an empty string.
        Dim myReportTable As New DataTable
        ' A DataColumn can belong to only one DataTable at a time. Adding one that already sits in
        ' another table throws ArgumentException, which is why every column here is a fresh
        ' instance made on each call. These declarations are in the same order as the Add calls
        ' below, so a column's ordinal equals its place in this list.
        Dim ColSubdivision As New DataColumn
        ' Each Dim with As New runs the parameterless DataColumn constructor. That leaves DataType
        ' as String and MaxLength at its default of -1, so no column in this table limits the
        ' length of its text. The locals are used only to set up and add the columns. Once the
        ' table is returned, callers reach the same column objects through its Columns collection,
        ' by name or by ordinal.
        Dim ColParcel As New DataColumn
        Dim ColLot As New DataColumn
        Dim ColLowestFloorElevation As New DataColumn
        Dim ColDatum As New DataColumn
        Dim ColCommunityName As New DataColumn
        Dim ColLatitude As New DataColumn
        Dim ColLongitude As New DataColumn
        ' ColBName through ColBCounty become the seven B columns at ordinals 8 to 14. ColMName
        ' through ColMCounty below become eight M columns at 15 to 22, and CareOf follows at 23.
        Dim ColBName As New DataColumn
        Dim ColBStreet As New DataColumn
        Dim ColBCity As New DataColumn
        Dim ColBState As New DataColumn
        Dim ColBZip As New DataColumn
        Dim ColBPhone As New DataColumn
        Dim ColBCounty As New DataColumn
        ' MHouseNumber sits at 16, between MName and MStreet. Because of that, every M column
        ' after MName is one ordinal further from its B counterpart than MName is. BName is 8 and
        ' MName is 15, a gap of 7, but BStreet is 9 and MStreet is 17, a gap of 8. Code that finds
        ' an M column by adding a fixed offset to a B ordinal gets the wrong column for every
        ' field after the name.
        Dim ColMName As New DataColumn
        Dim ColMHouseNumber As New DataColumn
        Dim ColMStreet As New DataColumn
        Dim ColMCity As New DataColumn
        Dim ColMState As New DataColumn
        Dim ColMZip As New DataColumn
        Dim ColMPhone As New DataColumn
        Dim ColMCounty As New DataColumn
        Dim ColCareOf As New DataColumn
        ' YearOfConstruction opens the block commented as Risk Determination Cover Sheet. That
        ' block runs from ordinal 24 to Image2 at 50, 27 columns in all.
        Dim ColYearOfConstruction As New DataColumn
        Dim ColCauseOfDamage As New DataColumn
        Dim ColDateOfDamage As New DataColumn
        Dim ColDurationOfFlood As New DataColumn
        Dim ColResidenceInfo As New DataColumn
        Dim ColType As New DataColumn
        Dim ColFoundation As New DataColumn
        Dim ColSuperstructure As New DataColumn
        Dim ColRoofCovering As New DataColumn
        Dim ColExteriorFinish As New DataColumn
        Dim ColHVAC As New DataColumn
        Dim ColStory As New DataColumn
        Dim ColQuality As New DataColumn
        Dim ColInspectorName As New DataColumn
        Dim ColInspectionDate As New DataColumn
        Dim ColInspectorPhone As New DataColumn
        Dim ColDepthAboveFloor As New DataColumn
        Dim ColNFIPID As New DataColumn
        Dim ColFirmPanel As New DataColumn
        Dim ColSuffix As New DataColumn
        Dim ColDateOfFirmPanel As New DataColumn
        Dim ColFirmZone As New DataColumn
        Dim ColBFE As New DataColumn
        Dim ColRegFloodway As New DataColumn
        Dim ColCommunityInfo As New DataColumn
        Dim ColImage1 As New DataColumn
        Dim ColImage2 As New DataColumn
        ' TotalSqFt begins the estimate columns at ordinal 51. That run continues through
        ' DepreciationOther at 114, 64 columns in all.
        Dim ColTotalSqFt As New DataColumn
        Dim ColCostPerSqFt As New DataColumn
        Dim ColGeographicAdjustment As New DataColumn
        Dim ColBaseCost As New DataColumn
        ' Adjustment slot n starts with its Name column at ordinal 55 + 5 × (n − 1). For n = 3
        ' that gives 65, and Adjustment3ItemCost, the fifth column of the slot, is then 65 + 4 =
        ' 69.
        Dim ColAdjustment1Name As New DataColumn
        Dim ColAdjustment1Qty As New DataColumn
        Dim ColAdjustment1Unit As New DataColumn
        Dim ColAdjustment1UnitCost As New DataColumn
        Dim ColAdjustment1ItemCost As New DataColumn
        Dim ColAdjustment2Name As New DataColumn
        Dim ColAdjustment2Qty As New DataColumn
        Dim ColAdjustment2Unit As New DataColumn
        Dim ColAdjustment2UnitCost As New DataColumn
        Dim ColAdjustment2ItemCost As New DataColumn
        Dim ColAdjustment3Name As New DataColumn
        Dim ColAdjustment3Qty As New DataColumn
        Dim ColAdjustment3Unit As New DataColumn
        Dim ColAdjustment3UnitCost As New DataColumn
        Dim ColAdjustment3ItemCost As New DataColumn
        Dim ColAdjustment4Name As New DataColumn
        Dim ColAdjustment4Qty As New DataColumn
        Dim ColAdjustment4Unit As New DataColumn
        Dim ColAdjustment4UnitCost As New DataColumn
        Dim ColAdjustment4ItemCost As New DataColumn
        Dim ColAdjustment5Name As New DataColumn
        Dim ColAdjustment5Qty As New DataColumn
        Dim ColAdjustment5Unit As New DataColumn
        Dim ColAdjustment5UnitCost As New DataColumn
        Dim ColAdjustment5ItemCost As New DataColumn
        Dim ColAdjustment6Name As New DataColumn
        Dim ColAdjustment6Qty As New DataColumn
        Dim ColAdjustment6Unit As New DataColumn
        Dim ColAdjustment6UnitCost As New DataColumn
        Dim ColAdjustment6ItemCost As New DataColumn
        Dim ColAdjustment7Name As New DataColumn
        Dim ColAdjustment7Qty As New DataColumn
        Dim ColAdjustment7Unit As New DataColumn
        Dim ColAdjustment7UnitCost As New DataColumn
        Dim ColAdjustment7ItemCost As New DataColumn
        ' AddAdj slot n starts at ordinal 90 + 4 × (n − 1). The stride is four instead of five
        ' because the slot has one column fewer. AddAdj2Name is 94, and AddAdj3ItemCost is 90 + 8
        ' + 3 = 101.
        Dim ColAddAdj1Name As New DataColumn
        Dim ColAddAdj1Qty As New DataColumn
        Dim ColAddAdj1UnitCost As New DataColumn
        Dim ColAddAdj1ItemCost As New DataColumn
        Dim ColAddAdj2Name As New DataColumn
        Dim ColAddAdj2Qty As New DataColumn
        Dim ColAddAdj2UnitCost As New DataColumn
        Dim ColAddAdj2ItemCost As New DataColumn
        Dim ColAddAdj3Name As New DataColumn
        Dim ColAddAdj3Qty As New DataColumn
        Dim ColAddAdj3UnitCost As New DataColumn
        Dim ColAddAdj3ItemCost As New DataColumn
        ' LumpSum1Name, LumpSum1Cost, LumpSum2Name and LumpSum2Cost take ordinals 102 to 105, in
        ' that order.
        Dim ColLumpSum1Name As New DataColumn
        Dim ColLumpSum1Cost As New DataColumn
        Dim ColLumpSum2Name As New DataColumn
        Dim ColLumpSum2Cost As New DataColumn
        Dim ColTotalRefinements As New DataColumn
        Dim ColTotalReplacementCost As New DataColumn
        Dim ColRplcCostPerSqFt As New DataColumn
        Dim ColReferenceDoc As New DataColumn
        Dim ColReferenceDate As New DataColumn
        Dim ColDepreciationDetermination As New DataColumn
        Dim ColDepreciationPercent As New DataColumn
        Dim ColComputedActualCashValue As New DataColumn
        Dim ColDepreciationOther As New DataColumn
        ' Damage slot n starts at ordinal 115 + 5 × (n − 1). Damage4Name is 115 + 15 = 130, and
        ' Damage13Value, the last column of the block, is 115 + 60 + 4 = 179.
        Dim ColDamage1Name As New DataColumn
        Dim ColDamage1Percent As New DataColumn
        Dim ColDamage1Breakdown As New DataColumn
        Dim ColDamage1ItemCost As New DataColumn
        Dim ColDamage1Value As New DataColumn
        Dim ColDamage2Name As New DataColumn
        Dim ColDamage2Percent As New DataColumn
        Dim ColDamage2Breakdown As New DataColumn
        Dim ColDamage2ItemCost As New DataColumn
        Dim ColDamage2Value As New DataColumn
        Dim ColDamage3Name As New DataColumn
        Dim ColDamage3Percent As New DataColumn
        Dim ColDamage3Breakdown As New DataColumn
        Dim ColDamage3ItemCost As New DataColumn
        Dim ColDamage3Value As New DataColumn
        Dim ColDamage4Name As New DataColumn
        Dim ColDamage4Percent As New DataColumn
        Dim ColDamage4Breakdown As New DataColumn
        Dim ColDamage4ItemCost As New DataColumn
        Dim ColDamage4Value As New DataColumn
        Dim ColDamage5Name As New DataColumn
        Dim ColDamage5Percent As New DataColumn
        Dim ColDamage5Breakdown As New DataColumn
        Dim ColDamage5ItemCost As New DataColumn
        Dim ColDamage5Value As New DataColumn
        Dim ColDamage6Name As New DataColumn
        Dim ColDamage6Percent As New DataColumn
        Dim ColDamage6Breakdown As New DataColumn
        Dim ColDamage6ItemCost As New DataColumn
        Dim ColDamage6Value As New DataColumn
        Dim ColDamage7Name As New DataColumn
        Dim ColDamage7Percent As New DataColumn
        Dim ColDamage7Breakdown As New DataColumn
        Dim ColDamage7ItemCost As New DataColumn
        Dim ColDamage7Value As New DataColumn
        Dim ColDamage8Name As New DataColumn
        Dim ColDamage8Percent As New DataColumn
        Dim ColDamage8Breakdown As New DataColumn
        Dim ColDamage8ItemCost As New DataColumn
        Dim ColDamage8Value As New DataColumn
        Dim ColDamage9Name As New DataColumn
        Dim ColDamage9Percent As New DataColumn
        Dim ColDamage9Breakdown As New DataColumn
        Dim ColDamage9ItemCost As New DataColumn
        Dim ColDamage9Value As New DataColumn
        Dim ColDamage10Name As New DataColumn
        Dim ColDamage10Percent As New DataColumn
        Dim ColDamage10Breakdown As New DataColumn
        Dim ColDamage10ItemCost As New DataColumn
        Dim ColDamage10Value As New DataColumn
        Dim ColDamage11Name As New DataColumn
        Dim ColDamage11Percent As New DataColumn
        Dim ColDamage11Breakdown As New DataColumn
        Dim ColDamage11ItemCost As New DataColumn
        Dim ColDamage11Value As New DataColumn
        Dim ColDamage12Name As New DataColumn
        Dim ColDamage12Percent As New DataColumn
        Dim ColDamage12Breakdown As New DataColumn
        Dim ColDamage12ItemCost As New DataColumn
        Dim ColDamage12Value As New DataColumn
        Dim ColDamage13Name As New DataColumn
        Dim ColDamage13Percent As New DataColumn
        Dim ColDamage13Breakdown As New DataColumn
        Dim ColDamage13ItemCost As New DataColumn
        Dim ColDamage13Value As New DataColumn
        ' TotalEstimatedDamages through RepairReconstruction are thirteen single columns at
        ' ordinals 180 to 192, declared in the same order in which they are added.
        Dim ColTotalEstimatedDamages As New DataColumn
        Dim ColValueOfBuilding As New DataColumn
        Dim ColCostOfRepair As New DataColumn
        Dim ColPercentDamaged As New DataColumn
        Dim ColPreExistingImprovements As New DataColumn
        Dim ColAppraisal As New DataColumn
        Dim ColTaxAssessment As New DataColumn
        Dim ColTaxFactor As New DataColumn
        Dim ColTaxValue As New DataColumn
        Dim ColContractorValue As New DataColumn
        Dim ColCommunityValue As New DataColumn
        Dim ColDamageMessage As New DataColumn
        Dim ColRepairReconstruction As New DataColumn
        ' CF slot n has its Name at ordinal 193 + 2 × (n − 1), with its Value immediately after.
        ' CF2Name is 195 and CF2Value is 196.
        Dim ColCF1Name As New DataColumn
        Dim ColCF1Value As New DataColumn
        Dim ColCF2Name As New DataColumn
        Dim ColCF2Value As New DataColumn
        Dim ColCF3Name As New DataColumn
        Dim ColCF3Value As New DataColumn
        Dim ColCFCount As New DataColumn
        Dim ColFloodElevation As New DataColumn

        '===========================================================


        'Community Information 
        ColSubdivision.DataType = System.Type.GetType("System.String")
        ' ColumnName is set before Add, so the column joins the table already named. The
        ' collection's lookup by name ignores case when only one column matches, so a read of
        ' row("subdivision") also finds this column.
        ColSubdivision.ColumnName = "Subdivision"
        ' This first Add gets ordinal 0, and every later Add gets the next ordinal. Code that
        ' reads a row by index depends on this order, and inserting or removing a column shifts
        ' every ordinal after it. Adding a second column with a name already in the table throws
        ' DuplicateNameException, so new names must be unique.
        myReportTable.Columns.Add(ColSubdivision)


        ' The type is looked up by name when the code runs, so a misspelled name is not caught at
        ' compile time. Because the column is String, an identifier such as "007" stays "007"
        ' instead of losing its leading zeros. A DataType cannot be changed once the table holds
        ' rows, so every type must be fixed here, before the first row is added.
        ColParcel.DataType = System.Type.GetType("System.String")
        ColParcel.ColumnName = "Parcel"
        ' Parcel lands at ordinal 1. A field that was never set holds DBNull.Value, so
        ' CStr(row("Parcel")) throws InvalidCastException. By contrast, row("Parcel").ToString()
        ' returns an empty String, and row.Field(Of String)("Parcel") returns Nothing.
        myReportTable.Columns.Add(ColParcel)

        ' System.Type.GetType runs once for each column, 201 times per call. Every call resolves
        ' to the same Type object for System.String, so all the columns share one type.
        ColLot.DataType = System.Type.GetType("System.String")
        ColLot.ColumnName = "Lot"
        myReportTable.Columns.Add(ColLot)

        ' Elevations are stored as text, so comparing LowestFloorElevation with BFE or
        ' FloodElevation needs both values parsed first. Compared as strings, "9.5" sorts after
        ' "10.2" because '9' comes after '1'.
        ColLowestFloorElevation.DataType = System.Type.GetType("System.String")
        ColLowestFloorElevation.ColumnName = "LowestFloorElevation"
        myReportTable.Columns.Add(ColLowestFloorElevation)

        ColDatum.DataType = System.Type.GetType("System.String")
        ' Datum at ordinal 4 is a text column of its own. The table holds no link between it and
        ' the elevation columns at 3, 46 and 200.
        ColDatum.ColumnName = "Datum"
        myReportTable.Columns.Add(ColDatum)

        ' CommunityName at 5 and CommunityInfo at 48 are separate columns. Filling one leaves the
        ' other at DBNull.Value.
        ColCommunityName.DataType = System.Type.GetType("System.String")
        ColCommunityName.ColumnName = "CommunityName"
        myReportTable.Columns.Add(ColCommunityName)

        ' Latitude and Longitude are text with no range check. Each value keeps whatever decimal
        ' separator and precision it was written with.
        ColLatitude.DataType = System.Type.GetType("System.String")
        ColLatitude.ColumnName = "Latitude"
        myReportTable.Columns.Add(ColLatitude)

        ColLongitude.DataType = System.Type.GetType("System.String")
        ColLongitude.ColumnName = "Longitude"
        myReportTable.Columns.Add(ColLongitude)

        ' The B and M groups have the same fields except MHouseNumber, which exists only in the M
        ' group. Code that copies one address group into the other has no B column for the house
        ' number.
        ColBName.DataType = System.Type.GetType("System.String")
        ColBName.ColumnName = "BName"
        myReportTable.Columns.Add(ColBName)

        ColBStreet.DataType = System.Type.GetType("System.String")
        ColBStreet.ColumnName = "BStreet"
        myReportTable.Columns.Add(ColBStreet)

        ColBCity.DataType = System.Type.GetType("System.String")
        ColBCity.ColumnName = "BCity"
        myReportTable.Columns.Add(ColBCity)

        ColBState.DataType = System.Type.GetType("System.String")
        ColBState.ColumnName = "BState"
        myReportTable.Columns.Add(ColBState)

        ' BZip and MZip are text, so a ZIP+4 value such as one with a hyphen is stored unchanged
        ' rather than rejected or converted.
        ColBZip.DataType = System.Type.GetType("System.String")
        ColBZip.ColumnName = "BZip"
        myReportTable.Columns.Add(ColBZip)

        ColBPhone.DataType = System.Type.GetType("System.String")
        ColBPhone.ColumnName = "BPhone"
        myReportTable.Columns.Add(ColBPhone)

        ColBCounty.DataType = System.Type.GetType("System.String")
        ColBCounty.ColumnName = "BCounty"
        myReportTable.Columns.Add(ColBCounty)

        ColMName.DataType = System.Type.GetType("System.String")
        ColMName.ColumnName = "MName"
        myReportTable.Columns.Add(ColMName)

        ColMHouseNumber.DataType = System.Type.GetType("System.String")
        ColMHouseNumber.ColumnName = "MHouseNumber"
        myReportTable.Columns.Add(ColMHouseNumber)

        ColMStreet.DataType = System.Type.GetType("System.String")
        ColMStreet.ColumnName = "MStreet"
        myReportTable.Columns.Add(ColMStreet)

        ColMCity.DataType = System.Type.GetType("System.String")
        ColMCity.ColumnName = "MCity"
        myReportTable.Columns.Add(ColMCity)

        ColMState.DataType = System.Type.GetType("System.String")
        ColMState.ColumnName = "MState"
        myReportTable.Columns.Add(ColMState)

        ColMZip.DataType = System.Type.GetType("System.String")
        ColMZip.ColumnName = "MZip"
        myReportTable.Columns.Add(ColMZip)

        ColMPhone.DataType = System.Type.GetType("System.String")
        ColMPhone.ColumnName = "MPhone"
        myReportTable.Columns.Add(ColMPhone)

        ColMCounty.DataType = System.Type.GetType("System.String")
        ColMCounty.ColumnName = "MCounty"
        myReportTable.Columns.Add(ColMCounty)

        ' CareOf is the last column of the block commented as Community Information, at ordinal
        ' 23, so that block holds 24 columns.
        ColCareOf.DataType = System.Type.GetType("System.String")
        ColCareOf.ColumnName = "CareOf"
        myReportTable.Columns.Add(ColCareOf)

        'Risk Determination Cover Sheet

        ColYearOfConstruction.DataType = System.Type.GetType("System.String")
        ' YearOfConstruction is text, so sorting a view by it orders by character. "999" comes
        ' after "1978" because '9' is greater than '1'. Years sort correctly only while every
        ' value has the same number of digits.
        ColYearOfConstruction.ColumnName = "YearOfConstruction"
        myReportTable.Columns.Add(ColYearOfConstruction)

        ColCauseOfDamage.DataType = System.Type.GetType("System.String")
        ColCauseOfDamage.ColumnName = "CauseOfDamage"
        myReportTable.Columns.Add(ColCauseOfDamage)

        ' The date columns are String, so the table does not check that a value is a valid date
        ' and keeps whatever format the filler writes. Sorting on these columns is by text, not by
        ' time.
        ColDateOfDamage.DataType = System.Type.GetType("System.String")
        ColDateOfDamage.ColumnName = "DateOfDamage"
        myReportTable.Columns.Add(ColDateOfDamage)

        ' The table keeps no unit with DurationOfFlood. "3" and "3 days" are both accepted, and
        ' they compare as different strings.
        ColDurationOfFlood.DataType = System.Type.GetType("System.String")
        ColDurationOfFlood.ColumnName = "DurationOfFlood"
        myReportTable.Columns.Add(ColDurationOfFlood)

        ColResidenceInfo.DataType = System.Type.GetType("System.String")
        ColResidenceInfo.ColumnName = "ResidenceInfo"
        myReportTable.Columns.Add(ColResidenceInfo)

        ' Type, Foundation, Superstructure, RoofCovering, ExteriorFinish, HVAC, Story and Quality
        ' take ordinals 29 to 36. Each accepts any text, because no list of allowed values or
        ' constraint is attached to these columns.
        ColType.DataType = System.Type.GetType("System.String")
        ColType.ColumnName = "Type"
        myReportTable.Columns.Add(ColType)

        ColFoundation.DataType = System.Type.GetType("System.String")
        ColFoundation.ColumnName = "Foundation"
        myReportTable.Columns.Add(ColFoundation)

        ColSuperstructure.DataType = System.Type.GetType("System.String")
        ColSuperstructure.ColumnName = "Superstructure"
        myReportTable.Columns.Add(ColSuperstructure)

        ColRoofCovering.DataType = System.Type.GetType("System.String")
        ColRoofCovering.ColumnName = "RoofCovering"
        myReportTable.Columns.Add(ColRoofCovering)

        ColExteriorFinish.DataType = System.Type.GetType("System.String")
        ColExteriorFinish.ColumnName = "ExteriorFinish"
        myReportTable.Columns.Add(ColExteriorFinish)

        ColHVAC.DataType = System.Type.GetType("System.String")
        ColHVAC.ColumnName = "HVAC"
        myReportTable.Columns.Add(ColHVAC)

        ' Story is text, so a value such as "1.5" stays exactly as written. It is not truncated
        ' the way it would be in an integer column.
        ColStory.DataType = System.Type.GetType("System.String")
        ColStory.ColumnName = "Story"
        myReportTable.Columns.Add(ColStory)

        ColQuality.DataType = System.Type.GetType("System.String")
        ColQuality.ColumnName = "Quality"
        myReportTable.Columns.Add(ColQuality)

        ColInspectorName.DataType = System.Type.GetType("System.String")
        ColInspectorName.ColumnName = "InspectorName"
        myReportTable.Columns.Add(ColInspectorName)

        ColInspectionDate.DataType = System.Type.GetType("System.String")
        ColInspectionDate.ColumnName = "InspectionDate"
        myReportTable.Columns.Add(ColInspectionDate)

        ' BPhone, MPhone and InspectorPhone, at ordinals 13, 21 and 39, are all text. Parentheses,
        ' dashes and spaces survive exactly as written, and no phone format is checked.
        ColInspectorPhone.DataType = System.Type.GetType("System.String")
        ColInspectorPhone.ColumnName = "InspectorPhone"
        myReportTable.Columns.Add(ColInspectorPhone)

        ' DepthAboveFloor at ordinal 40 accepts a negative, zero or blank value as readily as a
        ' positive one. The table applies no range to it.
        ColDepthAboveFloor.DataType = System.Type.GetType("System.String")
        ColDepthAboveFloor.ColumnName = "DepthAboveFloor"
        myReportTable.Columns.Add(ColDepthAboveFloor)

        ' NFIPID, FirmPanel, Suffix and DateOfFirmPanel take ordinals 41 to 44 as separate text
        ' columns. The table never joins a panel value and its suffix into one string.
        ColNFIPID.DataType = System.Type.GetType("System.String")
        ColNFIPID.ColumnName = "NFIPID"
        myReportTable.Columns.Add(ColNFIPID)

        ColFirmPanel.DataType = System.Type.GetType("System.String")
        ColFirmPanel.ColumnName = "FirmPanel"
        myReportTable.Columns.Add(ColFirmPanel)

        ColSuffix.DataType = System.Type.GetType("System.String")
        ColSuffix.ColumnName = "Suffix"
        myReportTable.Columns.Add(ColSuffix)

        ColDateOfFirmPanel.DataType = System.Type.GetType("System.String")
        ColDateOfFirmPanel.ColumnName = "DateOfFirmPanel"
        myReportTable.Columns.Add(ColDateOfFirmPanel)

        ' FirmZone at ordinal 45 is compared as text. Case sensitivity follows the table's
        ' CaseSensitive property, which is False for a table created on its own like this one. A
        ' DataView filter for 'zone' therefore also matches 'ZONE'.
        ColFirmZone.DataType = System.Type.GetType("System.String")
        ColFirmZone.ColumnName = "FirmZone"
        myReportTable.Columns.Add(ColFirmZone)

        ' BFE lands at ordinal 46. Its value is neither converted nor checked, so "12" and "12.0"
        ' count as different strings even though they parse to the same number.
        ColBFE.DataType = System.Type.GetType("System.String")
        ColBFE.ColumnName = "BFE"
        myReportTable.Columns.Add(ColBFE)

        ColRegFloodway.DataType = System.Type.GetType("System.String")
        ColRegFloodway.ColumnName = "RegFloodway"
        myReportTable.Columns.Add(ColRegFloodway)

        ColCommunityInfo.DataType = System.Type.GetType("System.String")
        ColCommunityInfo.ColumnName = "CommunityInfo"
        myReportTable.Columns.Add(ColCommunityInfo)

        ' The image columns hold text, not byte arrays. A report that reads them gets back
        ' whatever string the filler stored.
        ColImage1.DataType = System.Type.GetType("System.String")
        ColImage1.ColumnName = "Image1"
        myReportTable.Columns.Add(ColImage1)

        ' Only two image slots exist. A third column added after this one would push TotalSqFt
        ' from 51 to 52 and move every later ordinal up by one, including FloodElevation from 200
        ' to 201.
        ColImage2.DataType = System.Type.GetType("System.String")
        ColImage2.ColumnName = "Image2"
        myReportTable.Columns.Add(ColImage2)


        'Continue Estimate

        ColTotalSqFt.DataType = System.Type.GetType("System.String")
        ' TotalSqFt, CostPerSqFt, GeographicAdjustment and BaseCost, at ordinals 51 to 54, are
        ' stored independently. With TotalSqFt "1500" and CostPerSqFt "100", the table still holds
        ' whatever BaseCost the filler writes; it does not multiply the two.
        ColTotalSqFt.ColumnName = "TotalSqFt"
        myReportTable.Columns.Add(ColTotalSqFt)

        ColCostPerSqFt.DataType = System.Type.GetType("System.String")
        ColCostPerSqFt.ColumnName = "CostPerSqFt"
        myReportTable.Columns.Add(ColCostPerSqFt)

        ColGeographicAdjustment.DataType = System.Type.GetType("System.String")
        ColGeographicAdjustment.ColumnName = "GeographicAdjustment"
        myReportTable.Columns.Add(ColGeographicAdjustment)

        ColBaseCost.DataType = System.Type.GetType("System.String")
        ColBaseCost.ColumnName = "BaseCost"
        myReportTable.Columns.Add(ColBaseCost)

        '=====
        ColAdjustment1Name.DataType = System.Type.GetType("System.String")
        ' Seven fixed adjustment slots follow, each with Name, Qty, Unit, UnitCost and ItemCost,
        ' at ordinals 55 through 89. There is no column for an eighth adjustment. Slots left
        ' unfilled read back as DBNull.Value.
        ColAdjustment1Name.ColumnName = "Adjustment1Name"
        myReportTable.Columns.Add(ColAdjustment1Name)

        ColAdjustment1Qty.DataType = System.Type.GetType("System.String")
        ' Qty is text, so "2.5" keeps its decimals and a word is accepted just as readily. Code
        ' that multiplies Qty by UnitCost must parse both values first and handle DBNull.Value for
        ' slots left empty.
        ColAdjustment1Qty.ColumnName = "Adjustment1Qty"
        myReportTable.Columns.Add(ColAdjustment1Qty)

        ColAdjustment1Unit.DataType = System.Type.GetType("System.String")
        ColAdjustment1Unit.ColumnName = "Adjustment1Unit"
        myReportTable.Columns.Add(ColAdjustment1Unit)

        ColAdjustment1UnitCost.DataType = System.Type.GetType("System.String")
        ColAdjustment1UnitCost.ColumnName = "Adjustment1UnitCost"
        myReportTable.Columns.Add(ColAdjustment1UnitCost)

        ' ItemCost is stored, not calculated. With Adjustment1Qty "2" and Adjustment1UnitCost
        ' "150", the table does not supply "300"; the code that fills the row must write it.
        ColAdjustment1ItemCost.DataType = System.Type.GetType("System.String")
        ColAdjustment1ItemCost.ColumnName = "Adjustment1ItemCost"
        myReportTable.Columns.Add(ColAdjustment1ItemCost)
        '=======
        ColAdjustment2Name.DataType = System.Type.GetType("System.String")
        ColAdjustment2Name.ColumnName = "Adjustment2Name"
        myReportTable.Columns.Add(ColAdjustment2Name)

        ColAdjustment2Qty.DataType = System.Type.GetType("System.String")
        ColAdjustment2Qty.ColumnName = "Adjustment2Qty"
        myReportTable.Columns.Add(ColAdjustment2Qty)

        ColAdjustment2Unit.DataType = System.Type.GetType("System.String")
        ColAdjustment2Unit.ColumnName = "Adjustment2Unit"
        myReportTable.Columns.Add(ColAdjustment2Unit)

        ColAdjustment2UnitCost.DataType = System.Type.GetType("System.String")
        ColAdjustment2UnitCost.ColumnName = "Adjustment2UnitCost"
        myReportTable.Columns.Add(ColAdjustment2UnitCost)

        ColAdjustment2ItemCost.DataType = System.Type.GetType("System.String")
        ColAdjustment2ItemCost.ColumnName = "Adjustment2ItemCost"
        myReportTable.Columns.Add(ColAdjustment2ItemCost)
        '=======
        ColAdjustment3Name.DataType = System.Type.GetType("System.String")
        ColAdjustment3Name.ColumnName = "Adjustment3Name"
        myReportTable.Columns.Add(ColAdjustment3Name)

        ColAdjustment3Qty.DataType = System.Type.GetType("System.String")
        ColAdjustment3Qty.ColumnName = "Adjustment3Qty"
        myReportTable.Columns.Add(ColAdjustment3Qty)

        ColAdjustment3Unit.DataType = System.Type.GetType("System.String")
        ColAdjustment3Unit.ColumnName = "Adjustment3Unit"
        myReportTable.Columns.Add(ColAdjustment3Unit)

        ColAdjustment3UnitCost.DataType = System.Type.GetType("System.String")
        ColAdjustment3UnitCost.ColumnName = "Adjustment3UnitCost"
        myReportTable.Columns.Add(ColAdjustment3UnitCost)

        ColAdjustment3ItemCost.DataType = System.Type.GetType("System.String")
        ColAdjustment3ItemCost.ColumnName = "Adjustment3ItemCost"
        myReportTable.Columns.Add(ColAdjustment3ItemCost)
        '===========
        ColAdjustment4Name.DataType = System.Type.GetType("System.String")
        ColAdjustment4Name.ColumnName = "Adjustment4Name"
        myReportTable.Columns.Add(ColAdjustment4Name)

        ColAdjustment4Qty.DataType = System.Type.GetType("System.String")
        ColAdjustment4Qty.ColumnName = "Adjustment4Qty"
        myReportTable.Columns.Add(ColAdjustment4Qty)

        ColAdjustment4Unit.DataType = System.Type.GetType("System.String")
        ColAdjustment4Unit.ColumnName = "Adjustment4Unit"
        myReportTable.Columns.Add(ColAdjustment4Unit)

        ColAdjustment4UnitCost.DataType = System.Type.GetType("System.String")
        ColAdjustment4UnitCost.ColumnName = "Adjustment4UnitCost"
        myReportTable.Columns.Add(ColAdjustment4UnitCost)

        ColAdjustment4ItemCost.DataType = System.Type.GetType("System.String")
        ColAdjustment4ItemCost.ColumnName = "Adjustment4ItemCost"
        myReportTable.Columns.Add(ColAdjustment4ItemCost)
        '==========
        ColAdjustment5Name.DataType = System.Type.GetType("System.String")
        ColAdjustment5Name.ColumnName = "Adjustment5Name"
        myReportTable.Columns.Add(ColAdjustment5Name)

        ColAdjustment5Qty.DataType = System.Type.GetType("System.String")
        ColAdjustment5Qty.ColumnName = "Adjustment5Qty"
        myReportTable.Columns.Add(ColAdjustment5Qty)

        ColAdjustment5Unit.DataType = System.Type.GetType("System.String")
        ColAdjustment5Unit.ColumnName = "Adjustment5Unit"
        myReportTable.Columns.Add(ColAdjustment5Unit)

        ColAdjustment5UnitCost.DataType = System.Type.GetType("System.String")
        ColAdjustment5UnitCost.ColumnName = "Adjustment5UnitCost"
        myReportTable.Columns.Add(ColAdjustment5UnitCost)

        ColAdjustment5ItemCost.DataType = System.Type.GetType("System.String")
        ColAdjustment5ItemCost.ColumnName = "Adjustment5ItemCost"
        myReportTable.Columns.Add(ColAdjustment5ItemCost)
        '=========

        ColAdjustment6Name.DataType = System.Type.GetType("System.String")
        ColAdjustment6Name.ColumnName = "Adjustment6Name"
        myReportTable.Columns.Add(ColAdjustment6Name)

        ColAdjustment6Qty.DataType = System.Type.GetType("System.String")
        ColAdjustment6Qty.ColumnName = "Adjustment6Qty"
        myReportTable.Columns.Add(ColAdjustment6Qty)

        ColAdjustment6Unit.DataType = System.Type.GetType("System.String")
        ColAdjustment6Unit.ColumnName = "Adjustment6Unit"
        myReportTable.Columns.Add(ColAdjustment6Unit)

        ColAdjustment6UnitCost.DataType = System.Type.GetType("System.String")
        ColAdjustment6UnitCost.ColumnName = "Adjustment6UnitCost"
        myReportTable.Columns.Add(ColAdjustment6UnitCost)

        ColAdjustment6ItemCost.DataType = System.Type.GetType("System.String")
        ColAdjustment6ItemCost.ColumnName = "Adjustment6ItemCost"
        myReportTable.Columns.Add(ColAdjustment6ItemCost)
        '==========

        ColAdjustment7Name.DataType = System.Type.GetType("System.String")
        ' Adjustment7 is the last slot, with Name at 85 and ItemCost at 89. A loop over slots 1 to
        ' 7 that builds names as "Adjustment" & n & a suffix stays inside the table, but n = 8
        ' would ask for a column that does not exist.
        ColAdjustment7Name.ColumnName = "Adjustment7Name"
        myReportTable.Columns.Add(ColAdjustment7Name)

        ColAdjustment7Qty.DataType = System.Type.GetType("System.String")
        ColAdjustment7Qty.ColumnName = "Adjustment7Qty"
        myReportTable.Columns.Add(ColAdjustment7Qty)

        ColAdjustment7Unit.DataType = System.Type.GetType("System.String")
        ColAdjustment7Unit.ColumnName = "Adjustment7Unit"
        myReportTable.Columns.Add(ColAdjustment7Unit)

        ColAdjustment7UnitCost.DataType = System.Type.GetType("System.String")
        ColAdjustment7UnitCost.ColumnName = "Adjustment7UnitCost"
        myReportTable.Columns.Add(ColAdjustment7UnitCost)

        ColAdjustment7ItemCost.DataType = System.Type.GetType("System.String")
        ColAdjustment7ItemCost.ColumnName = "Adjustment7ItemCost"
        myReportTable.Columns.Add(ColAdjustment7ItemCost)
        '==========

        ColAddAdj1Name.DataType = System.Type.GetType("System.String")
        ' The three AddAdj slots have four columns each and no Unit column, unlike the Adjustment
        ' slots. Code that walks both groups with one list of suffixes would ask for an AddAdj
        ' Unit column that is not there. A DataRow indexer given an unknown column name throws
        ' ArgumentException.
        ColAddAdj1Name.ColumnName = "AddAdj1Name"
        myReportTable.Columns.Add(ColAddAdj1Name)

        ColAddAdj1Qty.DataType = System.Type.GetType("System.String")
        ColAddAdj1Qty.ColumnName = "AddAdj1Qty"
        myReportTable.Columns.Add(ColAddAdj1Qty)

        ColAddAdj1UnitCost.DataType = System.Type.GetType("System.String")
        ColAddAdj1UnitCost.ColumnName = "AddAdj1UnitCost"
        myReportTable.Columns.Add(ColAddAdj1UnitCost)

        ColAddAdj1ItemCost.DataType = System.Type.GetType("System.String")
        ColAddAdj1ItemCost.ColumnName = "AddAdj1ItemCost"
        myReportTable.Columns.Add(ColAddAdj1ItemCost)

        ColAddAdj2Name.DataType = System.Type.GetType("System.String")
        ColAddAdj2Name.ColumnName = "AddAdj2Name"
        myReportTable.Columns.Add(ColAddAdj2Name)

        ColAddAdj2Qty.DataType = System.Type.GetType("System.String")
        ColAddAdj2Qty.ColumnName = "AddAdj2Qty"
        myReportTable.Columns.Add(ColAddAdj2Qty)

        ColAddAdj2UnitCost.DataType = System.Type.GetType("System.String")
        ColAddAdj2UnitCost.ColumnName = "AddAdj2UnitCost"
        myReportTable.Columns.Add(ColAddAdj2UnitCost)

        ColAddAdj2ItemCost.DataType = System.Type.GetType("System.String")
        ColAddAdj2ItemCost.ColumnName = "AddAdj2ItemCost"
        myReportTable.Columns.Add(ColAddAdj2ItemCost)

        ColAddAdj3Name.DataType = System.Type.GetType("System.String")
        ColAddAdj3Name.ColumnName = "AddAdj3Name"
        myReportTable.Columns.Add(ColAddAdj3Name)

        ColAddAdj3Qty.DataType = System.Type.GetType("System.String")
        ColAddAdj3Qty.ColumnName = "AddAdj3Qty"
        myReportTable.Columns.Add(ColAddAdj3Qty)

        ColAddAdj3UnitCost.DataType = System.Type.GetType("System.String")
        ColAddAdj3UnitCost.ColumnName = "AddAdj3UnitCost"
        myReportTable.Columns.Add(ColAddAdj3UnitCost)

        ColAddAdj3ItemCost.DataType = System.Type.GetType("System.String")
        ColAddAdj3ItemCost.ColumnName = "AddAdj3ItemCost"
        myReportTable.Columns.Add(ColAddAdj3ItemCost)

        ' Two lump-sum slots follow, each with only Name and Cost and no quantity or unit columns.
        ColLumpSum1Name.DataType = System.Type.GetType("System.String")
        ColLumpSum1Name.ColumnName = "LumpSum1Name"
        myReportTable.Columns.Add(ColLumpSum1Name)

        ColLumpSum1Cost.DataType = System.Type.GetType("System.String")
        ' A lump-sum slot has no Qty or UnitCost beside it, so LumpSum1Cost at ordinal 103 is the
        ' only amount stored for that slot.
        ColLumpSum1Cost.ColumnName = "LumpSum1Cost"
        myReportTable.Columns.Add(ColLumpSum1Cost)

        ColLumpSum2Name.DataType = System.Type.GetType("System.String")
        ColLumpSum2Name.ColumnName = "LumpSum2Name"
        myReportTable.Columns.Add(ColLumpSum2Name)

        ColLumpSum2Cost.DataType = System.Type.GetType("System.String")
        ColLumpSum2Cost.ColumnName = "LumpSum2Cost"
        myReportTable.Columns.Add(ColLumpSum2Cost)

        ' TotalRefinements, TotalReplacementCost and RplcCostPerSqFt are plain stored text, not
        ' computed columns. Changing an adjustment or lump-sum cost in a row does not update them.
        ColTotalRefinements.DataType = System.Type.GetType("System.String")
        ColTotalRefinements.ColumnName = "TotalRefinements"
        myReportTable.Columns.Add(ColTotalRefinements)

        ColTotalReplacementCost.DataType = System.Type.GetType("System.String")
        ColTotalReplacementCost.ColumnName = "TotalReplacementCost"
        myReportTable.Columns.Add(ColTotalReplacementCost)

        ColRplcCostPerSqFt.DataType = System.Type.GetType("System.String")
        ColRplcCostPerSqFt.ColumnName = "RplcCostPerSqFt"
        myReportTable.Columns.Add(ColRplcCostPerSqFt)

        ColReferenceDoc.DataType = System.Type.GetType("System.String")
        ColReferenceDoc.ColumnName = "ReferenceDoc"
        myReportTable.Columns.Add(ColReferenceDoc)

        ColReferenceDate.DataType = System.Type.GetType("System.String")
        ColReferenceDate.ColumnName = "ReferenceDate"
        myReportTable.Columns.Add(ColReferenceDate)

        ' The four depreciation columns at ordinals 111 to 114 are independent text fields.
        ' Nothing in the table requires any one of them to be set when another is, or forbids
        ' setting them all.
        ColDepreciationDetermination.DataType = System.Type.GetType("System.String")
        ColDepreciationDetermination.ColumnName = "DepreciationDetermination"
        myReportTable.Columns.Add(ColDepreciationDetermination)

        ' DepreciationPercent is text, so whether it holds "25", "0.25" or "25%" is not fixed by
        ' the table. Code that reads it must agree with the code that writes it.
        ColDepreciationPercent.DataType = System.Type.GetType("System.String")
        ColDepreciationPercent.ColumnName = "DepreciationPercent"
        myReportTable.Columns.Add(ColDepreciationPercent)

        ' ComputedActualCashValue has no Expression. It holds whatever text the filler writes and
        ' does not change when DepreciationPercent or TotalReplacementCost is changed in the same
        ' row.
        ColComputedActualCashValue.DataType = System.Type.GetType("System.String")
        ColComputedActualCashValue.ColumnName = "ComputedActualCashValue"
        myReportTable.Columns.Add(ColComputedActualCashValue)

        ColDepreciationOther.DataType = System.Type.GetType("System.String")
        ColDepreciationOther.ColumnName = "DepreciationOther"
        myReportTable.Columns.Add(ColDepreciationOther)


        'Cost Estimate Damage


        ColDamage1Name.DataType = System.Type.GetType("System.String")
        ' Thirteen fixed damage slots follow, one for each item of the residence type with the
        ' most (a manufactured home), each with Name, Percent, Breakdown, ItemCost and Value, at
        ' ordinals 115 through 179. Unused slots stay DBNull.Value.
        ColDamage1Name.ColumnName = "Damage1Name"
        myReportTable.Columns.Add(ColDamage1Name)

        ColDamage1Percent.DataType = System.Type.GetType("System.String")
        ColDamage1Percent.ColumnName = "Damage1Percent"
        myReportTable.Columns.Add(ColDamage1Percent)

        ColDamage1Breakdown.DataType = System.Type.GetType("System.String")
        ColDamage1Breakdown.ColumnName = "Damage1Breakdown"
        myReportTable.Columns.Add(ColDamage1Breakdown)

        ColDamage1ItemCost.DataType = System.Type.GetType("System.String")
        ColDamage1ItemCost.ColumnName = "Damage1ItemCost"
        ' Damage1ItemCost and Damage1Value are two separately stored amounts. The table computes
        ' neither of them from Damage1Percent or from any other column.
        myReportTable.Columns.Add(ColDamage1ItemCost)

        ColDamage1Value.DataType = System.Type.GetType("System.String")
        ColDamage1Value.ColumnName = "Damage1Value"
        myReportTable.Columns.Add(ColDamage1Value)

        ColDamage2Name.DataType = System.Type.GetType("System.String")
        ColDamage2Name.ColumnName = "Damage2Name"
        myReportTable.Columns.Add(ColDamage2Name)

        ColDamage2Percent.DataType = System.Type.GetType("System.String")
        ColDamage2Percent.ColumnName = "Damage2Percent"
        myReportTable.Columns.Add(ColDamage2Percent)

        ColDamage2Breakdown.DataType = System.Type.GetType("System.String")
        ColDamage2Breakdown.ColumnName = "Damage2Breakdown"
        myReportTable.Columns.Add(ColDamage2Breakdown)

        ColDamage2ItemCost.DataType = System.Type.GetType("System.String")
        ColDamage2ItemCost.ColumnName = "Damage2ItemCost"
        myReportTable.Columns.Add(ColDamage2ItemCost)

        ColDamage2Value.DataType = System.Type.GetType("System.String")
        ColDamage2Value.ColumnName = "Damage2Value"
        myReportTable.Columns.Add(ColDamage2Value)

        ColDamage3Name.DataType = System.Type.GetType("System.String")
        ColDamage3Name.ColumnName = "Damage3Name"
        myReportTable.Columns.Add(ColDamage3Name)

        ColDamage3Percent.DataType = System.Type.GetType("System.String")
        ColDamage3Percent.ColumnName = "Damage3Percent"
        myReportTable.Columns.Add(ColDamage3Percent)

        ColDamage3Breakdown.DataType = System.Type.GetType("System.String")
        ColDamage3Breakdown.ColumnName = "Damage3Breakdown"
        myReportTable.Columns.Add(ColDamage3Breakdown)

        ColDamage3ItemCost.DataType = System.Type.GetType("System.String")
        ColDamage3ItemCost.ColumnName = "Damage3ItemCost"
        myReportTable.Columns.Add(ColDamage3ItemCost)

        ColDamage3Value.DataType = System.Type.GetType("System.String")
        ColDamage3Value.ColumnName = "Damage3Value"
        myReportTable.Columns.Add(ColDamage3Value)

        ColDamage4Name.DataType = System.Type.GetType("System.String")
        ColDamage4Name.ColumnName = "Damage4Name"
        myReportTable.Columns.Add(ColDamage4Name)

        ColDamage4Percent.DataType = System.Type.GetType("System.String")
        ColDamage4Percent.ColumnName = "Damage4Percent"
        myReportTable.Columns.Add(ColDamage4Percent)

        ColDamage4Breakdown.DataType = System.Type.GetType("System.String")
        ColDamage4Breakdown.ColumnName = "Damage4Breakdown"
        myReportTable.Columns.Add(ColDamage4Breakdown)

        ColDamage4ItemCost.DataType = System.Type.GetType("System.String")
        ColDamage4ItemCost.ColumnName = "Damage4ItemCost"
        myReportTable.Columns.Add(ColDamage4ItemCost)

        ColDamage4Value.DataType = System.Type.GetType("System.String")
        ColDamage4Value.ColumnName = "Damage4Value"
        myReportTable.Columns.Add(ColDamage4Value)


        ' All thirteen damage slots keep the same five-column pattern. Code that finds a slot's
        ' Value column by adding 4 to its Name ordinal, as in 135 + 4 = 139 for Damage5Value,
        ' returns the wrong column if any slot gains or loses a column.
        ColDamage5Name.DataType = System.Type.GetType("System.String")
        ColDamage5Name.ColumnName = "Damage5Name"
        myReportTable.Columns.Add(ColDamage5Name)

        ColDamage5Percent.DataType = System.Type.GetType("System.String")
        ColDamage5Percent.ColumnName = "Damage5Percent"
        myReportTable.Columns.Add(ColDamage5Percent)

        ColDamage5Breakdown.DataType = System.Type.GetType("System.String")
        ColDamage5Breakdown.ColumnName = "Damage5Breakdown"
        myReportTable.Columns.Add(ColDamage5Breakdown)

        ColDamage5ItemCost.DataType = System.Type.GetType("System.String")
        ColDamage5ItemCost.ColumnName = "Damage5ItemCost"
        myReportTable.Columns.Add(ColDamage5ItemCost)

        ColDamage5Value.DataType = System.Type.GetType("System.String")
        ColDamage5Value.ColumnName = "Damage5Value"
        myReportTable.Columns.Add(ColDamage5Value)

        ColDamage6Name.DataType = System.Type.GetType("System.String")
        ColDamage6Name.ColumnName = "Damage6Name"
        myReportTable.Columns.Add(ColDamage6Name)

        ColDamage6Percent.DataType = System.Type.GetType("System.String")
        ColDamage6Percent.ColumnName = "Damage6Percent"
        myReportTable.Columns.Add(ColDamage6Percent)

        ColDamage6Breakdown.DataType = System.Type.GetType("System.String")
        ColDamage6Breakdown.ColumnName = "Damage6Breakdown"
        myReportTable.Columns.Add(ColDamage6Breakdown)

        ColDamage6ItemCost.DataType = System.Type.GetType("System.String")
        ColDamage6ItemCost.ColumnName = "Damage6ItemCost"
        myReportTable.Columns.Add(ColDamage6ItemCost)

        ColDamage6Value.DataType = System.Type.GetType("System.String")
        ColDamage6Value.ColumnName = "Damage6Value"
        myReportTable.Columns.Add(ColDamage6Value)

        ColDamage7Name.DataType = System.Type.GetType("System.String")
        ColDamage7Name.ColumnName = "Damage7Name"
        myReportTable.Columns.Add(ColDamage7Name)

        ColDamage7Percent.DataType = System.Type.GetType("System.String")
        ColDamage7Percent.ColumnName = "Damage7Percent"
        myReportTable.Columns.Add(ColDamage7Percent)

        ColDamage7Breakdown.DataType = System.Type.GetType("System.String")
        ColDamage7Breakdown.ColumnName = "Damage7Breakdown"
        myReportTable.Columns.Add(ColDamage7Breakdown)

        ColDamage7ItemCost.DataType = System.Type.GetType("System.String")
        ColDamage7ItemCost.ColumnName = "Damage7ItemCost"
        myReportTable.Columns.Add(ColDamage7ItemCost)

        ColDamage7Value.DataType = System.Type.GetType("System.String")
        ColDamage7Value.ColumnName = "Damage7Value"
        myReportTable.Columns.Add(ColDamage7Value)

        ColDamage8Name.DataType = System.Type.GetType("System.String")
        ColDamage8Name.ColumnName = "Damage8Name"
        myReportTable.Columns.Add(ColDamage8Name)

        ColDamage8Percent.DataType = System.Type.GetType("System.String")
        ColDamage8Percent.ColumnName = "Damage8Percent"
        myReportTable.Columns.Add(ColDamage8Percent)

        ColDamage8Breakdown.DataType = System.Type.GetType("System.String")
        ColDamage8Breakdown.ColumnName = "Damage8Breakdown"
        myReportTable.Columns.Add(ColDamage8Breakdown)

        ColDamage8ItemCost.DataType = System.Type.GetType("System.String")
        ColDamage8ItemCost.ColumnName = "Damage8ItemCost"
        myReportTable.Columns.Add(ColDamage8ItemCost)

        ColDamage8Value.DataType = System.Type.GetType("System.String")
        ColDamage8Value.ColumnName = "Damage8Value"
        myReportTable.Columns.Add(ColDamage8Value)

        ColDamage9Name.DataType = System.Type.GetType("System.String")
        ColDamage9Name.ColumnName = "Damage9Name"
        myReportTable.Columns.Add(ColDamage9Name)

        ColDamage9Percent.DataType = System.Type.GetType("System.String")
        ColDamage9Percent.ColumnName = "Damage9Percent"
        myReportTable.Columns.Add(ColDamage9Percent)

        ColDamage9Breakdown.DataType = System.Type.GetType("System.String")
        ColDamage9Breakdown.ColumnName = "Damage9Breakdown"
        myReportTable.Columns.Add(ColDamage9Breakdown)

        ColDamage9ItemCost.DataType = System.Type.GetType("System.String")
        ColDamage9ItemCost.ColumnName = "Damage9ItemCost"
        myReportTable.Columns.Add(ColDamage9ItemCost)

        ColDamage9Value.DataType = System.Type.GetType("System.String")
        ColDamage9Value.ColumnName = "Damage9Value"
        myReportTable.Columns.Add(ColDamage9Value)

        ' From here on, slot numbers have two digits. Sorted as text, names such as "Damage10Name"
        ' come before "Damage2Name". Only the ordinal order, 160 for Damage10Name, keeps the slots
        ' in numeric order.
        ColDamage10Name.DataType = System.Type.GetType("System.String")
        ColDamage10Name.ColumnName = "Damage10Name"
        myReportTable.Columns.Add(ColDamage10Name)

        ColDamage10Percent.DataType = System.Type.GetType("System.String")
        ColDamage10Percent.ColumnName = "Damage10Percent"
        myReportTable.Columns.Add(ColDamage10Percent)

        ColDamage10Breakdown.DataType = System.Type.GetType("System.String")
        ColDamage10Breakdown.ColumnName = "Damage10Breakdown"
        myReportTable.Columns.Add(ColDamage10Breakdown)

        ColDamage10ItemCost.DataType = System.Type.GetType("System.String")
        ColDamage10ItemCost.ColumnName = "Damage10ItemCost"
        myReportTable.Columns.Add(ColDamage10ItemCost)

        ColDamage10Value.DataType = System.Type.GetType("System.String")
        ColDamage10Value.ColumnName = "Damage10Value"
        myReportTable.Columns.Add(ColDamage10Value)

        ColDamage11Name.DataType = System.Type.GetType("System.String")
        ColDamage11Name.ColumnName = "Damage11Name"
        myReportTable.Columns.Add(ColDamage11Name)

        ColDamage11Percent.DataType = System.Type.GetType("System.String")
        ColDamage11Percent.ColumnName = "Damage11Percent"
        myReportTable.Columns.Add(ColDamage11Percent)

        ColDamage11Breakdown.DataType = System.Type.GetType("System.String")
        ColDamage11Breakdown.ColumnName = "Damage11Breakdown"
        myReportTable.Columns.Add(ColDamage11Breakdown)

        ColDamage11ItemCost.DataType = System.Type.GetType("System.String")
        ColDamage11ItemCost.ColumnName = "Damage11ItemCost"
        myReportTable.Columns.Add(ColDamage11ItemCost)

        ColDamage11Value.DataType = System.Type.GetType("System.String")
        ColDamage11Value.ColumnName = "Damage11Value"
        myReportTable.Columns.Add(ColDamage11Value)

        ColDamage12Name.DataType = System.Type.GetType("System.String")
        ColDamage12Name.ColumnName = "Damage12Name"
        myReportTable.Columns.Add(ColDamage12Name)

        ColDamage12Percent.DataType = System.Type.GetType("System.String")
        ColDamage12Percent.ColumnName = "Damage12Percent"
        myReportTable.Columns.Add(ColDamage12Percent)

        ColDamage12Breakdown.DataType = System.Type.GetType("System.String")
        ColDamage12Breakdown.ColumnName = "Damage12Breakdown"
        myReportTable.Columns.Add(ColDamage12Breakdown)

        ColDamage12ItemCost.DataType = System.Type.GetType("System.String")
        ColDamage12ItemCost.ColumnName = "Damage12ItemCost"
        myReportTable.Columns.Add(ColDamage12ItemCost)

        ColDamage12Value.DataType = System.Type.GetType("System.String")
        ColDamage12Value.ColumnName = "Damage12Value"
        myReportTable.Columns.Add(ColDamage12Value)

        ' Damage13 is the last slot, with Name at 175 and Value at 179. Adding a fourteenth slot
        ' after it would move TotalEstimatedDamages from 180 to 185.
        ColDamage13Name.DataType = System.Type.GetType("System.String")
        ColDamage13Name.ColumnName = "Damage13Name"
        myReportTable.Columns.Add(ColDamage13Name)

        ColDamage13Percent.DataType = System.Type.GetType("System.String")
        ColDamage13Percent.ColumnName = "Damage13Percent"
        myReportTable.Columns.Add(ColDamage13Percent)

        ColDamage13Breakdown.DataType = System.Type.GetType("System.String")
        ColDamage13Breakdown.ColumnName = "Damage13Breakdown"
        myReportTable.Columns.Add(ColDamage13Breakdown)

        ColDamage13ItemCost.DataType = System.Type.GetType("System.String")
        ColDamage13ItemCost.ColumnName = "Damage13ItemCost"
        myReportTable.Columns.Add(ColDamage13ItemCost)

        ColDamage13Value.DataType = System.Type.GetType("System.String")
        ColDamage13Value.ColumnName = "Damage13Value"
        myReportTable.Columns.Add(ColDamage13Value)

        ' None of the summary columns has an Expression. The table does not compute
        ' TotalEstimatedDamages, PercentDamaged or any other total from the item columns. If
        ' CostOfRepair is "30000" and ValueOfBuilding is "100000", the table still accepts any
        ' text in PercentDamaged. The code that fills the row must write values that agree with
        ' each other.
        ColTotalEstimatedDamages.DataType = System.Type.GetType("System.String")
        ColTotalEstimatedDamages.ColumnName = "TotalEstimatedDamages"
        myReportTable.Columns.Add(ColTotalEstimatedDamages)

        ColValueOfBuilding.DataType = System.Type.GetType("System.String")
        ColValueOfBuilding.ColumnName = "ValueOfBuilding"
        myReportTable.Columns.Add(ColValueOfBuilding)


        ColCostOfRepair.DataType = System.Type.GetType("System.String")
        ColCostOfRepair.ColumnName = "CostOfRepair"
        myReportTable.Columns.Add(ColCostOfRepair)

        ' PercentDamaged at ordinal 183 is text. Whether a ratio such as 30000 / 100000 = 0.3 is
        ' written as "0.3", "30" or "30%" is settled before the value reaches the row, and the
        ' table keeps that exact text.
        ColPercentDamaged.DataType = System.Type.GetType("System.String")
        ColPercentDamaged.ColumnName = "PercentDamaged"
        myReportTable.Columns.Add(ColPercentDamaged)

        ColPreExistingImprovements.DataType = System.Type.GetType("System.String")
        ColPreExistingImprovements.ColumnName = "PreExistingImprovements"
        myReportTable.Columns.Add(ColPreExistingImprovements)

        ' Appraisal, TaxAssessment, TaxFactor, TaxValue, ContractorValue and CommunityValue, at
        ' ordinals 185 to 190, can all be filled at once. The table neither picks one of them as
        ' the building's value nor copies any of them into ValueOfBuilding.
        ColAppraisal.DataType = System.Type.GetType("System.String")
        ColAppraisal.ColumnName = "Appraisal"
        myReportTable.Columns.Add(ColAppraisal)

        ColTaxAssessment.DataType = System.Type.GetType("System.String")
        ColTaxAssessment.ColumnName = "TaxAssessment"
        myReportTable.Columns.Add(ColTaxAssessment)

        ' TaxFactor and TaxValue are separate text columns. The table does not derive TaxValue
        ' from TaxAssessment and TaxFactor.
        ColTaxFactor.DataType = System.Type.GetType("System.String")
        ColTaxFactor.ColumnName = "TaxFactor"
        myReportTable.Columns.Add(ColTaxFactor)

        ColTaxValue.DataType = System.Type.GetType("System.String")
        ColTaxValue.ColumnName = "TaxValue"
        myReportTable.Columns.Add(ColTaxValue)

        ColContractorValue.DataType = System.Type.GetType("System.String")
        ColContractorValue.ColumnName = "ContractorValue"
        myReportTable.Columns.Add(ColContractorValue)

        ColCommunityValue.DataType = System.Type.GetType("System.String")
        ColCommunityValue.ColumnName = "CommunityValue"
        myReportTable.Columns.Add(ColCommunityValue)

        ' DamageMessage at 191 and RepairReconstruction at 192 take free text of any length,
        ' because their MaxLength stays at the unlimited default.
        ColDamageMessage.DataType = System.Type.GetType("System.String")
        ColDamageMessage.ColumnName = "DamageMessage"
        myReportTable.Columns.Add(ColDamageMessage)

        ColRepairReconstruction.DataType = System.Type.GetType("System.String")
        ColRepairReconstruction.ColumnName = "RepairReconstruction"
        myReportTable.Columns.Add(ColRepairReconstruction)


        'Cost Estimate Adjustments
        ColCF1Name.DataType = System.Type.GetType("System.String")
        ' Three fixed CF slots follow, each a Name and Value pair, at ordinals 193 through 198.
        ' CFCount comes after them at ordinal 199.
        ColCF1Name.ColumnName = "CF1Name"
        myReportTable.Columns.Add(ColCF1Name)

        ColCF1Value.DataType = System.Type.GetType("System.String")
        ColCF1Value.ColumnName = "CF1Value"
        ' CF1Value is text, so "1.05" keeps its exact digits. Code that uses it as a number must
        ' parse it first and must handle DBNull.Value when the pair was never filled.
        myReportTable.Columns.Add(ColCF1Value)

        ColCF2Name.DataType = System.Type.GetType("System.String")
        ColCF2Name.ColumnName = "CF2Name"
        myReportTable.Columns.Add(ColCF2Name)

        ColCF2Value.DataType = System.Type.GetType("System.String")
        ColCF2Value.ColumnName = "CF2Value"
        myReportTable.Columns.Add(ColCF2Value)

        ' CF3 is the last pair, at ordinals 197 and 198. A fourth pair inserted before CFCount
        ' would move CFCount from 199 to 201 and FloodElevation from 200 to 202.
        ColCF3Name.DataType = System.Type.GetType("System.String")
        ColCF3Name.ColumnName = "CF3Name"
        myReportTable.Columns.Add(ColCF3Name)

        ColCF3Value.DataType = System.Type.GetType("System.String")
        ColCF3Value.ColumnName = "CF3Value"
        myReportTable.Columns.Add(ColCF3Value)

        ' CFCount is text, and nothing in the table ties it to how many CF pairs are actually
        ' filled. A reader that trusts CFCount over the Name columns can see a different number of
        ' entries than the row holds.
        ColCFCount.DataType = System.Type.GetType("System.String")
        ColCFCount.ColumnName = "CFCount"
        myReportTable.Columns.Add(ColCFCount)


        ' FloodElevation is added last and gets ordinal 200, the highest in the table. It is not
        ' next to LowestFloorElevation or BFE. Moving this block up to sit beside them would
        ' change its ordinal and the ordinals of every column after its new place.
        ColFloodElevation.DataType = System.Type.GetType("System.String")
        ColFloodElevation.ColumnName = "FloodElevation"
        ' This is the last Add, and the table still has no TableName afterward. DataTable.WriteXml
        ' throws InvalidOperationException when the table has no name, so a caller that serializes
        ' the result must set TableName first.
        myReportTable.Columns.Add(ColFloodElevation)


        ' The table has no PrimaryKey, so duplicate rows are allowed. Calling Rows.Find on it
        ' throws MissingPrimaryKeyException.
        Return myReportTable

    End Function


#End Region


#End Region

End Class
