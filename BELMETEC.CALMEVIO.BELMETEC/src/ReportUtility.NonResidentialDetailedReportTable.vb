Imports System.Data
Imports Microsoft.VisualBasic
Imports ICSharpCode.SharpZipLib.Zip
Imports BELMETEC.CALMEVIO.BELMETEC.Util
Imports System.Data.SqlClient
Partial Public Class ReportUtility
    Inherits DataAccess

    ''' <summary>
    ''' Builds a new, empty table of 162 text columns, with no rows, no key and no constraints.
    ''' Each call returns its own instance, so rows added by one caller never appear in another
    ''' caller's table. Column ordinals run from 0 to 161 in the order of the Add calls below,
    ''' from Subdivision at 0 to FloodElevation at 161. Any reader that goes by position depends
    ''' on that order staying fixed.
    ''' </summary>
    Public Shared Function CreateNonResidentialDetailedReportTable() As DataTable
        ' These locals only hold each DataColumn between its creation and its Add. Declaration
        ' order has no effect on the table; only the order of the Add calls sets column
        ' positions. A DataColumn belongs to one table, so adding one of these objects to a
        ' second table would make Add throw.
        Dim SubdivisionCol As DataColumn
        ' The declarations follow the same order as the Add calls further down, so a local's place
        ' in this list equals its column's ordinal. SubdivisionCol is 0, ParcelCol here is 1 and
        ' FloodElevationCol at the end is 161. Each local is Nothing until its New statement runs,
        ' so a property set moved above that statement would throw NullReferenceException.
        Dim ParcelCol As DataColumn
        Dim LotCol As DataColumn
        Dim LowestFloorElevationCol As DataColumn
        Dim DatumCol As DataColumn
        Dim CommunityNameCol As DataColumn
        Dim LatitudeCol As DataColumn
        Dim LongitudeCol As DataColumn
        Dim BNameCol As DataColumn
        Dim BStreetCol As DataColumn
        Dim BCityCol As DataColumn
        Dim BStateCol As DataColumn
        Dim BZipCol As DataColumn
        Dim BPhoneCol As DataColumn
        Dim BCountyCol As DataColumn
        Dim MNameCol As DataColumn
        Dim MHouseNumberCol As DataColumn
        Dim MStreetCol As DataColumn
        Dim MCityCol As DataColumn
        Dim MStateCol As DataColumn
        Dim MZipCol As DataColumn
        Dim MPhoneCol As DataColumn
        Dim MCountyCol As DataColumn
        ' CareOfCol through DepthAboveFloorCol are fifteen single fields that cover ordinals 23 to
        ' 37. None of them belongs to a numbered slot pattern, so each one's position has to be
        ' counted rather than computed.
        Dim CareOfCol As DataColumn
        Dim YearOfConstructionCol As DataColumn
        Dim CauseOfDamageCol As DataColumn
        Dim DateOfDamageCol As DataColumn
        Dim DurationOfFloodCol As DataColumn
        Dim ResidenceInfoCol As DataColumn
        Dim StoriesCol As DataColumn
        Dim StructureUseCol As DataColumn
        Dim SprinklerCol As DataColumn
        Dim ConveyanceCol As DataColumn
        Dim QualityCol As DataColumn
        Dim InspectorNameCol As DataColumn
        Dim InspectionDateCol As DataColumn
        Dim InspectorPhoneCol As DataColumn
        Dim DepthAboveFloorCol As DataColumn
        Dim NFIPIDCol As DataColumn
        Dim FirmPanelCol As DataColumn
        Dim SuffixCol As DataColumn
        Dim DateOfFirmPanelCol As DataColumn
        Dim FirmZoneCol As DataColumn
        Dim BFECol As DataColumn
        Dim RegFloodwayCol As DataColumn
        Dim CommunityInfoCol As DataColumn
        Dim Image1Col As DataColumn
        Dim Image2Col As DataColumn
        Dim TotalSqFtCol As DataColumn
        Dim CostPerSqFtCol As DataColumn
        Dim GeographicAdjustmentCol As DataColumn
        Dim BaseCostCol As DataColumn
        ' Adjustment1NameCol through Adjustment6ItemCostCol are thirty locals: six slots of five,
        ' declared slot by slot. Within a slot, the suffix order Name, Qty, Unit, UnitCost,
        ' ItemCost is also the column order.
        Dim Adjustment1NameCol As DataColumn
        Dim Adjustment1QtyCol As DataColumn
        Dim Adjustment1UnitCol As DataColumn
        Dim Adjustment1UnitCostCol As DataColumn
        Dim Adjustment1ItemCostCol As DataColumn
        Dim Adjustment2NameCol As DataColumn
        Dim Adjustment2QtyCol As DataColumn
        Dim Adjustment2UnitCol As DataColumn
        Dim Adjustment2UnitCostCol As DataColumn
        Dim Adjustment2ItemCostCol As DataColumn
        Dim Adjustment3NameCol As DataColumn
        Dim Adjustment3QtyCol As DataColumn
        Dim Adjustment3UnitCol As DataColumn
        Dim Adjustment3UnitCostCol As DataColumn
        Dim Adjustment3ItemCostCol As DataColumn
        Dim Adjustment4NameCol As DataColumn
        Dim Adjustment4QtyCol As DataColumn
        Dim Adjustment4UnitCol As DataColumn
        Dim Adjustment4UnitCostCol As DataColumn
        Dim Adjustment4ItemCostCol As DataColumn
        Dim Adjustment5NameCol As DataColumn
        Dim Adjustment5QtyCol As DataColumn
        Dim Adjustment5UnitCol As DataColumn
        Dim Adjustment5UnitCostCol As DataColumn
        Dim Adjustment5ItemCostCol As DataColumn
        Dim Adjustment6NameCol As DataColumn
        Dim Adjustment6QtyCol As DataColumn
        Dim Adjustment6UnitCol As DataColumn
        Dim Adjustment6UnitCostCol As DataColumn
        Dim Adjustment6ItemCostCol As DataColumn
        ' The twelve AddAdj locals repeat a four-part pattern of Name, Qty, UnitCost, ItemCost for
        ' slots 1 to 3. This pattern has one field fewer than the Adjustment slots declared above.
        Dim AddAdj1NameCol As DataColumn
        Dim AddAdj1QtyCol As DataColumn
        Dim AddAdj1UnitCostCol As DataColumn
        Dim AddAdj1ItemCostCol As DataColumn
        Dim AddAdj2NameCol As DataColumn
        Dim AddAdj2QtyCol As DataColumn
        Dim AddAdj2UnitCostCol As DataColumn
        Dim AddAdj2ItemCostCol As DataColumn
        Dim AddAdj3NameCol As DataColumn
        Dim AddAdj3QtyCol As DataColumn
        Dim AddAdj3UnitCostCol As DataColumn
        Dim AddAdj3ItemCostCol As DataColumn
        Dim LumpSum1NameCol As DataColumn
        Dim LumpSum1CostCol As DataColumn
        Dim LumpSum2NameCol As DataColumn
        Dim LumpSum2CostCol As DataColumn
        ' TotalRefinementsCol through DepreciationOtherCol are nine single fields that fill
        ' ordinals 98 to 106, between the last lump sum and the first damage slot.
        Dim TotalRefinementsCol As DataColumn
        Dim TotalReplacementCostCol As DataColumn
        Dim RplcCostPerSqFtCol As DataColumn
        Dim ReferenceDocCol As DataColumn
        Dim ReferenceDateCol As DataColumn
        Dim DepreciationDeterminationCol As DataColumn
        Dim DepreciationPercentCol As DataColumn
        Dim ComputedActualCashValueCol As DataColumn
        Dim DepreciationOtherCol As DataColumn
        ' The thirty-five Damage locals form seven slots of five, declared slot by slot in the
        ' order Name, Percent, Breakdown, ItemCost, Value.
        Dim Damage1NameCol As DataColumn
        Dim Damage1PercentCol As DataColumn
        Dim Damage1BreakdownCol As DataColumn
        Dim Damage1ItemCostCol As DataColumn
        Dim Damage1ValueCol As DataColumn
        Dim Damage2NameCol As DataColumn
        Dim Damage2PercentCol As DataColumn
        Dim Damage2BreakdownCol As DataColumn
        Dim Damage2ItemCostCol As DataColumn
        Dim Damage2ValueCol As DataColumn
        Dim Damage3NameCol As DataColumn
        Dim Damage3PercentCol As DataColumn
        Dim Damage3BreakdownCol As DataColumn
        Dim Damage3ItemCostCol As DataColumn
        Dim Damage3ValueCol As DataColumn
        Dim Damage4NameCol As DataColumn
        Dim Damage4PercentCol As DataColumn
        Dim Damage4BreakdownCol As DataColumn
        Dim Damage4ItemCostCol As DataColumn
        Dim Damage4ValueCol As DataColumn
        Dim Damage5NameCol As DataColumn
        Dim Damage5PercentCol As DataColumn
        Dim Damage5BreakdownCol As DataColumn
        Dim Damage5ItemCostCol As DataColumn
        Dim Damage5ValueCol As DataColumn
        Dim Damage6NameCol As DataColumn
        Dim Damage6PercentCol As DataColumn
        Dim Damage6BreakdownCol As DataColumn
        Dim Damage6ItemCostCol As DataColumn
        Dim Damage6ValueCol As DataColumn
        Dim Damage7NameCol As DataColumn
        Dim Damage7PercentCol As DataColumn
        Dim Damage7BreakdownCol As DataColumn
        Dim Damage7ItemCostCol As DataColumn
        Dim Damage7ValueCol As DataColumn
        ' The remaining locals, from TotalEstimatedDamagesCol to CF3ValueCol, are nineteen columns
        ' covering ordinals 142 to 160. FloodElevationCol alone follows them.
        Dim TotalEstimatedDamagesCol As DataColumn
        Dim ValueOfBuildingCol As DataColumn
        Dim CostOfRepairCol As DataColumn
        Dim PercentDamagedCol As DataColumn
        Dim PreExistingImprovementsCol As DataColumn
        Dim AppraisalCol As DataColumn
        Dim TaxAssessmentCol As DataColumn
        Dim TaxFactorCol As DataColumn
        Dim TaxValueCol As DataColumn
        Dim ContractorValueCol As DataColumn
        Dim CommunityValueCol As DataColumn
        Dim DamageMessageCol As DataColumn
        Dim RepairReconstructionCol As DataColumn
        Dim CF1NameCol As DataColumn
        Dim CF1ValueCol As DataColumn
        Dim CF2NameCol As DataColumn
        Dim CF2ValueCol As DataColumn
        Dim CF3NameCol As DataColumn
        Dim CF3ValueCol As DataColumn
        Dim FloodElevationCol As DataColumn

        'Lesson 2, Step 2 - Create the DataTable
        Dim Table As DataTable
        ' Columns are appended one at a time, so each Add sets that column's ordinal to the
        ' current column count. A new field added at the end keeps every existing ordinal. A
        ' field inserted in the middle shifts every later ordinal by one.
        Table = New DataTable()

        'Lesson 2, Step 3 - Create the DataColumns
        SubdivisionCol = New DataColumn()
        ' Every column in this table is typed String, including costs, quantities,
        ' percentages, dates and coordinates. The table therefore does no numeric or date
        ' checking, and any arithmetic must parse the text first. Sorting or filtering on
        ' these columns compares text, so "9" sorts after "10" and "100.5" sorts before "20".
        ' If a column were changed to a numeric type, ADO.NET would convert each value on
        ' assignment and throw on text that does not parse. A column's DataType can only be
        ' changed while the table holds no data.
        SubdivisionCol.DataType = System.Type.GetType("System.String")
        ' The name is set before the column is added, so the collection never assigns a
        ' generated default name. A name that repeats one already in the table makes Add throw
        ' DuplicateNameException.
        SubdivisionCol.ColumnName = "Subdivision"

        'Lesson 2, Step 4 - Add them to the table
        Table.Columns.Add(SubdivisionCol)

        ' Every remaining column repeats the four steps used for Subdivision: a new DataColumn,
        ' then DataType, then ColumnName, then Add. Because DataType and ColumnName are set before
        ' Add, each column enters the collection already complete.
        ParcelCol = New DataColumn()
        ' GetType with a string looks the type up by name at run time, so a misspelled name still
        ' compiles, and this overload returns Nothing for an unknown name instead of throwing. A
        ' new DataColumn already defaults to String, so this assignment keeps the type the column
        ' started with.
        ParcelCol.DataType = System.Type.GetType("System.String")
        ParcelCol.ColumnName = "Parcel"

        ' Parcel lands at ordinal 1 because exactly one column, Subdivision, precedes it. A reader
        ' that uses Columns("Parcel") finds it by name whatever its position. A reader that uses
        ' Columns(1) or row(1) depends on this order.
        Table.Columns.Add(ParcelCol)

        ' Parcel and Lot are separate text columns. Nothing in the table joins them into one
        ' identifier or checks that either one is filled.
        LotCol = New DataColumn()
        LotCol.DataType = System.Type.GetType("System.String")
        LotCol.ColumnName = "Lot"

        Table.Columns.Add(LotCol)

        ' The elevation at ordinal 3 is text, so "12.5" and "12.50 ft" are both accepted
        ' unchanged. Any numeric comparison with BFE at 43 or FloodElevation at 161 needs both
        ' values parsed first.
        LowestFloorElevationCol = New DataColumn()
        LowestFloorElevationCol.DataType = System.Type.GetType("System.String")
        LowestFloorElevationCol.ColumnName = "LowestFloorElevation"

        Table.Columns.Add(LowestFloorElevationCol)

        ' Datum at ordinal 4 is a separate field from the elevation at 3. The elevation text
        ' itself carries no datum, so the two must be read from the same row together.
        DatumCol = New DataColumn()
        DatumCol.DataType = System.Type.GetType("System.String")
        DatumCol.ColumnName = "Datum"

        Table.Columns.Add(DatumCol)


        ' CommunityName at 5 and CommunityInfo at 45 are distinct columns forty ordinals apart, so
        ' a positional reader must keep them apart.
        CommunityNameCol = New DataColumn()
        CommunityNameCol.DataType = System.Type.GetType("System.String")
        CommunityNameCol.ColumnName = "CommunityName"

        Table.Columns.Add(CommunityNameCol)

        ' Latitude and Longitude are stored as text, so the table accepts any string here with
        ' no range or format check.
        LatitudeCol = New DataColumn()
        LatitudeCol.DataType = System.Type.GetType("System.String")
        LatitudeCol.ColumnName = "Latitude"

        ' Latitude at 6 and Longitude at 7 are adjacent, with Latitude first. Swapping these two
        ' Add calls would swap the coordinates for any reader that goes by position, while lookups
        ' by name would still work.
        Table.Columns.Add(LatitudeCol)

        LongitudeCol = New DataColumn()
        LongitudeCol.DataType = System.Type.GetType("System.String")
        LongitudeCol.ColumnName = "Longitude"

        Table.Columns.Add(LongitudeCol)

        ' The B and M groups do not line up field for field. Only the M group has a house
        ' number column, so the seven B columns sit at 8 to 14 and the eight M columns at 15
        ' to 22. MStreet, for example, is at 17, while BStreet is at 9.
        BNameCol = New DataColumn()
        BNameCol.DataType = System.Type.GetType("System.String")
        BNameCol.ColumnName = "BName"

        Table.Columns.Add(BNameCol)

        BStreetCol = New DataColumn()
        BStreetCol.DataType = System.Type.GetType("System.String")
        BStreetCol.ColumnName = "BStreet"

        Table.Columns.Add(BStreetCol)

        BCityCol = New DataColumn()
        BCityCol.DataType = System.Type.GetType("System.String")
        BCityCol.ColumnName = "BCity"

        Table.Columns.Add(BCityCol)

        BStateCol = New DataColumn()
        BStateCol.DataType = System.Type.GetType("System.String")
        BStateCol.ColumnName = "BState"

        Table.Columns.Add(BStateCol)

        BZipCol = New DataColumn()
        BZipCol.DataType = System.Type.GetType("System.String")
        BZipCol.ColumnName = "BZip"

        ' BZip is text, so the leading zero in a postal code such as "02134" survives, as it does
        ' for MZip at 20. A numeric column would store 2134.
        Table.Columns.Add(BZipCol)

        ' Phone numbers are kept exactly as written, with spaces, dashes and brackets, because
        ' nothing in the table normalises them. The same strings written in two formats therefore
        ' compare as different.
        BPhoneCol = New DataColumn()
        BPhoneCol.DataType = System.Type.GetType("System.String")
        BPhoneCol.ColumnName = "BPhone"

        Table.Columns.Add(BPhoneCol)

        BCountyCol = New DataColumn()
        BCountyCol.DataType = System.Type.GetType("System.String")
        BCountyCol.ColumnName = "BCounty"

        Table.Columns.Add(BCountyCol)

        MNameCol = New DataColumn()
        MNameCol.DataType = System.Type.GetType("System.String")
        MNameCol.ColumnName = "MName"

        Table.Columns.Add(MNameCol)

        ' MHouseNumber is text, so values such as "12B" or "100-102" are kept whole rather than
        ' cut down to a number.
        MHouseNumberCol = New DataColumn()
        MHouseNumberCol.DataType = System.Type.GetType("System.String")
        MHouseNumberCol.ColumnName = "MHouseNumber"

        Table.Columns.Add(MHouseNumberCol)

        MStreetCol = New DataColumn()
        MStreetCol.DataType = System.Type.GetType("System.String")
        MStreetCol.ColumnName = "MStreet"

        Table.Columns.Add(MStreetCol)

        MCityCol = New DataColumn()
        MCityCol.DataType = System.Type.GetType("System.String")
        MCityCol.ColumnName = "MCity"

        Table.Columns.Add(MCityCol)

        MStateCol = New DataColumn()
        MStateCol.DataType = System.Type.GetType("System.String")
        MStateCol.ColumnName = "MState"

        Table.Columns.Add(MStateCol)

        MZipCol = New DataColumn()
        MZipCol.DataType = System.Type.GetType("System.String")
        MZipCol.ColumnName = "MZip"

        Table.Columns.Add(MZipCol)


        MPhoneCol = New DataColumn()
        MPhoneCol.DataType = System.Type.GetType("System.String")
        MPhoneCol.ColumnName = "MPhone"

        Table.Columns.Add(MPhoneCol)

        MCountyCol = New DataColumn()
        MCountyCol.DataType = System.Type.GetType("System.String")
        MCountyCol.ColumnName = "MCounty"

        Table.Columns.Add(MCountyCol)

        CareOfCol = New DataColumn()
        CareOfCol.DataType = System.Type.GetType("System.String")
        CareOfCol.ColumnName = "CareOf"

        Table.Columns.Add(CareOfCol)

        ' YearOfConstruction is text, so years compare correctly only while all have the same
        ' number of digits. "999" sorts after "1950", because '9' comes after '1'.
        YearOfConstructionCol = New DataColumn()
        YearOfConstructionCol.DataType = System.Type.GetType("System.String")
        YearOfConstructionCol.ColumnName = "YearOfConstruction"

        Table.Columns.Add(YearOfConstructionCol)

        CauseOfDamageCol = New DataColumn()
        CauseOfDamageCol.DataType = System.Type.GetType("System.String")
        CauseOfDamageCol.ColumnName = "CauseOfDamage"

        Table.Columns.Add(CauseOfDamageCol)

        ' Dates here have no DateTime type, so the table neither validates them nor unifies their
        ' format. Day-first and month-first strings are both kept as written, and sorting orders
        ' them by their leading characters rather than by time.
        DateOfDamageCol = New DataColumn()
        DateOfDamageCol.DataType = System.Type.GetType("System.String")
        DateOfDamageCol.ColumnName = "DateOfDamage"

        Table.Columns.Add(DateOfDamageCol)

        ' No unit is stored with the duration. Whatever unit the writer uses has to be known to
        ' the reader.
        DurationOfFloodCol = New DataColumn()
        DurationOfFloodCol.DataType = System.Type.GetType("System.String")
        DurationOfFloodCol.ColumnName = "DurationOfFlood"

        Table.Columns.Add(DurationOfFloodCol)

        ResidenceInfoCol = New DataColumn()
        ResidenceInfoCol.DataType = System.Type.GetType("System.String")
        ResidenceInfoCol.ColumnName = "ResidenceInfo"

        Table.Columns.Add(ResidenceInfoCol)

        ' Stories is text, so "2", "2.5" and "two" are all accepted. Summing or comparing stories
        ' needs parsing that can fail on the last form.
        StoriesCol = New DataColumn()
        StoriesCol.DataType = System.Type.GetType("System.String")
        StoriesCol.ColumnName = "Stories"

        Table.Columns.Add(StoriesCol)

        StructureUseCol = New DataColumn()
        StructureUseCol.DataType = System.Type.GetType("System.String")
        StructureUseCol.ColumnName = "StructureUse"

        Table.Columns.Add(StructureUseCol)

        ' Sprinkler, Conveyance and Quality, at 31 to 33, have no list of allowed values, so any
        ' string is kept. An empty string stored here is a different value from DBNull, and a
        ' reader that checks only for DBNull will treat "" as filled.
        SprinklerCol = New DataColumn()
        SprinklerCol.DataType = System.Type.GetType("System.String")
        SprinklerCol.ColumnName = "Sprinkler"

        Table.Columns.Add(SprinklerCol)

        ConveyanceCol = New DataColumn()
        ConveyanceCol.DataType = System.Type.GetType("System.String")
        ConveyanceCol.ColumnName = "Conveyance"

        Table.Columns.Add(ConveyanceCol)

        QualityCol = New DataColumn()
        QualityCol.DataType = System.Type.GetType("System.String")
        QualityCol.ColumnName = "Quality"

        Table.Columns.Add(QualityCol)

        ' InspectorName, InspectionDate and InspectorPhone, at 34 to 36, form a contact group
        ' apart from the B and M groups. The inspector has no address columns.
        InspectorNameCol = New DataColumn()
        InspectorNameCol.DataType = System.Type.GetType("System.String")
        InspectorNameCol.ColumnName = "InspectorName"

        Table.Columns.Add(InspectorNameCol)

        InspectionDateCol = New DataColumn()
        InspectionDateCol.DataType = System.Type.GetType("System.String")
        InspectionDateCol.ColumnName = "InspectionDate"

        Table.Columns.Add(InspectionDateCol)

        InspectorPhoneCol = New DataColumn()
        InspectorPhoneCol.DataType = System.Type.GetType("System.String")
        InspectorPhoneCol.ColumnName = "InspectorPhone"

        Table.Columns.Add(InspectorPhoneCol)

        ' Depth is text with no sign or range rule, so a value such as "-1" or "0" is stored as
        ' given.
        DepthAboveFloorCol = New DataColumn()
        DepthAboveFloorCol.DataType = System.Type.GetType("System.String")
        DepthAboveFloorCol.ColumnName = "DepthAboveFloor"

        Table.Columns.Add(DepthAboveFloorCol)

        ' The NFIPID and FirmPanel group runs from ordinal 38 to 44; DateOfFirmPanel at 41 is
        ' text like the other dates, so it takes whatever format the caller writes.
        NFIPIDCol = New DataColumn()
        NFIPIDCol.DataType = System.Type.GetType("System.String")
        NFIPIDCol.ColumnName = "NFIPID"

        Table.Columns.Add(NFIPIDCol)

        ' FirmPanel at 39 and Suffix at 40 are stored apart. A reader that needs the full panel
        ' identifier has to join the two itself.
        FirmPanelCol = New DataColumn()
        FirmPanelCol.DataType = System.Type.GetType("System.String")
        FirmPanelCol.ColumnName = "FirmPanel"

        Table.Columns.Add(FirmPanelCol)

        SuffixCol = New DataColumn()
        SuffixCol.DataType = System.Type.GetType("System.String")
        SuffixCol.ColumnName = "Suffix"

        Table.Columns.Add(SuffixCol)

        DateOfFirmPanelCol = New DataColumn()
        DateOfFirmPanelCol.DataType = System.Type.GetType("System.String")
        DateOfFirmPanelCol.ColumnName = "DateOfFirmPanel"

        Table.Columns.Add(DateOfFirmPanelCol)

        FirmZoneCol = New DataColumn()
        FirmZoneCol.DataType = System.Type.GetType("System.String")
        FirmZoneCol.ColumnName = "FirmZone"

        Table.Columns.Add(FirmZoneCol)

        ' BFE at 43 is text, so comparing it with LowestFloorElevation at 3 as strings gives wrong
        ' answers. For example, "9.5" compares greater than "10.0" because '9' is greater than
        ' '1'.
        BFECol = New DataColumn()
        BFECol.DataType = System.Type.GetType("System.String")
        BFECol.ColumnName = "BFE"

        Table.Columns.Add(BFECol)

        ' RegFloodway at 44 is text, so a yes or no answer may be written as "Yes", "Y" or "True".
        ' The table does not restrict it to one form, so readers must agree with writers on which
        ' one is used.
        RegFloodwayCol = New DataColumn()
        RegFloodwayCol.DataType = System.Type.GetType("System.String")
        RegFloodwayCol.ColumnName = "RegFloodway"

        Table.Columns.Add(RegFloodwayCol)

        CommunityInfoCol = New DataColumn()
        CommunityInfoCol.DataType = System.Type.GetType("System.String")
        CommunityInfoCol.ColumnName = "CommunityInfo"

        Table.Columns.Add(CommunityInfoCol)

        ' Image1 and Image2 are String columns, so they hold text, such as a path or an encoded
        ' value, rather than a byte array. Only these two image slots exist, so a third image has
        ' no column in a row.
        Image1Col = New DataColumn()
        Image1Col.DataType = System.Type.GetType("System.String")
        Image1Col.ColumnName = "Image1"

        Table.Columns.Add(Image1Col)

        Image2Col = New DataColumn()
        Image2Col.DataType = System.Type.GetType("System.String")
        Image2Col.ColumnName = "Image2"

        Table.Columns.Add(Image2Col)

        ' The base cost inputs sit at ordinals 48 to 51. BaseCost is a plain text column, so
        ' the table does not compute it from TotalSqFt, CostPerSqFt and GeographicAdjustment;
        ' the caller sets each one.
        TotalSqFtCol = New DataColumn()
        TotalSqFtCol.DataType = System.Type.GetType("System.String")
        TotalSqFtCol.ColumnName = "TotalSqFt"

        Table.Columns.Add(TotalSqFtCol)

        CostPerSqFtCol = New DataColumn()
        CostPerSqFtCol.DataType = System.Type.GetType("System.String")
        CostPerSqFtCol.ColumnName = "CostPerSqFt"

        Table.Columns.Add(CostPerSqFtCol)

        GeographicAdjustmentCol = New DataColumn()
        GeographicAdjustmentCol.DataType = System.Type.GetType("System.String")
        GeographicAdjustmentCol.ColumnName = "GeographicAdjustment"

        Table.Columns.Add(GeographicAdjustmentCol)

        BaseCostCol = New DataColumn()
        BaseCostCol.DataType = System.Type.GetType("System.String")
        BaseCostCol.ColumnName = "BaseCost"

        Table.Columns.Add(BaseCostCol)

        ' Six fixed adjustment slots follow, each a block of five columns in the order Name,
        ' Qty, Unit, UnitCost, ItemCost. Slot n starts at ordinal 52 + 5 * (n - 1), so
        ' Adjustment3Name is at 62 and Adjustment6ItemCost closes the block at 81. There is no
        ' column for a seventh adjustment.
        Adjustment1NameCol = New DataColumn()
        Adjustment1NameCol.DataType = System.Type.GetType("System.String")
        Adjustment1NameCol.ColumnName = "Adjustment1Name"

        Table.Columns.Add(Adjustment1NameCol)

        Adjustment1QtyCol = New DataColumn()
        Adjustment1QtyCol.DataType = System.Type.GetType("System.String")
        Adjustment1QtyCol.ColumnName = "Adjustment1Qty"

        Table.Columns.Add(Adjustment1QtyCol)

        ' Unit is the third field of each adjustment slot, at offset 2, and ItemCost is at offset
        ' 4. Slot 2 starts at 57, so Adjustment2Unit is at 57 + 2 = 59.
        Adjustment1UnitCol = New DataColumn()
        Adjustment1UnitCol.DataType = System.Type.GetType("System.String")
        Adjustment1UnitCol.ColumnName = "Adjustment1Unit"

        Table.Columns.Add(Adjustment1UnitCol)

        Adjustment1UnitCostCol = New DataColumn()
        Adjustment1UnitCostCol.DataType = System.Type.GetType("System.String")
        Adjustment1UnitCostCol.ColumnName = "Adjustment1UnitCost"

        Table.Columns.Add(Adjustment1UnitCostCol)

        ' Adjustment1ItemCost is not derived from Qty and UnitCost. With Qty "3" and UnitCost
        ' "40", the row holds whatever ItemCost text was written, not "120", unless the caller
        ' writes "120" itself.
        Adjustment1ItemCostCol = New DataColumn()
        Adjustment1ItemCostCol.DataType = System.Type.GetType("System.String")
        Adjustment1ItemCostCol.ColumnName = "Adjustment1ItemCost"

        Table.Columns.Add(Adjustment1ItemCostCol)

        Adjustment2NameCol = New DataColumn()
        Adjustment2NameCol.DataType = System.Type.GetType("System.String")
        Adjustment2NameCol.ColumnName = "Adjustment2Name"

        Table.Columns.Add(Adjustment2NameCol)

        Adjustment2QtyCol = New DataColumn()
        Adjustment2QtyCol.DataType = System.Type.GetType("System.String")
        Adjustment2QtyCol.ColumnName = "Adjustment2Qty"

        Table.Columns.Add(Adjustment2QtyCol)

        Adjustment2UnitCol = New DataColumn()
        Adjustment2UnitCol.DataType = System.Type.GetType("System.String")
        Adjustment2UnitCol.ColumnName = "Adjustment2Unit"

        Table.Columns.Add(Adjustment2UnitCol)

        Adjustment2UnitCostCol = New DataColumn()
        Adjustment2UnitCostCol.DataType = System.Type.GetType("System.String")
        Adjustment2UnitCostCol.ColumnName = "Adjustment2UnitCost"

        Table.Columns.Add(Adjustment2UnitCostCol)

        Adjustment2ItemCostCol = New DataColumn()
        Adjustment2ItemCostCol.DataType = System.Type.GetType("System.String")
        Adjustment2ItemCostCol.ColumnName = "Adjustment2ItemCost"

        Table.Columns.Add(Adjustment2ItemCostCol)

        Adjustment3NameCol = New DataColumn()
        Adjustment3NameCol.DataType = System.Type.GetType("System.String")
        Adjustment3NameCol.ColumnName = "Adjustment3Name"

        Table.Columns.Add(Adjustment3NameCol)

        Adjustment3QtyCol = New DataColumn()
        Adjustment3QtyCol.DataType = System.Type.GetType("System.String")
        Adjustment3QtyCol.ColumnName = "Adjustment3Qty"

        Table.Columns.Add(Adjustment3QtyCol)

        Adjustment3UnitCol = New DataColumn()
        Adjustment3UnitCol.DataType = System.Type.GetType("System.String")
        Adjustment3UnitCol.ColumnName = "Adjustment3Unit"

        Table.Columns.Add(Adjustment3UnitCol)

        Adjustment3UnitCostCol = New DataColumn()
        Adjustment3UnitCostCol.DataType = System.Type.GetType("System.String")
        Adjustment3UnitCostCol.ColumnName = "Adjustment3UnitCost"

        Table.Columns.Add(Adjustment3UnitCostCol)

        Adjustment3ItemCostCol = New DataColumn()
        Adjustment3ItemCostCol.DataType = System.Type.GetType("System.String")
        Adjustment3ItemCostCol.ColumnName = "Adjustment3ItemCost"

        Table.Columns.Add(Adjustment3ItemCostCol)

        ' Slot 4 starts at 52 + 5 * 3 = 67, so Adjustment4Name is at 67, Adjustment4Unit at 69 and
        ' Adjustment4ItemCost at 71.
        Adjustment4NameCol = New DataColumn()
        Adjustment4NameCol.DataType = System.Type.GetType("System.String")
        Adjustment4NameCol.ColumnName = "Adjustment4Name"

        Table.Columns.Add(Adjustment4NameCol)

        Adjustment4QtyCol = New DataColumn()
        Adjustment4QtyCol.DataType = System.Type.GetType("System.String")
        Adjustment4QtyCol.ColumnName = "Adjustment4Qty"

        Table.Columns.Add(Adjustment4QtyCol)

        Adjustment4UnitCol = New DataColumn()
        Adjustment4UnitCol.DataType = System.Type.GetType("System.String")
        Adjustment4UnitCol.ColumnName = "Adjustment4Unit"

        Table.Columns.Add(Adjustment4UnitCol)

        Adjustment4UnitCostCol = New DataColumn()
        Adjustment4UnitCostCol.DataType = System.Type.GetType("System.String")
        Adjustment4UnitCostCol.ColumnName = "Adjustment4UnitCost"

        Table.Columns.Add(Adjustment4UnitCostCol)

        Adjustment4ItemCostCol = New DataColumn()
        Adjustment4ItemCostCol.DataType = System.Type.GetType("System.String")
        Adjustment4ItemCostCol.ColumnName = "Adjustment4ItemCost"

        Table.Columns.Add(Adjustment4ItemCostCol)

        Adjustment5NameCol = New DataColumn()
        Adjustment5NameCol.DataType = System.Type.GetType("System.String")
        Adjustment5NameCol.ColumnName = "Adjustment5Name"

        Table.Columns.Add(Adjustment5NameCol)

        Adjustment5QtyCol = New DataColumn()
        Adjustment5QtyCol.DataType = System.Type.GetType("System.String")
        Adjustment5QtyCol.ColumnName = "Adjustment5Qty"

        Table.Columns.Add(Adjustment5QtyCol)

        Adjustment5UnitCol = New DataColumn()
        Adjustment5UnitCol.DataType = System.Type.GetType("System.String")
        Adjustment5UnitCol.ColumnName = "Adjustment5Unit"

        Table.Columns.Add(Adjustment5UnitCol)

        Adjustment5UnitCostCol = New DataColumn()
        Adjustment5UnitCostCol.DataType = System.Type.GetType("System.String")
        Adjustment5UnitCostCol.ColumnName = "Adjustment5UnitCost"

        Table.Columns.Add(Adjustment5UnitCostCol)

        Adjustment5ItemCostCol = New DataColumn()
        Adjustment5ItemCostCol.DataType = System.Type.GetType("System.String")
        Adjustment5ItemCostCol.ColumnName = "Adjustment5ItemCost"

        Table.Columns.Add(Adjustment5ItemCostCol)

        Adjustment6NameCol = New DataColumn()
        Adjustment6NameCol.DataType = System.Type.GetType("System.String")
        Adjustment6NameCol.ColumnName = "Adjustment6Name"

        Table.Columns.Add(Adjustment6NameCol)

        Adjustment6QtyCol = New DataColumn()
        Adjustment6QtyCol.DataType = System.Type.GetType("System.String")
        Adjustment6QtyCol.ColumnName = "Adjustment6Qty"

        Table.Columns.Add(Adjustment6QtyCol)

        Adjustment6UnitCol = New DataColumn()
        Adjustment6UnitCol.DataType = System.Type.GetType("System.String")
        Adjustment6UnitCol.ColumnName = "Adjustment6Unit"

        Table.Columns.Add(Adjustment6UnitCol)

        Adjustment6UnitCostCol = New DataColumn()
        Adjustment6UnitCostCol.DataType = System.Type.GetType("System.String")
        Adjustment6UnitCostCol.ColumnName = "Adjustment6UnitCost"

        Table.Columns.Add(Adjustment6UnitCostCol)

        Adjustment6ItemCostCol = New DataColumn()
        Adjustment6ItemCostCol.DataType = System.Type.GetType("System.String")
        Adjustment6ItemCostCol.ColumnName = "Adjustment6ItemCost"

        Table.Columns.Add(Adjustment6ItemCostCol)

        ' Three AddAdj slots of four columns each cover ordinals 82 to 93. Unlike the six
        ' Adjustment slots above they have no Unit column, so anything that treats both kinds
        ' alike must skip Unit here. The offset for slot n is 82 + 4 * (n - 1), so AddAdj3Name
        ' is at 90.
        AddAdj1NameCol = New DataColumn()
        AddAdj1NameCol.DataType = System.Type.GetType("System.String")
        AddAdj1NameCol.ColumnName = "AddAdj1Name"

        Table.Columns.Add(AddAdj1NameCol)

        AddAdj1QtyCol = New DataColumn()
        AddAdj1QtyCol.DataType = System.Type.GetType("System.String")
        AddAdj1QtyCol.ColumnName = "AddAdj1Qty"

        Table.Columns.Add(AddAdj1QtyCol)

        ' In an AddAdj slot, UnitCost is the third field at offset 2, where an Adjustment slot has
        ' Unit. AddAdj2 starts at 86, so AddAdj2UnitCost is at 88 and AddAdj2ItemCost at 89.
        AddAdj1UnitCostCol = New DataColumn()
        AddAdj1UnitCostCol.DataType = System.Type.GetType("System.String")
        AddAdj1UnitCostCol.ColumnName = "AddAdj1UnitCost"

        Table.Columns.Add(AddAdj1UnitCostCol)

        AddAdj1ItemCostCol = New DataColumn()
        AddAdj1ItemCostCol.DataType = System.Type.GetType("System.String")
        AddAdj1ItemCostCol.ColumnName = "AddAdj1ItemCost"

        Table.Columns.Add(AddAdj1ItemCostCol)

        AddAdj2NameCol = New DataColumn()
        AddAdj2NameCol.DataType = System.Type.GetType("System.String")
        AddAdj2NameCol.ColumnName = "AddAdj2Name"

        Table.Columns.Add(AddAdj2NameCol)

        AddAdj2QtyCol = New DataColumn()
        AddAdj2QtyCol.DataType = System.Type.GetType("System.String")
        AddAdj2QtyCol.ColumnName = "AddAdj2Qty"

        Table.Columns.Add(AddAdj2QtyCol)

        AddAdj2UnitCostCol = New DataColumn()
        AddAdj2UnitCostCol.DataType = System.Type.GetType("System.String")
        AddAdj2UnitCostCol.ColumnName = "AddAdj2UnitCost"

        Table.Columns.Add(AddAdj2UnitCostCol)

        AddAdj2ItemCostCol = New DataColumn()
        AddAdj2ItemCostCol.DataType = System.Type.GetType("System.String")
        AddAdj2ItemCostCol.ColumnName = "AddAdj2ItemCost"

        Table.Columns.Add(AddAdj2ItemCostCol)

        AddAdj3NameCol = New DataColumn()
        AddAdj3NameCol.DataType = System.Type.GetType("System.String")
        AddAdj3NameCol.ColumnName = "AddAdj3Name"

        Table.Columns.Add(AddAdj3NameCol)

        AddAdj3QtyCol = New DataColumn()
        AddAdj3QtyCol.DataType = System.Type.GetType("System.String")
        AddAdj3QtyCol.ColumnName = "AddAdj3Qty"

        Table.Columns.Add(AddAdj3QtyCol)

        AddAdj3UnitCostCol = New DataColumn()
        AddAdj3UnitCostCol.DataType = System.Type.GetType("System.String")
        AddAdj3UnitCostCol.ColumnName = "AddAdj3UnitCost"

        Table.Columns.Add(AddAdj3UnitCostCol)

        ' AddAdj3ItemCost is the last AddAdj column, at 93, so LumpSum1Name follows at 94 with no
        ' gap.
        AddAdj3ItemCostCol = New DataColumn()
        AddAdj3ItemCostCol.DataType = System.Type.GetType("System.String")
        AddAdj3ItemCostCol.ColumnName = "AddAdj3ItemCost"

        Table.Columns.Add(AddAdj3ItemCostCol)

        ' The two lump sum items have only a name and a cost, at ordinals 94 to 97, and no
        ' quantity or unit columns like the adjustment slots above.
        LumpSum1NameCol = New DataColumn()
        LumpSum1NameCol.DataType = System.Type.GetType("System.String")
        LumpSum1NameCol.ColumnName = "LumpSum1Name"

        Table.Columns.Add(LumpSum1NameCol)

        ' Each lump sum pair runs Name then Cost. Pair n's Name is at 94 + 2 * (n - 1), so
        ' LumpSum2Name is at 96 and LumpSum2Cost at 97.
        LumpSum1CostCol = New DataColumn()
        LumpSum1CostCol.DataType = System.Type.GetType("System.String")
        LumpSum1CostCol.ColumnName = "LumpSum1Cost"

        Table.Columns.Add(LumpSum1CostCol)

        LumpSum2NameCol = New DataColumn()
        LumpSum2NameCol.DataType = System.Type.GetType("System.String")
        LumpSum2NameCol.ColumnName = "LumpSum2Name"

        Table.Columns.Add(LumpSum2NameCol)

        LumpSum2CostCol = New DataColumn()
        LumpSum2CostCol.DataType = System.Type.GetType("System.String")
        LumpSum2CostCol.ColumnName = "LumpSum2Cost"

        Table.Columns.Add(LumpSum2CostCol)

        ' TotalRefinements, TotalReplacementCost and RplcCostPerSqFt sit at 98 to 100, after
        ' all adjustment and lump sum slots. Being plain text with no expression, they are not
        ' summed from those slots and stay DBNull until the caller sets them.
        TotalRefinementsCol = New DataColumn()
        TotalRefinementsCol.DataType = System.Type.GetType("System.String")
        TotalRefinementsCol.ColumnName = "TotalRefinements"

        Table.Columns.Add(TotalRefinementsCol)

        TotalReplacementCostCol = New DataColumn()
        TotalReplacementCostCol.DataType = System.Type.GetType("System.String")
        TotalReplacementCostCol.ColumnName = "TotalReplacementCost"

        Table.Columns.Add(TotalReplacementCostCol)

        ' RplcCostPerSqFt is not computed from TotalReplacementCost and TotalSqFt. With "250000"
        ' and "2000", the quotient 125 appears only if the caller writes it.
        RplcCostPerSqFtCol = New DataColumn()
        RplcCostPerSqFtCol.DataType = System.Type.GetType("System.String")
        RplcCostPerSqFtCol.ColumnName = "RplcCostPerSqFt"

        Table.Columns.Add(RplcCostPerSqFtCol)

        ' ReferenceDoc at 101 and ReferenceDate at 102 are independent, and both allow DBNull, so
        ' a row may have either one without the other.
        ReferenceDocCol = New DataColumn()
        ReferenceDocCol.DataType = System.Type.GetType("System.String")
        ReferenceDocCol.ColumnName = "ReferenceDoc"

        Table.Columns.Add(ReferenceDocCol)

        ReferenceDateCol = New DataColumn()
        ReferenceDateCol.DataType = System.Type.GetType("System.String")
        ReferenceDateCol.ColumnName = "ReferenceDate"

        Table.Columns.Add(ReferenceDateCol)

        ' The depreciation fields sit at ordinals 103 to 106. ComputedActualCashValue is a
        ' plain text column, so the table does not derive it from DepreciationPercent or
        ' TotalReplacementCost.
        DepreciationDeterminationCol = New DataColumn()
        DepreciationDeterminationCol.DataType = System.Type.GetType("System.String")
        DepreciationDeterminationCol.ColumnName = "DepreciationDetermination"

        Table.Columns.Add(DepreciationDeterminationCol)

        ' Because the percent is text, it may be written as "20", "20%" or "0.20". The table does
        ' not decide which form is used, so writer and reader must agree, or a 20 read as a
        ' fraction becomes 2000 percent.
        DepreciationPercentCol = New DataColumn()
        DepreciationPercentCol.DataType = System.Type.GetType("System.String")
        DepreciationPercentCol.ColumnName = "DepreciationPercent"

        Table.Columns.Add(DepreciationPercentCol)

        ComputedActualCashValueCol = New DataColumn()
        ComputedActualCashValueCol.DataType = System.Type.GetType("System.String")
        ComputedActualCashValueCol.ColumnName = "ComputedActualCashValue"

        Table.Columns.Add(ComputedActualCashValueCol)

        DepreciationOtherCol = New DataColumn()
        DepreciationOtherCol.DataType = System.Type.GetType("System.String")
        DepreciationOtherCol.ColumnName = "DepreciationOther"

        Table.Columns.Add(DepreciationOtherCol)

        ' Seven fixed damage slots follow, each a block of five columns: Name, Percent,
        ' Breakdown, ItemCost, Value. Slot n starts at ordinal 107 + 5 * (n - 1), so
        ' Damage7Name is at 137 and Damage7Value ends the block at 141. There is no column for
        ' an eighth damage line.
        Damage1NameCol = New DataColumn()
        Damage1NameCol.DataType = System.Type.GetType("System.String")
        Damage1NameCol.ColumnName = "Damage1Name"

        Table.Columns.Add(Damage1NameCol)

        ' Percent is at offset 1 in a damage slot and Breakdown at offset 2. Slot 4 starts at 107
        ' + 15 = 122, so Damage4Percent is at 123 and Damage4Breakdown at 124.
        Damage1PercentCol = New DataColumn()
        Damage1PercentCol.DataType = System.Type.GetType("System.String")
        Damage1PercentCol.ColumnName = "Damage1Percent"

        Table.Columns.Add(Damage1PercentCol)

        Damage1BreakdownCol = New DataColumn()
        Damage1BreakdownCol.DataType = System.Type.GetType("System.String")
        Damage1BreakdownCol.ColumnName = "Damage1Breakdown"

        Table.Columns.Add(Damage1BreakdownCol)

        Damage1ItemCostCol = New DataColumn()
        Damage1ItemCostCol.DataType = System.Type.GetType("System.String")
        Damage1ItemCostCol.ColumnName = "Damage1ItemCost"

        Table.Columns.Add(Damage1ItemCostCol)

        ' Damage1Value is not derived from Damage1Percent or Damage1ItemCost. With Percent "50"
        ' and ItemCost "8000", the row keeps whatever Value text was written, not "4000", unless
        ' the caller writes it.
        Damage1ValueCol = New DataColumn()
        Damage1ValueCol.DataType = System.Type.GetType("System.String")
        Damage1ValueCol.ColumnName = "Damage1Value"

        Table.Columns.Add(Damage1ValueCol)

        Damage2NameCol = New DataColumn()
        Damage2NameCol.DataType = System.Type.GetType("System.String")
        Damage2NameCol.ColumnName = "Damage2Name"

        Table.Columns.Add(Damage2NameCol)

        Damage2PercentCol = New DataColumn()
        Damage2PercentCol.DataType = System.Type.GetType("System.String")
        Damage2PercentCol.ColumnName = "Damage2Percent"

        Table.Columns.Add(Damage2PercentCol)

        Damage2BreakdownCol = New DataColumn()
        Damage2BreakdownCol.DataType = System.Type.GetType("System.String")
        Damage2BreakdownCol.ColumnName = "Damage2Breakdown"

        Table.Columns.Add(Damage2BreakdownCol)

        Damage2ItemCostCol = New DataColumn()
        Damage2ItemCostCol.DataType = System.Type.GetType("System.String")
        Damage2ItemCostCol.ColumnName = "Damage2ItemCost"

        Table.Columns.Add(Damage2ItemCostCol)

        Damage2ValueCol = New DataColumn()
        Damage2ValueCol.DataType = System.Type.GetType("System.String")
        Damage2ValueCol.ColumnName = "Damage2Value"

        Table.Columns.Add(Damage2ValueCol)

        Damage3NameCol = New DataColumn()
        Damage3NameCol.DataType = System.Type.GetType("System.String")
        Damage3NameCol.ColumnName = "Damage3Name"

        Table.Columns.Add(Damage3NameCol)

        Damage3PercentCol = New DataColumn()
        Damage3PercentCol.DataType = System.Type.GetType("System.String")
        Damage3PercentCol.ColumnName = "Damage3Percent"

        Table.Columns.Add(Damage3PercentCol)

        Damage3BreakdownCol = New DataColumn()
        Damage3BreakdownCol.DataType = System.Type.GetType("System.String")
        Damage3BreakdownCol.ColumnName = "Damage3Breakdown"

        Table.Columns.Add(Damage3BreakdownCol)

        Damage3ItemCostCol = New DataColumn()
        Damage3ItemCostCol.DataType = System.Type.GetType("System.String")
        Damage3ItemCostCol.ColumnName = "Damage3ItemCost"

        Table.Columns.Add(Damage3ItemCostCol)

        Damage3ValueCol = New DataColumn()
        Damage3ValueCol.DataType = System.Type.GetType("System.String")
        Damage3ValueCol.ColumnName = "Damage3Value"

        Table.Columns.Add(Damage3ValueCol)

        Damage4NameCol = New DataColumn()
        Damage4NameCol.DataType = System.Type.GetType("System.String")
        Damage4NameCol.ColumnName = "Damage4Name"

        Table.Columns.Add(Damage4NameCol)

        Damage4PercentCol = New DataColumn()
        Damage4PercentCol.DataType = System.Type.GetType("System.String")
        Damage4PercentCol.ColumnName = "Damage4Percent"

        Table.Columns.Add(Damage4PercentCol)

        Damage4BreakdownCol = New DataColumn()
        Damage4BreakdownCol.DataType = System.Type.GetType("System.String")
        Damage4BreakdownCol.ColumnName = "Damage4Breakdown"

        Table.Columns.Add(Damage4BreakdownCol)

        Damage4ItemCostCol = New DataColumn()
        Damage4ItemCostCol.DataType = System.Type.GetType("System.String")
        Damage4ItemCostCol.ColumnName = "Damage4ItemCost"

        Table.Columns.Add(Damage4ItemCostCol)

        Damage4ValueCol = New DataColumn()
        Damage4ValueCol.DataType = System.Type.GetType("System.String")
        Damage4ValueCol.ColumnName = "Damage4Value"

        Table.Columns.Add(Damage4ValueCol)

        Damage5NameCol = New DataColumn()
        Damage5NameCol.DataType = System.Type.GetType("System.String")
        Damage5NameCol.ColumnName = "Damage5Name"

        Table.Columns.Add(Damage5NameCol)

        Damage5PercentCol = New DataColumn()
        Damage5PercentCol.DataType = System.Type.GetType("System.String")
        Damage5PercentCol.ColumnName = "Damage5Percent"

        Table.Columns.Add(Damage5PercentCol)

        Damage5BreakdownCol = New DataColumn()
        Damage5BreakdownCol.DataType = System.Type.GetType("System.String")
        Damage5BreakdownCol.ColumnName = "Damage5Breakdown"

        Table.Columns.Add(Damage5BreakdownCol)

        Damage5ItemCostCol = New DataColumn()
        Damage5ItemCostCol.DataType = System.Type.GetType("System.String")
        Damage5ItemCostCol.ColumnName = "Damage5ItemCost"

        Table.Columns.Add(Damage5ItemCostCol)

        Damage5ValueCol = New DataColumn()
        Damage5ValueCol.DataType = System.Type.GetType("System.String")
        Damage5ValueCol.ColumnName = "Damage5Value"

        Table.Columns.Add(Damage5ValueCol)

        Damage6NameCol = New DataColumn()
        Damage6NameCol.DataType = System.Type.GetType("System.String")
        Damage6NameCol.ColumnName = "Damage6Name"

        Table.Columns.Add(Damage6NameCol)

        ' The damage percent columns are text, like DepreciationPercent, so sorting them compares
        ' characters. For example, "5" sorts after "15" because '5' is greater than '1'.
        Damage6PercentCol = New DataColumn()
        Damage6PercentCol.DataType = System.Type.GetType("System.String")
        Damage6PercentCol.ColumnName = "Damage6Percent"

        Table.Columns.Add(Damage6PercentCol)

        Damage6BreakdownCol = New DataColumn()
        Damage6BreakdownCol.DataType = System.Type.GetType("System.String")
        Damage6BreakdownCol.ColumnName = "Damage6Breakdown"

        Table.Columns.Add(Damage6BreakdownCol)

        Damage6ItemCostCol = New DataColumn()
        Damage6ItemCostCol.DataType = System.Type.GetType("System.String")
        Damage6ItemCostCol.ColumnName = "Damage6ItemCost"

        Table.Columns.Add(Damage6ItemCostCol)

        Damage6ValueCol = New DataColumn()
        Damage6ValueCol.DataType = System.Type.GetType("System.String")
        Damage6ValueCol.ColumnName = "Damage6Value"

        Table.Columns.Add(Damage6ValueCol)

        Damage7NameCol = New DataColumn()
        Damage7NameCol.DataType = System.Type.GetType("System.String")
        Damage7NameCol.ColumnName = "Damage7Name"

        Table.Columns.Add(Damage7NameCol)

        Damage7PercentCol = New DataColumn()
        Damage7PercentCol.DataType = System.Type.GetType("System.String")
        Damage7PercentCol.ColumnName = "Damage7Percent"

        Table.Columns.Add(Damage7PercentCol)

        Damage7BreakdownCol = New DataColumn()
        Damage7BreakdownCol.DataType = System.Type.GetType("System.String")
        Damage7BreakdownCol.ColumnName = "Damage7Breakdown"

        Table.Columns.Add(Damage7BreakdownCol)

        Damage7ItemCostCol = New DataColumn()
        Damage7ItemCostCol.DataType = System.Type.GetType("System.String")
        Damage7ItemCostCol.ColumnName = "Damage7ItemCost"

        Table.Columns.Add(Damage7ItemCostCol)

        Damage7ValueCol = New DataColumn()
        Damage7ValueCol.DataType = System.Type.GetType("System.String")
        Damage7ValueCol.ColumnName = "Damage7Value"

        Table.Columns.Add(Damage7ValueCol)

        ' The summary figures start at ordinal 142, right after the last damage slot.
        ' TotalEstimatedDamages, ValueOfBuilding, CostOfRepair and PercentDamaged (at 145) are
        ' independent text columns. Nothing in the table ties PercentDamaged to the other two,
        ' and TotalEstimatedDamages is not summed from the damage slots.
        TotalEstimatedDamagesCol = New DataColumn()
        TotalEstimatedDamagesCol.DataType = System.Type.GetType("System.String")
        TotalEstimatedDamagesCol.ColumnName = "TotalEstimatedDamages"

        Table.Columns.Add(TotalEstimatedDamagesCol)

        ValueOfBuildingCol = New DataColumn()
        ValueOfBuildingCol.DataType = System.Type.GetType("System.String")
        ValueOfBuildingCol.ColumnName = "ValueOfBuilding"

        Table.Columns.Add(ValueOfBuildingCol)

        CostOfRepairCol = New DataColumn()
        CostOfRepairCol.DataType = System.Type.GetType("System.String")
        CostOfRepairCol.ColumnName = "CostOfRepair"

        Table.Columns.Add(CostOfRepairCol)

        ' With CostOfRepair "30000" and ValueOfBuilding "120000", the row still holds only the
        ' PercentDamaged text the caller wrote. The table never works out 25 on its own.
        PercentDamagedCol = New DataColumn()
        PercentDamagedCol.DataType = System.Type.GetType("System.String")
        PercentDamagedCol.ColumnName = "PercentDamaged"

        Table.Columns.Add(PercentDamagedCol)

        ' The valuation source fields sit at ordinals 146 to 152. TaxAssessment, TaxFactor and
        ' TaxValue are three separate text columns with no expression linking them, so each
        ' must be filled on its own.
        PreExistingImprovementsCol = New DataColumn()
        PreExistingImprovementsCol.DataType = System.Type.GetType("System.String")
        PreExistingImprovementsCol.ColumnName = "PreExistingImprovements"

        Table.Columns.Add(PreExistingImprovementsCol)

        AppraisalCol = New DataColumn()
        AppraisalCol.DataType = System.Type.GetType("System.String")
        AppraisalCol.ColumnName = "Appraisal"

        Table.Columns.Add(AppraisalCol)

        TaxAssessmentCol = New DataColumn()
        TaxAssessmentCol.DataType = System.Type.GetType("System.String")
        TaxAssessmentCol.ColumnName = "TaxAssessment"

        Table.Columns.Add(TaxAssessmentCol)

        ' TaxFactor is text, so a factor such as "1.25" must be parsed before use. Applied to a
        ' TaxAssessment of "80000", it gives 100000, but TaxValue holds that figure only if the
        ' caller writes it.
        TaxFactorCol = New DataColumn()
        TaxFactorCol.DataType = System.Type.GetType("System.String")
        TaxFactorCol.ColumnName = "TaxFactor"

        Table.Columns.Add(TaxFactorCol)

        TaxValueCol = New DataColumn()
        TaxValueCol.DataType = System.Type.GetType("System.String")
        TaxValueCol.ColumnName = "TaxValue"

        Table.Columns.Add(TaxValueCol)

        ' Appraisal, TaxValue, ContractorValue and CommunityValue are parallel text fields that
        ' may all be filled at once. No column records which of them, if any, ValueOfBuilding at
        ' 143 was taken from.
        ContractorValueCol = New DataColumn()
        ContractorValueCol.DataType = System.Type.GetType("System.String")
        ContractorValueCol.ColumnName = "ContractorValue"

        Table.Columns.Add(ContractorValueCol)

        CommunityValueCol = New DataColumn()
        CommunityValueCol.DataType = System.Type.GetType("System.String")
        CommunityValueCol.ColumnName = "CommunityValue"

        Table.Columns.Add(CommunityValueCol)

        ' DamageMessage at 153 and RepairReconstruction at 154 lie just past the valuation fields
        ' that end at 152, and directly before the CF pairs.
        DamageMessageCol = New DataColumn()
        DamageMessageCol.DataType = System.Type.GetType("System.String")
        DamageMessageCol.ColumnName = "DamageMessage"

        Table.Columns.Add(DamageMessageCol)

        RepairReconstructionCol = New DataColumn()
        RepairReconstructionCol.DataType = System.Type.GetType("System.String")
        RepairReconstructionCol.ColumnName = "RepairReconstruction"

        Table.Columns.Add(RepairReconstructionCol)

        ' The three CF pairs sit at ordinals 155 to 160, two columns per pair, Name before
        ' Value. Pair n starts at 155 + 2 * (n - 1).
        CF1NameCol = New DataColumn()
        CF1NameCol.DataType = System.Type.GetType("System.String")
        CF1NameCol.ColumnName = "CF1Name"

        Table.Columns.Add(CF1NameCol)

        ' Each CF value sits one ordinal after its name. CF2Name is at 157, so CF2Value is at 158,
        ' and CF3Value closes the pairs at 160.
        CF1ValueCol = New DataColumn()
        CF1ValueCol.DataType = System.Type.GetType("System.String")
        CF1ValueCol.ColumnName = "CF1Value"

        Table.Columns.Add(CF1ValueCol)

        CF2NameCol = New DataColumn()
        CF2NameCol.DataType = System.Type.GetType("System.String")
        CF2NameCol.ColumnName = "CF2Name"

        Table.Columns.Add(CF2NameCol)

        CF2ValueCol = New DataColumn()
        CF2ValueCol.DataType = System.Type.GetType("System.String")
        CF2ValueCol.ColumnName = "CF2Value"

        Table.Columns.Add(CF2ValueCol)

        CF3NameCol = New DataColumn()
        CF3NameCol.DataType = System.Type.GetType("System.String")
        CF3NameCol.ColumnName = "CF3Name"

        Table.Columns.Add(CF3NameCol)

        CF3ValueCol = New DataColumn()
        CF3ValueCol.DataType = System.Type.GetType("System.String")
        CF3ValueCol.ColumnName = "CF3Value"

        Table.Columns.Add(CF3ValueCol)

        ' FloodElevation is added last, at ordinal 161, after the CF pairs rather than next to
        ' LowestFloorElevation at 3 or BFE at 43. Moving it would shift the ordinal of every
        ' column in between.
        FloodElevationCol = New DataColumn()
        FloodElevationCol.DataType = System.Type.GetType("System.String")
        FloodElevationCol.ColumnName = "FloodElevation"

        ' After this Add the collection holds 162 columns, one per Add call. A reader indexing 0
        ' to 161 stays in range, while Columns(162) throws IndexOutOfRangeException.
        Table.Columns.Add(FloodElevationCol)
        ' The table is returned with no rows. Every field of a row the caller adds starts as
        ' DBNull until it is set, because these columns keep the DataColumn defaults: DBNull
        ' allowed and no length limit on the text. No TableName is set, so a caller that
        ' writes the table out as XML has to name it first.
        Return Table

    End Function
End Class
