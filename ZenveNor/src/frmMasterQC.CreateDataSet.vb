' Builds the schema of a single flat DataTable with one column per field of a property damage
' record. The columns cover site and owner details, NFIP and FIRM data, cost refinements,
' depreciation, twelve damage items and summary values. The table is returned inside a new DataSet
' and has no rows. As each column is added, its name may also be appended to one of several local
' ArrayLists that group columns by section. Once every column exists, those lists are turned into
' object arrays and stored on frmMasterQC, so code there can walk a section's columns by name.
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.ExceptionManagement
Imports ZenveNor.frmMain

Partial Public Class frmMasterQC
    Inherits Form

    ''' <summary>
    ''' Shared, so it needs no form instance. It reads nothing from outside and rebuilds everything
    ''' from literals, so two calls give two separate DataSets with identical columns. Columns land
    ''' in the table in the order the Add calls run, which gives 200 ordinals from 0 (StructureType)
    ''' to 199 (RepairReconstruction). Any code that reads rows by position depends on that
    ''' sequence, so a new column is least disruptive when appended rather than inserted.
    ''' </summary>
    Private Shared Function CreateDataSet() As DataSet
        ' This is the container that is returned. It receives exactly one table, and only at the
        ' end, after all columns and group arrays are set up.
        Dim MasterDataSet As New DataSet
        ' Created without a TableName and given columns only. The DataSet supplies a default name
        ' when the table is added, so the table is reached by position in Tables rather than by a
        ' chosen name. Every column keeps the DataColumn defaults: AllowDBNull is True and the
        ' default value is DBNull, so a new row may leave any field empty.
        Dim propertyDataTable As New DataTable
        ' The ArrayLists below collect column names per section while the columns are built. Each
        ' column goes into at most one of them, and many go into none. Entry order follows the Add
        ' calls, so this property list ends up as Subdivision, Parcel, Lot, LowestFloorElevation,
        ' Datum, Latitude, Longitude, Type, Stories, StructureUse, YearOfConstruction, Quality,
        ' ResidenceInfo: thirteen names.
        Dim arrayOfTablePropertyColumnNames As New ArrayList
        ' Address group for the structure's own contact fields. It holds the eleven B-prefixed
        ' columns from BFName to BCounty, in the order they are added.
        Dim arrayOfTablePropertyAddressColumnNames As New ArrayList
        ' Owner group: the ten O-prefixed columns followed by CareOf, eleven names in all, with
        ' CareOf at index 10.
        Dim arrayOfTableOwnerAddressColumnNames As New ArrayList
        ' Assessment group. It gathers eleven names drawn from several headings below, not only
        ' the Assessment Info block: InspectionDate, CommunityInfo, CostPerSqFt and
        ' GeographicAdjustment are added to it as well.
        Dim arrayOfTableAssessmentColumnNames As New ArrayList
        ' Refinement group. It takes only the Qty and UnitCost columns of the seven cost
        ' adjustment slots, so it holds fourteen names alternating Adjustment1Qty,
        ' Adjustment1UnitCost, Adjustment2Qty and so on. The Name, Unit and ItemCost columns of
        ' each slot stay out of it.
        Dim arrayOfTableAssessmentRefinementColumnNames As New ArrayList
        ' Additional-adjustments group. It takes Name, Qty and UnitCost for AddAdj1 to AddAdj3,
        ' then Name and Cost for both lump sums, giving thirteen names. The AddAdj ItemCost
        ' columns are not listed.
        Dim arrayOfTableAdditionalAdjustmentsColumnNames As New ArrayList
        ' Depreciation group: the five columns from ReferenceDoc to DepreciationExpalnation, in
        ' added order.
        Dim arrayOfTableDepreciationColumnNames As New ArrayList
        ' Damage group. It receives only the DamageNPercent column of each item, so it ends with
        ' twelve names, Damage1Percent to Damage12Percent. The Name, Breakdown, ItemCost and Value
        ' columns of every item are left out.
        Dim arrayOfTableAssessmentDamageColumnNames As New ArrayList
        Dim arrayOfTableAssessmentPreviewColumnNames As New ArrayList
        ' Inspector group. It ends with two names, InspectorName and InspectorPhone.
        ' InspectionDate, although added between them, is sent to the assessment group instead.
        Dim arrayOfTableInspectorColumnNames As New ArrayList
        ' NFIP group. It takes NFIPID and CommunityName from the first block, then the six FIRM,
        ' BFE and floodway columns, for eight names. Latitude and Longitude, though under the same
        ' heading, go to the property group.
        Dim arrayOfTableNFIPInfoColumnNames As New ArrayList
        ' Adjustments group. It holds eight building-feature columns: Foundation, Superstructure,
        ' RoofCovering, ExteriorFinish, HVAC, Story, Sprinkler and Conveyance.
        Dim arrayOfTableAdjustmentsColumnNames As New ArrayList
        ' Output-summary group. It holds ComputedActualCashValue, Appraisal, TaxAssessment,
        ' TaxFactor, ContractorValue and CommunityValue, six names. The other summary columns
        ' added near the end are not in it.
        Dim arrayOfTableOutputSummaryColumnNames As New ArrayList
        ''Property Info
        Dim StructureTypeColumn As New DataColumn()
        ' Type.GetType is given the full name of a core type, which resolves without an assembly
        ' qualifier; a name it cannot resolve would return Nothing instead of a type. DataType is
        ' set while the column is still detached and the table is empty, because a column's
        ' DataType cannot be changed once it holds data.
        StructureTypeColumn.DataType = Type.GetType("System.String")
        StructureTypeColumn.ColumnName = "StructureType"
        StructureTypeColumn.Caption = "Structure Type"
        ' StructureType becomes ordinal 0 but is added to no group list. Code that walks the group
        ' arrays never reaches it and has to use its name directly.
        propertyDataTable.Columns.Add(StructureTypeColumn)


        ' Subdivision is the first entry of the property group, index 0, though it is the table's
        ' second column.
        Dim SubdivisionColumn As New DataColumn()
        SubdivisionColumn.DataType = Type.GetType("System.String")
        ' No Caption is set here, so the column's Caption reports its ColumnName. The same holds
        ' for Parcel, Lot, Datum, Latitude, Longitude, Quality, Suffix and Appraisal.
        SubdivisionColumn.ColumnName = "Subdivision"
        propertyDataTable.Columns.Add(SubdivisionColumn)
        ' The group entry is read back from ColumnName after the column is configured. Renaming
        ' the column therefore changes the table and the group list together, and the literal
        ' appears only once.
        arrayOfTablePropertyColumnNames.Add(SubdivisionColumn.ColumnName)

        Dim ParcelColumn As New DataColumn()
        ParcelColumn.DataType = Type.GetType("System.String")
        ParcelColumn.ColumnName = "Parcel"
        propertyDataTable.Columns.Add(ParcelColumn)
        arrayOfTablePropertyColumnNames.Add(ParcelColumn.ColumnName)

        ' Parcel and Lot are String columns, so identifiers keep leading zeros and any punctuation
        ' exactly as entered.
        Dim LotColumn As New DataColumn()
        LotColumn.DataType = Type.GetType("System.String")
        LotColumn.ColumnName = "Lot"
        propertyDataTable.Columns.Add(LotColumn)
        arrayOfTablePropertyColumnNames.Add(LotColumn.ColumnName)

        Dim LowestFloorElevationColumn As New DataColumn()
        ' One of the few numeric columns. Besides this one, only BAddressLine1, OAddressLine1,
        ' FloodElevation, DepthAboveFloor, BFE and the twelve DamageNPercent columns are Double.
        ' Assigning text that cannot convert, such as "12 ft", to a field here is rejected when
        ' the row value is set, while "12.5" converts and DBNull is accepted.
        LowestFloorElevationColumn.DataType = Type.GetType("System.Double")
        LowestFloorElevationColumn.ColumnName = "LowestFloorElevation"
        ' The caption differs from the name. Caption is only a label, so lookups by name must
        ' still use LowestFloorElevation.
        LowestFloorElevationColumn.Caption = "First Floor Elevation"
        propertyDataTable.Columns.Add(LowestFloorElevationColumn)
        arrayOfTablePropertyColumnNames.Add(LowestFloorElevationColumn.ColumnName)

        ' Datum is plain text with no allowed-value list. The schema holds the elevation and its
        ' reference side by side without relating them.
        Dim DatumColumn As New DataColumn()
        DatumColumn.DataType = Type.GetType("System.String")
        DatumColumn.ColumnName = "Datum"
        propertyDataTable.Columns.Add(DatumColumn)
        arrayOfTablePropertyColumnNames.Add(DatumColumn.ColumnName)
        ''NFIPInfo
        Dim NFIPIDColumn As New DataColumn()
        ' Although these sit under the NFIPInfo heading, only NFIPID and CommunityName join the
        ' NFIP group here. The two columns after them go to the property group.
        NFIPIDColumn.DataType = Type.GetType("System.String")
        NFIPIDColumn.ColumnName = "NFIPID"
        NFIPIDColumn.Caption = "Community NFIP ID"
        propertyDataTable.Columns.Add(NFIPIDColumn)
        arrayOfTableNFIPInfoColumnNames.Add(NFIPIDColumn.ColumnName)

        Dim CommunityNameColumn As New DataColumn()
        CommunityNameColumn.DataType = Type.GetType("System.String")
        CommunityNameColumn.ColumnName = "CommunityName"
        CommunityNameColumn.Caption = "Community Name"
        propertyDataTable.Columns.Add(CommunityNameColumn)
        arrayOfTableNFIPInfoColumnNames.Add(CommunityNameColumn.ColumnName)

        Dim LatitudeColumn As New DataColumn()
        LatitudeColumn.DataType = Type.GetType("System.String")
        LatitudeColumn.ColumnName = "Latitude"
        ' Latitude and Longitude are String columns, so coordinates are stored exactly as entered.
        ' No numeric range is checked, and any sorting or comparison through the table is
        ' text-based.
        propertyDataTable.Columns.Add(LatitudeColumn)
        arrayOfTablePropertyColumnNames.Add(LatitudeColumn.ColumnName)

        Dim LongitudeColumn As New DataColumn()
        LongitudeColumn.DataType = Type.GetType("System.String")
        LongitudeColumn.ColumnName = "Longitude"
        propertyDataTable.Columns.Add(LongitudeColumn)
        arrayOfTablePropertyColumnNames.Add(LongitudeColumn.ColumnName)


        '' BuildingOwner
        Dim BFNameColumn As New DataColumn()
        ' This block defines the structure's own name, address and phone fields. All are prefixed
        ' B and all are sent to the property-address group rather than the owner group.
        BFNameColumn.DataType = Type.GetType("System.String")
        BFNameColumn.ColumnName = "BFName"
        BFNameColumn.Caption = "Structure's Owner First Name"
        propertyDataTable.Columns.Add(BFNameColumn)
        arrayOfTablePropertyAddressColumnNames.Add(BFNameColumn.ColumnName)

        Dim BLNameColumn As New DataColumn()
        BLNameColumn.DataType = Type.GetType("System.String")
        BLNameColumn.ColumnName = "BLName"
        BLNameColumn.Caption = "Structure's Owner Last Name"
        propertyDataTable.Columns.Add(BLNameColumn)
        arrayOfTablePropertyAddressColumnNames.Add(BLNameColumn.ColumnName)

        Dim BAddressLine1Column As New DataColumn()
        ' BAddressLine1 is Double while the neighbouring address parts are String, so a building
        ' number must convert to a number when assigned. For example, "0120" is stored as 120 and
        ' loses its leading zero, and "12B" cannot be assigned at all.
        BAddressLine1Column.DataType = Type.GetType("System.Double")
        BAddressLine1Column.ColumnName = "BAddressLine1"
        BAddressLine1Column.Caption = "Structure's Building Number"
        propertyDataTable.Columns.Add(BAddressLine1Column)
        arrayOfTablePropertyAddressColumnNames.Add(BAddressLine1Column.ColumnName)

        Dim BAddressLine2Column As New DataColumn()
        BAddressLine2Column.DataType = Type.GetType("System.String")
        BAddressLine2Column.ColumnName = "BAddressLine2"
        BAddressLine2Column.Caption = "Structure's Street Name"
        propertyDataTable.Columns.Add(BAddressLine2Column)
        arrayOfTablePropertyAddressColumnNames.Add(BAddressLine2Column.ColumnName)

        ' Street suffix is kept apart from the street name in its own column, so a full street
        ' line is rebuilt from BAddressLine1, BAddressLine2 and BStreetSuffix together.
        Dim BStreetSuffixColumn As New DataColumn
        BStreetSuffixColumn.DataType = Type.GetType("System.String")
        BStreetSuffixColumn.ColumnName = "BStreetSuffix"
        BStreetSuffixColumn.Caption = "Structure's Street Suffix"
        propertyDataTable.Columns.Add(BStreetSuffixColumn)
        arrayOfTablePropertyAddressColumnNames.Add(BStreetSuffixColumn.ColumnName)

        Dim BCityColumn As New DataColumn()
        BCityColumn.DataType = Type.GetType("System.String")
        BCityColumn.ColumnName = "BCity"
        BCityColumn.Caption = "Structure's City"
        propertyDataTable.Columns.Add(BCityColumn)
        arrayOfTablePropertyAddressColumnNames.Add(BCityColumn.ColumnName)

        Dim BStateColumn As New DataColumn()
        BStateColumn.DataType = Type.GetType("System.String")
        BStateColumn.ColumnName = "BState"
        BStateColumn.Caption = "Structure's State"
        propertyDataTable.Columns.Add(BStateColumn)
        arrayOfTablePropertyAddressColumnNames.Add(BStateColumn.ColumnName)

        Dim BZipColumn As New DataColumn()
        ' Zip codes are String, so a value such as 01234 keeps its leading zero, unlike the Double
        ' building number.
        BZipColumn.DataType = Type.GetType("System.String")
        BZipColumn.ColumnName = "BZip"
        BZipColumn.Caption = "Structure's Zip Code"
        propertyDataTable.Columns.Add(BZipColumn)
        arrayOfTablePropertyAddressColumnNames.Add(BZipColumn.ColumnName)

        ' BPhone and BCellPhone are both text and unformatted. The schema stores whatever digits
        ' or separators are supplied.
        Dim BPhoneColumn As New DataColumn()
        BPhoneColumn.DataType = Type.GetType("System.String")
        BPhoneColumn.ColumnName = "BPhone"
        BPhoneColumn.Caption = "Main Phone"
        propertyDataTable.Columns.Add(BPhoneColumn)
        arrayOfTablePropertyAddressColumnNames.Add(BPhoneColumn.ColumnName)

        Dim BCellPhoneColumn As New DataColumn()
        BCellPhoneColumn.DataType = Type.GetType("System.String")
        BCellPhoneColumn.ColumnName = "BCellPhone"
        BCellPhoneColumn.Caption = "Cell Phone"
        propertyDataTable.Columns.Add(BCellPhoneColumn)
        arrayOfTablePropertyAddressColumnNames.Add(BCellPhoneColumn.ColumnName)

        ' BCounty is added last in the building block, which makes it the eleventh and final entry
        ' of the property-address group even though it is not next to City, State and Zip.
        Dim BCountyColumn As New DataColumn
        BCountyColumn.DataType = Type.GetType("System.String")
        BCountyColumn.ColumnName = "BCounty"
        BCountyColumn.Caption = "Structure's County"
        propertyDataTable.Columns.Add(BCountyColumn)
        arrayOfTablePropertyAddressColumnNames.Add(BCountyColumn.ColumnName)

        ''Owner Info
        Dim OFNameColumn As New DataColumn()
        ' Owner columns mirror the building block with an O prefix, with two differences: there is
        ' no owner cell phone column, and CareOf is appended as the eleventh owner-group entry.
        OFNameColumn.DataType = Type.GetType("System.String")
        OFNameColumn.ColumnName = "OFName"
        OFNameColumn.Caption = "Owner's First Name"
        propertyDataTable.Columns.Add(OFNameColumn)
        arrayOfTableOwnerAddressColumnNames.Add(OFNameColumn.ColumnName)

        Dim OLNameColumn As New DataColumn()
        OLNameColumn.DataType = Type.GetType("System.String")
        OLNameColumn.ColumnName = "OLName"
        OLNameColumn.Caption = "Owner's Last Name"
        propertyDataTable.Columns.Add(OLNameColumn)
        arrayOfTableOwnerAddressColumnNames.Add(OLNameColumn.ColumnName)

        Dim OAddressLine1Column As New DataColumn()
        ' As with BAddressLine1, the owner's house number is a Double column, so a value that does
        ' not convert to a number is refused when the row field is set.
        OAddressLine1Column.DataType = Type.GetType("System.Double")
        OAddressLine1Column.ColumnName = "OAddressLine1"
        OAddressLine1Column.Caption = "Owner's House Number"
        propertyDataTable.Columns.Add(OAddressLine1Column)
        arrayOfTableOwnerAddressColumnNames.Add(OAddressLine1Column.ColumnName)

        Dim OAddressLine2Column As New DataColumn()
        OAddressLine2Column.DataType = Type.GetType("System.String")
        OAddressLine2Column.ColumnName = "OAddressLine2"
        OAddressLine2Column.Caption = "Owner's Street Name"
        propertyDataTable.Columns.Add(OAddressLine2Column)
        arrayOfTableOwnerAddressColumnNames.Add(OAddressLine2Column.ColumnName)

        ' The owner's street name, suffix, city, state and zip are all text and are listed in the
        ' owner group in the same sequence as their building counterparts.
        Dim OStreetSuffixColumn As New DataColumn()
        OStreetSuffixColumn.DataType = Type.GetType("System.String")
        OStreetSuffixColumn.ColumnName = "OStreetSuffix"
        OStreetSuffixColumn.Caption = "Owner's Street Suffix"
        propertyDataTable.Columns.Add(OStreetSuffixColumn)
        arrayOfTableOwnerAddressColumnNames.Add(OStreetSuffixColumn.ColumnName)

        Dim OCityColumn As New DataColumn()
        OCityColumn.DataType = Type.GetType("System.String")
        OCityColumn.ColumnName = "OCity"
        OCityColumn.Caption = "Owner's City"
        propertyDataTable.Columns.Add(OCityColumn)
        arrayOfTableOwnerAddressColumnNames.Add(OCityColumn.ColumnName)

        Dim OStateColumn As New DataColumn()
        OStateColumn.DataType = Type.GetType("System.String")
        OStateColumn.ColumnName = "OState"
        OStateColumn.Caption = "Owner's State"
        propertyDataTable.Columns.Add(OStateColumn)
        arrayOfTableOwnerAddressColumnNames.Add(OStateColumn.ColumnName)

        Dim OZipColumn As New DataColumn()
        OZipColumn.DataType = Type.GetType("System.String")
        OZipColumn.ColumnName = "OZip"
        OZipColumn.Caption = "Owner's Zip Code"
        propertyDataTable.Columns.Add(OZipColumn)
        arrayOfTableOwnerAddressColumnNames.Add(OZipColumn.ColumnName)

        ' OPhone is the only owner phone column. Owner-group index 8 is OPhone and index 9 is
        ' OCounty.
        Dim OPhoneColumn As New DataColumn()
        OPhoneColumn.DataType = Type.GetType("System.String")
        OPhoneColumn.ColumnName = "OPhone"
        OPhoneColumn.Caption = "Owner's Phone Number"
        propertyDataTable.Columns.Add(OPhoneColumn)
        arrayOfTableOwnerAddressColumnNames.Add(OPhoneColumn.ColumnName)

        Dim OCountyColumn As New DataColumn
        OCountyColumn.DataType = Type.GetType("System.String")
        ' Caption is assigned before ColumnName here. An explicitly set Caption is kept when
        ' ColumnName is set afterwards, so the order of these two lines does not change either
        ' value.
        OCountyColumn.Caption = "Owner's County"
        OCountyColumn.ColumnName = "OCounty"
        propertyDataTable.Columns.Add(OCountyColumn)
        arrayOfTableOwnerAddressColumnNames.Add(OCountyColumn.ColumnName)


        ' CareOf has no B-prefixed counterpart and belongs to the owner group only, at its last
        ' index.
        Dim CareOfColumn As New DataColumn()
        CareOfColumn.DataType = Type.GetType("System.String")
        CareOfColumn.ColumnName = "CareOf"
        CareOfColumn.Caption = "Care Of"
        propertyDataTable.Columns.Add(CareOfColumn)
        arrayOfTableOwnerAddressColumnNames.Add(CareOfColumn.ColumnName)

        'RESIDENTIAL structure type info
        Dim ResidentialTypeColumn As New DataColumn()
        ' The column is named Type. DataColumnCollection.Add rejects a name already present in the
        ' table with a DuplicateNameException, so no later column here may reuse Type or any other
        ' name above.
        ResidentialTypeColumn.DataType = Type.GetType("System.String")
        ResidentialTypeColumn.ColumnName = "Type"
        ' The caption limits this field to residential structures, but nothing in the schema
        ' enforces that. Every row has the column, and rows for other structure types can simply
        ' leave it DBNull.
        ResidentialTypeColumn.Caption = "Residential Type (Only for Residential Structures)"
        propertyDataTable.Columns.Add(ResidentialTypeColumn)
        ' Type joins the property group, whereas the residential feature columns that follow go to
        ' the adjustments group.
        arrayOfTablePropertyColumnNames.Add(ResidentialTypeColumn.ColumnName)

        Dim FoundationColumn As New DataColumn()
        FoundationColumn.DataType = Type.GetType("System.String")
        FoundationColumn.ColumnName = "Foundation"
        FoundationColumn.Caption = "Foundation (Only for Residential Structures)"
        propertyDataTable.Columns.Add(FoundationColumn)
        ' Foundation is the first of the adjustments group, index 0. Superstructure, RoofCovering,
        ' ExteriorFinish, HVAC and Story follow at indices 1 to 5.
        arrayOfTableAdjustmentsColumnNames.Add(FoundationColumn.ColumnName)

        Dim SuperstructureColumn As New DataColumn()
        SuperstructureColumn.DataType = Type.GetType("System.String")
        SuperstructureColumn.ColumnName = "Superstructure"
        SuperstructureColumn.Caption = "Superstructure (Only for Residential Structures)"
        propertyDataTable.Columns.Add(SuperstructureColumn)
        arrayOfTableAdjustmentsColumnNames.Add(SuperstructureColumn.ColumnName)

        Dim RoofCoveringColumn As New DataColumn()
        RoofCoveringColumn.DataType = Type.GetType("System.String")
        RoofCoveringColumn.ColumnName = "RoofCovering"
        RoofCoveringColumn.Caption = "Roof Covering (Only for Residential Structures)"
        propertyDataTable.Columns.Add(RoofCoveringColumn)
        arrayOfTableAdjustmentsColumnNames.Add(RoofCoveringColumn.ColumnName)


        Dim ExteriorFinishColumn As New DataColumn()
        ExteriorFinishColumn.DataType = Type.GetType("System.String")
        ExteriorFinishColumn.ColumnName = "ExteriorFinish"
        ExteriorFinishColumn.Caption = "Exterior Finish (Only for Residential Structures)"
        propertyDataTable.Columns.Add(ExteriorFinishColumn)
        arrayOfTableAdjustmentsColumnNames.Add(ExteriorFinishColumn.ColumnName)

        Dim HVACColumn As New DataColumn()
        HVACColumn.DataType = Type.GetType("System.String")
        HVACColumn.ColumnName = "HVAC"
        HVACColumn.Caption = "Heating and Cooling (Only for Residential Structures)"
        propertyDataTable.Columns.Add(HVACColumn)
        arrayOfTableAdjustmentsColumnNames.Add(HVACColumn.ColumnName)

        Dim StoriesColumn As New DataColumn()
        StoriesColumn.DataType = Type.GetType("System.String")
        ' Story and the next column, Stories, differ by one letter. Story carries the residential
        ' count and goes to the adjustments group; Stories carries the non-residential count and
        ' goes to the property group. Lookups must use the exact spelling.
        StoriesColumn.ColumnName = "Story"
        StoriesColumn.Caption = "Number of Stories (Only for Residential Structures)"
        propertyDataTable.Columns.Add(StoriesColumn)
        arrayOfTableAdjustmentsColumnNames.Add(StoriesColumn.ColumnName)

        Dim StructureStoriesColumn As New DataColumn()
        StructureStoriesColumn.DataType = Type.GetType("System.String")
        StructureStoriesColumn.ColumnName = "Stories"
        StructureStoriesColumn.Caption = "Number of Stories (Only for Non-Residential Structures)"
        propertyDataTable.Columns.Add(StructureStoriesColumn)
        arrayOfTablePropertyColumnNames.Add(StructureStoriesColumn.ColumnName)

        ' StructureUse joins the property group alongside Stories, while Sprinkler and Conveyance,
        ' added next, go to the adjustments group at indices 6 and 7.
        Dim StructureUseColumn As New DataColumn()
        StructureUseColumn.DataType = Type.GetType("System.String")
        StructureUseColumn.ColumnName = "StructureUse"
        StructureUseColumn.Caption = "Structure Use Number of Stories (Only for Non-Residential Structures)"
        propertyDataTable.Columns.Add(StructureUseColumn)
        arrayOfTablePropertyColumnNames.Add(StructureUseColumn.ColumnName)

        ' Sprinkler and Conveyance are text flags or descriptions. No allowed values are set, so
        ' any string is accepted.
        Dim SprinklerColumn As New DataColumn()
        SprinklerColumn.DataType = Type.GetType("System.String")
        SprinklerColumn.ColumnName = "Sprinkler"
        SprinklerColumn.Caption = "Sprinkler System Number of Stories (Only for Non-Residential Structures)"
        propertyDataTable.Columns.Add(SprinklerColumn)
        arrayOfTableAdjustmentsColumnNames.Add(SprinklerColumn.ColumnName)

        Dim ConveyanceColumn As New DataColumn()
        ConveyanceColumn.DataType = Type.GetType("System.String")
        ConveyanceColumn.ColumnName = "Conveyance"
        ConveyanceColumn.Caption = "Conveyance Number of Stories (Only for Non-Residential Structures)"
        propertyDataTable.Columns.Add(ConveyanceColumn)
        arrayOfTableAdjustmentsColumnNames.Add(ConveyanceColumn.ColumnName)

        Dim YearOfConstructionColumn As New DataColumn()
        ' Year of construction is text, so no numeric or range check is applied and values compare
        ' as strings.
        YearOfConstructionColumn.DataType = Type.GetType("System.String")
        YearOfConstructionColumn.ColumnName = "YearOfConstruction"
        YearOfConstructionColumn.Caption = "Year of Construction"
        propertyDataTable.Columns.Add(YearOfConstructionColumn)
        arrayOfTablePropertyColumnNames.Add(YearOfConstructionColumn.ColumnName)


        ' Quality has no caption and no value list. It is stored as entered and is the twelfth
        ' property-group name.
        Dim QualityColumn As New DataColumn
        QualityColumn.DataType = Type.GetType("System.String")
        QualityColumn.ColumnName = "Quality"
        propertyDataTable.Columns.Add(QualityColumn)
        arrayOfTablePropertyColumnNames.Add(QualityColumn.ColumnName)


        ' ResidenceInfo is the thirteenth and last property-group name. It closes the building
        ' section before the assessment columns begin.
        Dim ResidenceInfoColumn As New DataColumn
        ResidenceInfoColumn.DataType = Type.GetType("System.String")
        ResidenceInfoColumn.ColumnName = "ResidenceInfo"
        ResidenceInfoColumn.Caption = "Structure Information"
        propertyDataTable.Columns.Add(ResidenceInfoColumn)
        arrayOfTablePropertyColumnNames.Add(ResidenceInfoColumn.ColumnName)

        '*** Assessment Info ***
        Dim CauseOfDamageColumn As New DataColumn()
        ' The seven Assessment Info columns all join the assessment group at indices 0 to 6.
        ' FloodElevation and DepthAboveFloor are Double; the rest are text.
        CauseOfDamageColumn.DataType = Type.GetType("System.String")
        CauseOfDamageColumn.ColumnName = "CauseOfDamage"
        CauseOfDamageColumn.Caption = "Cause of Damage"
        propertyDataTable.Columns.Add(CauseOfDamageColumn)
        arrayOfTableAssessmentColumnNames.Add(CauseOfDamageColumn.ColumnName)

        Dim DateOfDamageColumn As New DataColumn()
        ' Dates such as this one are String columns, so no parsing or validation happens here and
        ' each entry keeps whatever format it was given. The same applies to InspectionDate,
        ' DateOfFirmPanel and ReferenceDate.
        DateOfDamageColumn.DataType = Type.GetType("System.String")
        DateOfDamageColumn.ColumnName = "DateOfDamage"
        DateOfDamageColumn.Caption = "Date of Damage"
        propertyDataTable.Columns.Add(DateOfDamageColumn)
        arrayOfTableAssessmentColumnNames.Add(DateOfDamageColumn.ColumnName)

        Dim DurationFloodColumn As New DataColumn()
        DurationFloodColumn.DataType = Type.GetType("System.String")
        DurationFloodColumn.ColumnName = "DurationOfFlood"
        DurationFloodColumn.Caption = "Duration of Flood"
        propertyDataTable.Columns.Add(DurationFloodColumn)
        arrayOfTableAssessmentColumnNames.Add(DurationFloodColumn.ColumnName)

        ' Duration and its unit are stored in separate columns, so a reader needs both. A
        ' DurationOfFlood of 3 only has meaning together with its DurationOfFloodMeasure.
        Dim DurationFloodColumnMeasure As New DataColumn()
        DurationFloodColumnMeasure.DataType = Type.GetType("System.String")
        DurationFloodColumnMeasure.ColumnName = "DurationOfFloodMeasure"
        DurationFloodColumnMeasure.Caption = "Measure for Duration of Flood"
        propertyDataTable.Columns.Add(DurationFloodColumnMeasure)
        arrayOfTableAssessmentColumnNames.Add(DurationFloodColumnMeasure.ColumnName)

        Dim FloodElevationColumn As New DataColumn()
        ' FloodElevation is Double, like LowestFloorElevation and BFE. Reading these back gives
        ' numbers directly, without parsing.
        FloodElevationColumn.DataType = Type.GetType("System.Double")
        FloodElevationColumn.ColumnName = "FloodElevation"
        FloodElevationColumn.Caption = "Flood Elevation"
        propertyDataTable.Columns.Add(FloodElevationColumn)
        arrayOfTableAssessmentColumnNames.Add(FloodElevationColumn.ColumnName)

        Dim DepthAboveFloorColumn As New DataColumn()
        ' DepthAboveFloor is stored as its own value, not computed from FloodElevation and
        ' LowestFloorElevation. The table has no Expression columns, so any relationship between
        ' these values has to be kept by whatever fills the row.
        DepthAboveFloorColumn.DataType = Type.GetType("System.Double")
        DepthAboveFloorColumn.ColumnName = "DepthAboveFloor"
        DepthAboveFloorColumn.Caption = "Depth of Flood Above Floor"
        propertyDataTable.Columns.Add(DepthAboveFloorColumn)
        arrayOfTableAssessmentColumnNames.Add(DepthAboveFloorColumn.ColumnName)

        ' OtherCause is free text beside CauseOfDamage. Both join the assessment group, and the
        ' schema does not tie one to the other.
        Dim OtherCauseColumn As New DataColumn()
        OtherCauseColumn.DataType = Type.GetType("System.String")
        OtherCauseColumn.ColumnName = "OtherCause"
        OtherCauseColumn.Caption = "Other Cause of Damage"
        propertyDataTable.Columns.Add(OtherCauseColumn)
        arrayOfTableAssessmentColumnNames.Add(OtherCauseColumn.ColumnName)
        '*** Inspector Info ***

        Dim InspectorColumn As New DataColumn()
        ' The inspector columns are split. The name and phone go to the inspector group, while
        ' InspectionDate, added between them, becomes assessment-group index 7.
        InspectorColumn.DataType = Type.GetType("System.String")
        InspectorColumn.ColumnName = "InspectorName"
        InspectorColumn.Caption = "Inspector's Name"
        propertyDataTable.Columns.Add(InspectorColumn)
        arrayOfTableInspectorColumnNames.Add(InspectorColumn.ColumnName)


        Dim InspDateColumn As New DataColumn
        InspDateColumn.DataType = Type.GetType("System.String")
        InspDateColumn.ColumnName = "InspectionDate"
        InspDateColumn.Caption = "Date of Assessment"
        propertyDataTable.Columns.Add(InspDateColumn)
        arrayOfTableAssessmentColumnNames.Add(InspDateColumn.ColumnName)

        ' InspectorPhone is the second and last inspector-group entry.
        Dim InspectorPhoneColumn As New DataColumn()
        InspectorPhoneColumn.DataType = Type.GetType("System.String")
        InspectorPhoneColumn.ColumnName = "InspectorPhone"
        InspectorPhoneColumn.Caption = "Inspector's Phone Number"
        propertyDataTable.Columns.Add(InspectorPhoneColumn)
        arrayOfTableInspectorColumnNames.Add(InspectorPhoneColumn.ColumnName)



        ' This run of FIRM columns returns to the NFIP group. FirmPanel is NFIP-group index 2,
        ' after NFIPID and CommunityName.
        Dim FirmPanelColumn As New DataColumn
        FirmPanelColumn.DataType = Type.GetType("System.String")
        FirmPanelColumn.ColumnName = "FirmPanel"
        FirmPanelColumn.Caption = "FIRM Panel Number"
        propertyDataTable.Columns.Add(FirmPanelColumn)
        arrayOfTableNFIPInfoColumnNames.Add(FirmPanelColumn.ColumnName)

        ' Suffix has no caption, so its caption reads Suffix. It is stored as a separate text
        ' column next to the panel number rather than being combined with it.
        Dim SuffixColumn As New DataColumn
        SuffixColumn.DataType = Type.GetType("System.String")
        SuffixColumn.ColumnName = "Suffix"
        propertyDataTable.Columns.Add(SuffixColumn)
        arrayOfTableNFIPInfoColumnNames.Add(SuffixColumn.ColumnName)

        ' DateOfFirmPanel is stored as text, like the other dates, and is NFIP-group index 4.
        Dim DateOfFirmPanelColumn As New DataColumn
        DateOfFirmPanelColumn.DataType = Type.GetType("System.String")
        DateOfFirmPanelColumn.ColumnName = "DateOfFirmPanel"
        DateOfFirmPanelColumn.Caption = "Date of FIRM Panel"
        propertyDataTable.Columns.Add(DateOfFirmPanelColumn)
        arrayOfTableNFIPInfoColumnNames.Add(DateOfFirmPanelColumn.ColumnName)

        Dim FirmZoneColumn As New DataColumn
        FirmZoneColumn.DataType = Type.GetType("System.String")
        FirmZoneColumn.ColumnName = "FirmZone"
        FirmZoneColumn.Caption = "FIRM Zone"
        propertyDataTable.Columns.Add(FirmZoneColumn)
        arrayOfTableNFIPInfoColumnNames.Add(FirmZoneColumn.ColumnName)

        Dim BFEColumn As New DataColumn
        ' BFE is the only Double in the NFIP group. The FIRM panel, zone and floodway values all
        ' stay text.
        BFEColumn.DataType = Type.GetType("System.Double")
        BFEColumn.ColumnName = "BFE"
        BFEColumn.Caption = "Base Flood Elevation"
        propertyDataTable.Columns.Add(BFEColumn)
        arrayOfTableNFIPInfoColumnNames.Add(BFEColumn.ColumnName)

        Dim RegFloodwayColumn As New DataColumn
        RegFloodwayColumn.DataType = Type.GetType("System.String")
        RegFloodwayColumn.ColumnName = "RegFloodway"
        RegFloodwayColumn.Caption = "Regulatory Floodway"
        propertyDataTable.Columns.Add(RegFloodwayColumn)
        arrayOfTableNFIPInfoColumnNames.Add(RegFloodwayColumn.ColumnName)

        Dim CommunityInfoColumn As New DataColumn
        CommunityInfoColumn.DataType = Type.GetType("System.String")
        CommunityInfoColumn.ColumnName = "CommunityInfo"
        CommunityInfoColumn.Caption = "Community Information"
        propertyDataTable.Columns.Add(CommunityInfoColumn)
        ' CommunityInfo is added among the FIRM columns but its name goes to the assessment group,
        ' at index 8.
        arrayOfTableAssessmentColumnNames.Add(CommunityInfoColumn.ColumnName)


        '*** Cost Analysis ***
        Dim TotalSqFtColumn As New DataColumn
        ' TotalSqFt is String and joins no group list, so the square footage is carried only in
        ' the table. Cost values from here on are String columns too, so arithmetic requires
        ' parsing, and a sorted view orders them as text: "1000" comes before "900" because "1"
        ' sorts before "9".
        TotalSqFtColumn.DataType = Type.GetType("System.String")
        TotalSqFtColumn.ColumnName = "TotalSqFt"
        TotalSqFtColumn.Caption = "Total Square Footage"
        propertyDataTable.Columns.Add(TotalSqFtColumn)

        Dim CostPerSqFtColumn As New DataColumn()
        ' CostPerSqFt and GeographicAdjustment are the last two names added to the assessment
        ' group, at indices 9 and 10, which makes it eleven long.
        CostPerSqFtColumn.DataType = Type.GetType("System.String")
        CostPerSqFtColumn.ColumnName = "CostPerSqFt"
        CostPerSqFtColumn.Caption = "Cost per Square Foot"
        propertyDataTable.Columns.Add(CostPerSqFtColumn)
        arrayOfTableAssessmentColumnNames.Add(CostPerSqFtColumn.ColumnName)
        Dim GeoAdjColumn As New DataColumn()
        GeoAdjColumn.DataType = Type.GetType("System.String")
        GeoAdjColumn.ColumnName = "GeographicAdjustment"
        GeoAdjColumn.Caption = "Geographic Adjustment"
        propertyDataTable.Columns.Add(GeoAdjColumn)
        arrayOfTableAssessmentColumnNames.Add(GeoAdjColumn.ColumnName)

        '''***** Base Cost Used for all structure types ****
        Dim BaseCostColumn As New DataColumn()
        ' BaseCost is added to no group. According to the heading, it is shared by every structure
        ' type.
        BaseCostColumn.DataType = Type.GetType("System.String")
        BaseCostColumn.ColumnName = "BaseCost"
        BaseCostColumn.Caption = "Base Cost"
        propertyDataTable.Columns.Add(BaseCostColumn)

        '***** Refinements Table ****
        Dim ResRefAdj1Name As New DataColumn()
        ' Seven adjustment slots follow, each with five columns named AdjustmentN plus Name, Qty,
        ' Unit, UnitCost and ItemCost, for 35 columns in all. Only each slot's Qty and UnitCost
        ' are recorded in the refinement group, in slot order.
        ResRefAdj1Name.DataType = Type.GetType("System.String")
        ResRefAdj1Name.ColumnName = "Adjustment1Name"
        ResRefAdj1Name.Caption = "Cost Adjustment 1 Name"
        propertyDataTable.Columns.Add(ResRefAdj1Name)

        Dim ResRefAdj1Qty As New DataColumn()
        ResRefAdj1Qty.DataType = Type.GetType("System.String")
        ResRefAdj1Qty.ColumnName = "Adjustment1Qty"
        ResRefAdj1Qty.Caption = "Cost Adjustment 1 Quanity"
        propertyDataTable.Columns.Add(ResRefAdj1Qty)
        ' Each slot records Qty before UnitCost, which keeps the refinement array in pairs. Index
        ' 2k holds slot k+1's Qty and index 2k+1 its UnitCost, so Adjustment3UnitCost sits at
        ' index 5.
        arrayOfTableAssessmentRefinementColumnNames.Add(ResRefAdj1Qty.ColumnName)

        ' Unit is a table-only column. A code walking the refinement group sees quantity and unit
        ' cost but has to fetch the unit by name.
        Dim ResRefAdj1Unit As New DataColumn()
        ResRefAdj1Unit.DataType = Type.GetType("System.String")
        ResRefAdj1Unit.ColumnName = "Adjustment1Unit"
        ResRefAdj1Unit.Caption = "Cost Adjustment 1 Unit"
        propertyDataTable.Columns.Add(ResRefAdj1Unit)

        Dim ResRefAdj1UnitCost As New DataColumn()
        ResRefAdj1UnitCost.DataType = Type.GetType("System.String")
        ResRefAdj1UnitCost.ColumnName = "Adjustment1UnitCost"
        ResRefAdj1UnitCost.Caption = "Cost Adjustment 1 Unit Cost"
        propertyDataTable.Columns.Add(ResRefAdj1UnitCost)
        arrayOfTableAssessmentRefinementColumnNames.Add(ResRefAdj1UnitCost.ColumnName)

        Dim ResRefAdj1ItemCost As New DataColumn()
        ResRefAdj1ItemCost.DataType = Type.GetType("System.String")
        ResRefAdj1ItemCost.ColumnName = "Adjustment1ItemCost"
        ResRefAdj1ItemCost.Caption = "Cost Adjustment 1 Item Cost"
        ' ItemCost is stored as its own text column. Nothing in the schema derives it from Qty and
        ' UnitCost.
        propertyDataTable.Columns.Add(ResRefAdj1ItemCost)

        Dim ResRefAdj2Name As New DataColumn()
        ResRefAdj2Name.DataType = Type.GetType("System.String")
        ResRefAdj2Name.ColumnName = "Adjustment2Name"
        ResRefAdj2Name.Caption = "Cost Adjustment 2 Name"
        propertyDataTable.Columns.Add(ResRefAdj2Name)

        Dim ResRefAdj2Qty As New DataColumn()
        ResRefAdj2Qty.DataType = Type.GetType("System.String")
        ResRefAdj2Qty.ColumnName = "Adjustment2Qty"
        ResRefAdj2Qty.Caption = "Cost Adjustment 2 Quanity"
        propertyDataTable.Columns.Add(ResRefAdj2Qty)
        arrayOfTableAssessmentRefinementColumnNames.Add(ResRefAdj2Qty.ColumnName)

        Dim ResRefAdj2Unit As New DataColumn()
        ResRefAdj2Unit.DataType = Type.GetType("System.String")
        ResRefAdj2Unit.ColumnName = "Adjustment2Unit"
        ResRefAdj2Unit.Caption = "Cost Adjustment 2 Unit"
        propertyDataTable.Columns.Add(ResRefAdj2Unit)

        Dim ResRefAdj2UnitCost As New DataColumn()
        ResRefAdj2UnitCost.DataType = Type.GetType("System.String")
        ResRefAdj2UnitCost.ColumnName = "Adjustment2UnitCost"
        ResRefAdj2UnitCost.Caption = "Cost Adjustment 2 Unit Cost"
        propertyDataTable.Columns.Add(ResRefAdj2UnitCost)
        arrayOfTableAssessmentRefinementColumnNames.Add(ResRefAdj2UnitCost.ColumnName)


        Dim ResRefAdj2ItemCost As New DataColumn()
        ResRefAdj2ItemCost.DataType = Type.GetType("System.String")
        ResRefAdj2ItemCost.ColumnName = "Adjustment2ItemCost"
        ResRefAdj2ItemCost.Caption = "Cost Adjustment 2 Item Cost"
        propertyDataTable.Columns.Add(ResRefAdj2ItemCost)

        ' Slot 3 repeats the slot 1 pattern exactly, and so do slots 4 to 7. Adding an eighth slot
        ' means repeating all five columns and both group entries in the same order.
        Dim ResRefAdj3Name As New DataColumn
        ResRefAdj3Name.DataType = Type.GetType("System.String")
        ResRefAdj3Name.ColumnName = "Adjustment3Name"
        ResRefAdj3Name.Caption = "Cost Adjustment 3 Name"
        propertyDataTable.Columns.Add(ResRefAdj3Name)

        Dim ResRefAdj3Qty As New DataColumn
        ResRefAdj3Qty.DataType = Type.GetType("System.String")
        ResRefAdj3Qty.Caption = "Cost Adjustment 3 Quanity"
        ' As with OCounty, Caption is set before ColumnName here, which has no effect on either
        ' value.
        ResRefAdj3Qty.ColumnName = "Adjustment3Qty"
        propertyDataTable.Columns.Add(ResRefAdj3Qty)
        arrayOfTableAssessmentRefinementColumnNames.Add(ResRefAdj3Qty.ColumnName)

        Dim ResRefAdj3Unit As New DataColumn
        ResRefAdj3Unit.DataType = Type.GetType("System.String")
        ResRefAdj3Unit.ColumnName = "Adjustment3Unit"
        ResRefAdj3Unit.Caption = "Cost Adjustment 3 Unit"
        propertyDataTable.Columns.Add(ResRefAdj3Unit)

        Dim ResRefAdj3UnitCost As New DataColumn
        ResRefAdj3UnitCost.DataType = Type.GetType("System.String")
        ResRefAdj3UnitCost.ColumnName = "Adjustment3UnitCost"
        ResRefAdj3UnitCost.Caption = "Cost Adjustment 3 Unit Cost"
        propertyDataTable.Columns.Add(ResRefAdj3UnitCost)
        arrayOfTableAssessmentRefinementColumnNames.Add(ResRefAdj3UnitCost.ColumnName)

        Dim ResRefAdj3ItemCost As New DataColumn
        ResRefAdj3ItemCost.DataType = Type.GetType("System.String")
        ResRefAdj3ItemCost.ColumnName = "Adjustment3ItemCost"
        ResRefAdj3ItemCost.Caption = "Cost Adjustment 3 Item Cost"
        propertyDataTable.Columns.Add(ResRefAdj3ItemCost)

        Dim ResRefAdj4Name As New DataColumn
        ResRefAdj4Name.DataType = Type.GetType("System.String")
        ResRefAdj4Name.ColumnName = "Adjustment4Name"
        ResRefAdj4Name.Caption = "Cost Adjustment 4 Name"
        propertyDataTable.Columns.Add(ResRefAdj4Name)

        Dim ResRefAdj4Qty As New DataColumn
        ResRefAdj4Qty.DataType = Type.GetType("System.String")
        ResRefAdj4Qty.ColumnName = "Adjustment4Qty"
        ResRefAdj4Qty.Caption = "Cost Adjustment 4 Quanity"
        propertyDataTable.Columns.Add(ResRefAdj4Qty)
        arrayOfTableAssessmentRefinementColumnNames.Add(ResRefAdj4Qty.ColumnName)

        Dim ResRefAdj4Unit As New DataColumn
        ResRefAdj4Unit.DataType = Type.GetType("System.String")
        ResRefAdj4Unit.ColumnName = "Adjustment4Unit"
        ResRefAdj4Unit.Caption = "Cost Adjustment 4 Unit"
        propertyDataTable.Columns.Add(ResRefAdj4Unit)

        Dim ResRefAdj4UnitCost As New DataColumn
        ResRefAdj4UnitCost.DataType = Type.GetType("System.String")
        ResRefAdj4UnitCost.ColumnName = "Adjustment4UnitCost"
        ResRefAdj4UnitCost.Caption = "Cost Adjustment 4 Unit Cost"
        propertyDataTable.Columns.Add(ResRefAdj4UnitCost)
        arrayOfTableAssessmentRefinementColumnNames.Add(ResRefAdj4UnitCost.ColumnName)
        Dim ResRefAdj4ItemCost As New DataColumn
        ResRefAdj4ItemCost.DataType = Type.GetType("System.String")
        ResRefAdj4ItemCost.ColumnName = "Adjustment4ItemCost"
        ResRefAdj4ItemCost.Caption = "Cost Adjustment 4 Item Cost"
        propertyDataTable.Columns.Add(ResRefAdj4ItemCost)

        Dim ResRefAdj5Name As New DataColumn
        ResRefAdj5Name.DataType = Type.GetType("System.String")
        ResRefAdj5Name.ColumnName = "Adjustment5Name"
        ResRefAdj5Name.Caption = "Cost Adjustment 5 Name"
        propertyDataTable.Columns.Add(ResRefAdj5Name)

        Dim ResRefAdj5Qty As New DataColumn
        ResRefAdj5Qty.DataType = Type.GetType("System.String")
        ResRefAdj5Qty.ColumnName = "Adjustment5Qty"
        ResRefAdj5Qty.Caption = "Cost Adjustment 5 Quanity"
        propertyDataTable.Columns.Add(ResRefAdj5Qty)
        arrayOfTableAssessmentRefinementColumnNames.Add(ResRefAdj5Qty.ColumnName)

        Dim ResRefAdj5Unit As New DataColumn
        ResRefAdj5Unit.DataType = Type.GetType("System.String")
        ResRefAdj5Unit.ColumnName = "Adjustment5Unit"
        ResRefAdj5Unit.Caption = "Cost Adjustment 5 Unit"
        propertyDataTable.Columns.Add(ResRefAdj5Unit)

        Dim ResRefAdj5UnitCost As New DataColumn
        ResRefAdj5UnitCost.DataType = Type.GetType("System.String")
        ResRefAdj5UnitCost.ColumnName = "Adjustment5UnitCost"
        ResRefAdj5UnitCost.Caption = "Cost Adjustment 5 Unit Cost"
        propertyDataTable.Columns.Add(ResRefAdj5UnitCost)
        arrayOfTableAssessmentRefinementColumnNames.Add(ResRefAdj5UnitCost.ColumnName)
        Dim ResRefAdj5ItemCost As New DataColumn
        ResRefAdj5ItemCost.DataType = Type.GetType("System.String")
        ResRefAdj5ItemCost.ColumnName = "Adjustment5ItemCost"
        ResRefAdj5ItemCost.Caption = "Cost Adjustment 5 Item Cost"
        propertyDataTable.Columns.Add(ResRefAdj5ItemCost)

        Dim ResRefAdj6Name As New DataColumn
        ResRefAdj6Name.DataType = Type.GetType("System.String")
        ResRefAdj6Name.ColumnName = "Adjustment6Name"
        ResRefAdj6Name.Caption = "Cost Adjustment 6 Name"
        propertyDataTable.Columns.Add(ResRefAdj6Name)

        Dim ResRefAdj6Qty As New DataColumn
        ResRefAdj6Qty.DataType = Type.GetType("System.String")
        ResRefAdj6Qty.ColumnName = "Adjustment6Qty"
        ResRefAdj6Qty.Caption = "Cost Adjustment 6 Quanity"
        propertyDataTable.Columns.Add(ResRefAdj6Qty)
        arrayOfTableAssessmentRefinementColumnNames.Add(ResRefAdj6Qty.ColumnName)
        Dim ResRefAdj6Unit As New DataColumn
        ResRefAdj6Unit.DataType = Type.GetType("System.String")
        ResRefAdj6Unit.ColumnName = "Adjustment6Unit"
        ResRefAdj6Unit.Caption = "Cost Adjustment 6 Unit"
        propertyDataTable.Columns.Add(ResRefAdj6Unit)

        Dim ResRefAdj6UnitCost As New DataColumn
        ResRefAdj6UnitCost.DataType = Type.GetType("System.String")
        ResRefAdj6UnitCost.ColumnName = "Adjustment6UnitCost"
        ResRefAdj6UnitCost.Caption = "Cost Adjustment 6 Unit Cost"
        propertyDataTable.Columns.Add(ResRefAdj6UnitCost)
        arrayOfTableAssessmentRefinementColumnNames.Add(ResRefAdj6UnitCost.ColumnName)
        Dim ResRefAdj6ItemCost As New DataColumn
        ResRefAdj6ItemCost.DataType = Type.GetType("System.String")
        ResRefAdj6ItemCost.ColumnName = "Adjustment6ItemCost"
        ResRefAdj6ItemCost.Caption = "Cost Adjustment 6 Item Cost"
        propertyDataTable.Columns.Add(ResRefAdj6ItemCost)

        Dim ResRefAdj7Name As New DataColumn
        ResRefAdj7Name.DataType = Type.GetType("System.String")
        ResRefAdj7Name.ColumnName = "Adjustment7Name"
        ResRefAdj7Name.Caption = "Cost Adjustment 7 Name"
        propertyDataTable.Columns.Add(ResRefAdj7Name)

        Dim ResRefAdj7Qty As New DataColumn
        ResRefAdj7Qty.DataType = Type.GetType("System.String")
        ResRefAdj7Qty.ColumnName = "Adjustment7Qty"
        ResRefAdj7Qty.Caption = "Cost Adjustment 7 Quanity"
        propertyDataTable.Columns.Add(ResRefAdj7Qty)
        ' Slot 7 is the last refinement slot. Its Qty and UnitCost close the refinement array at
        ' indices 12 and 13.
        arrayOfTableAssessmentRefinementColumnNames.Add(ResRefAdj7Qty.ColumnName)

        Dim ResRefAdj7Unit As New DataColumn
        ResRefAdj7Unit.DataType = Type.GetType("System.String")
        ResRefAdj7Unit.ColumnName = "Adjustment7Unit"
        ResRefAdj7Unit.Caption = "Cost Adjustment 7 Unit"
        propertyDataTable.Columns.Add(ResRefAdj7Unit)

        Dim ResRefAdj7UnitCost As New DataColumn
        ResRefAdj7UnitCost.DataType = Type.GetType("System.String")
        ResRefAdj7UnitCost.ColumnName = "Adjustment7UnitCost"
        ResRefAdj7UnitCost.Caption = "Cost Adjustment 7 Unit Cost"
        propertyDataTable.Columns.Add(ResRefAdj7UnitCost)
        arrayOfTableAssessmentRefinementColumnNames.Add(ResRefAdj7UnitCost.ColumnName)
        Dim ResRefAdj7ItemCost As New DataColumn
        ResRefAdj7ItemCost.DataType = Type.GetType("System.String")
        ResRefAdj7ItemCost.ColumnName = "Adjustment7ItemCost"
        ResRefAdj7ItemCost.Caption = "Cost Adjustment 7 Item Cost"
        propertyDataTable.Columns.Add(ResRefAdj7ItemCost)

        ' The variable names run one ahead of the column names: AddAdj2Name creates the
        ' AddAdj1Name column. Only ColumnName reaches the table and the group list, so code must
        ' use the column names, which are numbered 1 to 3.
        Dim AddAdj2Name As New DataColumn
        AddAdj2Name.DataType = Type.GetType("System.String")
        AddAdj2Name.ColumnName = "AddAdj1Name"
        AddAdj2Name.Caption = "Additional Cost Adjustments 1 Name"
        propertyDataTable.Columns.Add(AddAdj2Name)
        ' Unlike the refinement slots, an additional adjustment adds its Name to the group. It has
        ' no Unit column at all.
        arrayOfTableAdditionalAdjustmentsColumnNames.Add(AddAdj2Name.ColumnName)

        Dim AddAdj2Qty As New DataColumn
        AddAdj2Qty.DataType = Type.GetType("System.String")
        AddAdj2Qty.ColumnName = "AddAdj1Qty"
        AddAdj2Qty.Caption = "Additional Cost Adjustments 1 Quanity"
        propertyDataTable.Columns.Add(AddAdj2Qty)
        arrayOfTableAdditionalAdjustmentsColumnNames.Add(AddAdj2Qty.ColumnName)
        Dim AddAdj2UnitCost As New DataColumn
        AddAdj2UnitCost.DataType = Type.GetType("System.String")
        AddAdj2UnitCost.ColumnName = "AddAdj1UnitCost"
        AddAdj2UnitCost.Caption = "Additional Cost Adjustments 1 Unit Cost"
        propertyDataTable.Columns.Add(AddAdj2UnitCost)
        arrayOfTableAdditionalAdjustmentsColumnNames.Add(AddAdj2UnitCost.ColumnName)
        ' ItemCost is the one AddAdj column left out of the group, so each of the three slots
        ' contributes three names: AddAdj1Name, AddAdj1Qty and AddAdj1UnitCost occupy indices 0 to
        ' 2.
        Dim AddAdj2ItemCost As New DataColumn
        AddAdj2ItemCost.DataType = Type.GetType("System.String")
        AddAdj2ItemCost.ColumnName = "AddAdj1ItemCost"
        AddAdj2ItemCost.Caption = "Additional Cost Adjustments 1 Item Cost"
        propertyDataTable.Columns.Add(AddAdj2ItemCost)

        ' The second slot's three names take indices 3 to 5 of the additional-adjustments array.
        Dim AddAdj3Name As New DataColumn
        AddAdj3Name.DataType = Type.GetType("System.String")
        AddAdj3Name.ColumnName = "AddAdj2Name"
        AddAdj3Name.Caption = "Additional Cost Adjustments 2 Name"
        propertyDataTable.Columns.Add(AddAdj3Name)
        arrayOfTableAdditionalAdjustmentsColumnNames.Add(AddAdj3Name.ColumnName)

        Dim AddAdj3Qty As New DataColumn
        AddAdj3Qty.DataType = Type.GetType("System.String")
        AddAdj3Qty.ColumnName = "AddAdj2Qty"
        AddAdj3Qty.Caption = "Additional Cost Adjustments 2 Quanity"
        propertyDataTable.Columns.Add(AddAdj3Qty)
        arrayOfTableAdditionalAdjustmentsColumnNames.Add(AddAdj3Qty.ColumnName)
        Dim AddAdj3UnitCost As New DataColumn
        AddAdj3UnitCost.DataType = Type.GetType("System.String")
        AddAdj3UnitCost.ColumnName = "AddAdj2UnitCost"
        AddAdj3UnitCost.Caption = "Additional Cost Adjustments 2 Unit Cost"
        propertyDataTable.Columns.Add(AddAdj3UnitCost)
        arrayOfTableAdditionalAdjustmentsColumnNames.Add(AddAdj3UnitCost.ColumnName)
        Dim AddAdj3ItemCost As New DataColumn
        AddAdj3ItemCost.DataType = Type.GetType("System.String")
        AddAdj3ItemCost.ColumnName = "AddAdj2ItemCost"
        AddAdj3ItemCost.Caption = "Additional Cost Adjustments 2 Item Cost"
        propertyDataTable.Columns.Add(AddAdj3ItemCost)

        ' The third slot's three names take indices 6 to 8.
        Dim AddAdj4Name As New DataColumn
        AddAdj4Name.DataType = Type.GetType("System.String")
        AddAdj4Name.ColumnName = "AddAdj3Name"
        AddAdj4Name.Caption = "Additional Cost Adjustments 3 Name"
        propertyDataTable.Columns.Add(AddAdj4Name)
        arrayOfTableAdditionalAdjustmentsColumnNames.Add(AddAdj4Name.ColumnName)

        Dim AddAdj4Qty As New DataColumn
        AddAdj4Qty.DataType = Type.GetType("System.String")
        AddAdj4Qty.ColumnName = "AddAdj3Qty"
        AddAdj4Qty.Caption = "Additional Cost Adjustments 3 Quanity"
        propertyDataTable.Columns.Add(AddAdj4Qty)
        arrayOfTableAdditionalAdjustmentsColumnNames.Add(AddAdj4Qty.ColumnName)
        Dim AddAdj4UnitCost As New DataColumn
        AddAdj4UnitCost.DataType = Type.GetType("System.String")
        AddAdj4UnitCost.ColumnName = "AddAdj3UnitCost"
        AddAdj4UnitCost.Caption = "Additional Cost Adjustments 3 Unit Cost"
        propertyDataTable.Columns.Add(AddAdj4UnitCost)
        arrayOfTableAdditionalAdjustmentsColumnNames.Add(AddAdj4UnitCost.ColumnName)
        Dim AddAdj4ItemCost As New DataColumn
        AddAdj4ItemCost.DataType = Type.GetType("System.String")
        AddAdj4ItemCost.ColumnName = "AddAdj3ItemCost"
        AddAdj4ItemCost.Caption = "Additional Cost Adjustments 3 Item Cost"
        propertyDataTable.Columns.Add(AddAdj4ItemCost)

        ' Lump sums have only a name and a cost, and both are listed. Their captions continue the
        ' numbering as additional adjustments 4 and 5.
        Dim LumpSum1Name As New DataColumn()
        LumpSum1Name.DataType = Type.GetType("System.String")
        LumpSum1Name.ColumnName = "LumpSum1Name"
        LumpSum1Name.Caption = "Additional Cost Adjustments 4 Name"
        propertyDataTable.Columns.Add(LumpSum1Name)
        arrayOfTableAdditionalAdjustmentsColumnNames.Add(LumpSum1Name.ColumnName)
        ' LumpSum1Name and LumpSum1Cost are indices 9 and 10 of the additional-adjustments array;
        ' LumpSum2Name and LumpSum2Cost end it at 11 and 12.
        Dim LumpSum1Cost As New DataColumn()
        LumpSum1Cost.DataType = Type.GetType("System.String")
        LumpSum1Cost.ColumnName = "LumpSum1Cost"
        LumpSum1Cost.Caption = "Additional Cost Adjustments 4 Item Cost"
        propertyDataTable.Columns.Add(LumpSum1Cost)
        arrayOfTableAdditionalAdjustmentsColumnNames.Add(LumpSum1Cost.ColumnName)
        Dim LumpSum2Name As New DataColumn()
        LumpSum2Name.DataType = Type.GetType("System.String")
        LumpSum2Name.ColumnName = "LumpSum2Name"
        LumpSum2Name.Caption = "Additional Cost Adjustments 5 Name"
        propertyDataTable.Columns.Add(LumpSum2Name)
        arrayOfTableAdditionalAdjustmentsColumnNames.Add(LumpSum2Name.ColumnName)
        Dim LumpSum2Cost As New DataColumn()
        LumpSum2Cost.DataType = Type.GetType("System.String")
        LumpSum2Cost.ColumnName = "LumpSum2Cost"
        LumpSum2Cost.Caption = "Additional Cost Adjustments 5 Item Cost"
        propertyDataTable.Columns.Add(LumpSum2Cost)
        arrayOfTableAdditionalAdjustmentsColumnNames.Add(LumpSum2Cost.ColumnName)

        ' TotalRefinements, TotalReplacementCost and RplcCostPerSqFt hold results as text and join
        ' no group. Because the table has no Expression columns, these totals are not recomputed
        ' when the cost columns change.
        Dim TotalRefinements As New DataColumn()
        TotalRefinements.DataType = Type.GetType("System.String")
        TotalRefinements.ColumnName = "TotalRefinements"
        TotalRefinements.Caption = "Total Refinements"
        propertyDataTable.Columns.Add(TotalRefinements)

        Dim TotalReplacementCost As New DataColumn()
        TotalReplacementCost.DataType = Type.GetType("System.String")
        TotalReplacementCost.ColumnName = "TotalReplacementCost"
        TotalReplacementCost.Caption = "Total Replacement Cost"
        propertyDataTable.Columns.Add(TotalReplacementCost)

        ' RplcCostPerSqFt is stored beside TotalSqFt and TotalReplacementCost rather than derived
        ' from them, so the three can disagree unless the row is filled consistently.
        Dim RplcCostPerSqFt As New DataColumn()
        RplcCostPerSqFt.DataType = Type.GetType("System.String")
        RplcCostPerSqFt.ColumnName = "RplcCostPerSqFt"
        RplcCostPerSqFt.Caption = "Replacement Cost per Square Foot"
        propertyDataTable.Columns.Add(RplcCostPerSqFt)

        '''*** Depreciation Columns ***
        Dim ReferenceDoc As New DataColumn()
        ' The five depreciation columns all join the depreciation group in this order, so
        ' ReferenceDoc is index 0 and DepreciationExpalnation is index 4.
        ReferenceDoc.DataType = Type.GetType("System.String")
        ReferenceDoc.ColumnName = "ReferenceDoc"
        ReferenceDoc.Caption = "Reference Document"
        propertyDataTable.Columns.Add(ReferenceDoc)
        arrayOfTableDepreciationColumnNames.Add(ReferenceDoc.ColumnName)

        Dim ReferenceDocDate As New DataColumn()
        ReferenceDocDate.DataType = Type.GetType("System.String")
        ReferenceDocDate.ColumnName = "ReferenceDate"
        ReferenceDocDate.Caption = "Reference Document Date"
        propertyDataTable.Columns.Add(ReferenceDocDate)
        arrayOfTableDepreciationColumnNames.Add(ReferenceDocDate.ColumnName)

        Dim DepreciationDetermination As New DataColumn()
        DepreciationDetermination.DataType = Type.GetType("System.String")
        DepreciationDetermination.ColumnName = "DepreciationDetermination"
        DepreciationDetermination.Caption = "Depreciation Determination"
        propertyDataTable.Columns.Add(DepreciationDetermination)
        arrayOfTableDepreciationColumnNames.Add(DepreciationDetermination.ColumnName)

        Dim DepPct As New DataColumn()
        ' DepreciationPercent is String, so a percentage stays exactly as typed and is neither
        ' converted nor range-checked.
        DepPct.DataType = Type.GetType("System.String")
        DepPct.ColumnName = "DepreciationPercent"
        DepPct.Caption = "Depreciation Percentage"
        propertyDataTable.Columns.Add(DepPct)
        arrayOfTableDepreciationColumnNames.Add(DepPct.ColumnName)

        Dim DepExp As New DataColumn()
        DepExp.DataType = Type.GetType("System.String")
        ' Lookups use the ColumnName as it stands, DepreciationExpalnation. The Caption is only a
        ' label.
        DepExp.ColumnName = "DepreciationExpalnation"
        DepExp.Caption = "Depreciation Expalanation"
        propertyDataTable.Columns.Add(DepExp)
        arrayOfTableDepreciationColumnNames.Add(DepExp.ColumnName)

        '''*** Appraisal Column ***

        Dim ComputedActualCashValue As New DataColumn
        ' ComputedActualCashValue is added among the depreciation columns, yet it becomes the
        ' first entry of the output-summary group, ahead of Appraisal and the tax values added
        ' much later.
        ComputedActualCashValue.DataType = Type.GetType("System.String")
        ComputedActualCashValue.ColumnName = "ComputedActualCashValue"
        ComputedActualCashValue.Caption = "Computed Actual Cash Value"
        propertyDataTable.Columns.Add(ComputedActualCashValue)
        arrayOfTableOutputSummaryColumnNames.Add(ComputedActualCashValue.ColumnName)

        '''*** Damage Items ***
        Dim Damage1NameColumn As New DataColumn()
        ' Twelve damage items follow, each with Name, Percent, Breakdown, ItemCost and Value
        ' columns, 60 in all. They are added item by item, so item N's Name sits at ordinal 127 +
        ' 5 × (N − 1); for example, Damage3Percent is ordinal 138.
        Damage1NameColumn.DataType = Type.GetType("System.String")
        Damage1NameColumn.ColumnName = "Damage1Name"
        Damage1NameColumn.Caption = "Damage Item 1 Name"
        propertyDataTable.Columns.Add(Damage1NameColumn)

        Dim Damage1PercentColumn As New DataColumn()
        ' Percent is the only Double among each item's five columns and the only one entered into
        ' the damage group. The damage array therefore runs from Damage1Percent at index 0 to
        ' Damage12Percent at index 11.
        Damage1PercentColumn.DataType = Type.GetType("System.Double")
        Damage1PercentColumn.ColumnName = "Damage1Percent"
        Damage1PercentColumn.Caption = "Damage Item 1 Percent Damaged"
        propertyDataTable.Columns.Add(Damage1PercentColumn)
        arrayOfTableAssessmentDamageColumnNames.Add(Damage1PercentColumn.ColumnName)

        Dim Damage1BreakdownColumn As New DataColumn()
        ' Breakdown is text despite its percentage caption, so unlike Percent it is not converted
        ' or checked on assignment.
        Damage1BreakdownColumn.DataType = Type.GetType("System.String")
        Damage1BreakdownColumn.ColumnName = "Damage1Breakdown"
        Damage1BreakdownColumn.Caption = "Damage Item 1 Element Percentage"
        propertyDataTable.Columns.Add(Damage1BreakdownColumn)

        Dim Damage1ItemCostColumn As New DataColumn()
        Damage1ItemCostColumn.DataType = Type.GetType("System.String")
        Damage1ItemCostColumn.ColumnName = "Damage1ItemCost"
        Damage1ItemCostColumn.Caption = "Damage Item 1 Item Cost"
        propertyDataTable.Columns.Add(Damage1ItemCostColumn)

        ' Value and ItemCost are stored independently as text. The schema does not compute Value
        ' from Percent and ItemCost.
        Dim Damage1ValueColumn As New DataColumn()
        Damage1ValueColumn.DataType = Type.GetType("System.String")
        Damage1ValueColumn.ColumnName = "Damage1Value"
        Damage1ValueColumn.Caption = "Damage Item 1 Value"
        propertyDataTable.Columns.Add(Damage1ValueColumn)


        ' Items 2 to 12 repeat item 1's five columns in the same order, with only the Percent
        ' column listed. Changing the pattern for one item shifts the ordinals of every item after
        ' it.
        Dim Damage2NameColumn As New DataColumn()
        Damage2NameColumn.DataType = Type.GetType("System.String")
        Damage2NameColumn.ColumnName = "Damage2Name"
        Damage2NameColumn.Caption = "Damage Item 2 Name"
        propertyDataTable.Columns.Add(Damage2NameColumn)


        Dim Damage2PercentColumn As New DataColumn()
        Damage2PercentColumn.DataType = Type.GetType("System.Double")
        Damage2PercentColumn.ColumnName = "Damage2Percent"
        Damage2PercentColumn.Caption = "Damage Item 2 Percent Damaged"
        propertyDataTable.Columns.Add(Damage2PercentColumn)
        arrayOfTableAssessmentDamageColumnNames.Add(Damage2PercentColumn.ColumnName)

        Dim Damage2BreakdownColumn As New DataColumn()
        Damage2BreakdownColumn.DataType = Type.GetType("System.String")
        Damage2BreakdownColumn.ColumnName = "Damage2Breakdown"
        Damage2BreakdownColumn.Caption = "Damage Item 2 Element Percentage"
        propertyDataTable.Columns.Add(Damage2BreakdownColumn)

        Dim Damage2ItemCostColumn As New DataColumn()
        Damage2ItemCostColumn.DataType = Type.GetType("System.String")
        Damage2ItemCostColumn.ColumnName = "Damage2ItemCost"
        Damage2ItemCostColumn.Caption = "Damage Item 2 Item Cost"
        propertyDataTable.Columns.Add(Damage2ItemCostColumn)

        Dim Damage2ValueColumn As New DataColumn()
        Damage2ValueColumn.DataType = Type.GetType("System.String")
        Damage2ValueColumn.ColumnName = "Damage2Value"
        Damage2ValueColumn.Caption = "Damage Item 2 Value"
        propertyDataTable.Columns.Add(Damage2ValueColumn)


        Dim Damage3NameColumn As New DataColumn()
        Damage3NameColumn.DataType = Type.GetType("System.String")
        Damage3NameColumn.ColumnName = "Damage3Name"
        Damage3NameColumn.Caption = "Damage Item 3 Name"
        propertyDataTable.Columns.Add(Damage3NameColumn)


        Dim Damage3PercentColumn As New DataColumn()
        Damage3PercentColumn.DataType = Type.GetType("System.Double")
        Damage3PercentColumn.ColumnName = "Damage3Percent"
        Damage3PercentColumn.Caption = "Damage Item 3 Percent Damaged"
        propertyDataTable.Columns.Add(Damage3PercentColumn)
        arrayOfTableAssessmentDamageColumnNames.Add(Damage3PercentColumn.ColumnName)

        Dim Damage3BreakdownColumn As New DataColumn()
        Damage3BreakdownColumn.DataType = Type.GetType("System.String")
        Damage3BreakdownColumn.ColumnName = "Damage3Breakdown"
        Damage3BreakdownColumn.Caption = "Damage Item 3 Element Percentage"
        propertyDataTable.Columns.Add(Damage3BreakdownColumn)

        Dim Damage3ItemCostColumn As New DataColumn()
        Damage3ItemCostColumn.DataType = Type.GetType("System.String")
        Damage3ItemCostColumn.ColumnName = "Damage3ItemCost"
        Damage3ItemCostColumn.Caption = "Damage Item 3 Item Cost"
        propertyDataTable.Columns.Add(Damage3ItemCostColumn)

        Dim Damage3ValueColumn As New DataColumn()
        Damage3ValueColumn.DataType = Type.GetType("System.String")
        Damage3ValueColumn.ColumnName = "Damage3Value"
        Damage3ValueColumn.Caption = "Damage Item 3 Value"
        propertyDataTable.Columns.Add(Damage3ValueColumn)

        Dim Damage4NameColumn As New DataColumn()
        Damage4NameColumn.DataType = Type.GetType("System.String")
        Damage4NameColumn.ColumnName = "Damage4Name"
        Damage4NameColumn.Caption = "Damage Item 4 Name"
        propertyDataTable.Columns.Add(Damage4NameColumn)

        Dim Damage4PercentColumn As New DataColumn()
        Damage4PercentColumn.DataType = Type.GetType("System.Double")
        Damage4PercentColumn.ColumnName = "Damage4Percent"
        Damage4PercentColumn.Caption = "Damage Item 4 Percent Damaged"
        propertyDataTable.Columns.Add(Damage4PercentColumn)
        arrayOfTableAssessmentDamageColumnNames.Add(Damage4PercentColumn.ColumnName)

        Dim Damage4BreakdownColumn As New DataColumn()
        Damage4BreakdownColumn.DataType = Type.GetType("System.String")
        Damage4BreakdownColumn.ColumnName = "Damage4Breakdown"
        Damage4BreakdownColumn.Caption = "Damage Item 4 Element Percentage"
        propertyDataTable.Columns.Add(Damage4BreakdownColumn)

        Dim Damage4ItemCostColumn As New DataColumn()
        Damage4ItemCostColumn.DataType = Type.GetType("System.String")
        Damage4ItemCostColumn.ColumnName = "Damage4ItemCost"
        Damage4ItemCostColumn.Caption = "Damage Item 4 Item Cost"
        propertyDataTable.Columns.Add(Damage4ItemCostColumn)

        Dim Damage4ValueColumn As New DataColumn()
        Damage4ValueColumn.DataType = Type.GetType("System.String")
        Damage4ValueColumn.ColumnName = "Damage4Value"
        Damage4ValueColumn.Caption = "Damage Item 4 Value"
        propertyDataTable.Columns.Add(Damage4ValueColumn)


        ' Item 5 is the same shape as the others; its Percent is damage-group index 4.
        Dim Damage5NameColumn As New DataColumn()
        Damage5NameColumn.DataType = Type.GetType("System.String")
        Damage5NameColumn.ColumnName = "Damage5Name"
        Damage5NameColumn.Caption = "Damage Item 5 Name"
        propertyDataTable.Columns.Add(Damage5NameColumn)

        Dim Damage5PercentColumn As New DataColumn()
        Damage5PercentColumn.DataType = Type.GetType("System.Double")
        Damage5PercentColumn.ColumnName = "Damage5Percent"
        Damage5PercentColumn.Caption = "Damage Item 5 Percent Damaged"
        propertyDataTable.Columns.Add(Damage5PercentColumn)
        arrayOfTableAssessmentDamageColumnNames.Add(Damage5PercentColumn.ColumnName)

        Dim Damage5BreakdownColumn As New DataColumn()
        Damage5BreakdownColumn.DataType = Type.GetType("System.String")
        Damage5BreakdownColumn.ColumnName = "Damage5Breakdown"
        Damage5BreakdownColumn.Caption = "Damage Item 5 Element Percentage"
        propertyDataTable.Columns.Add(Damage5BreakdownColumn)

        Dim Damage5ItemCostColumn As New DataColumn()
        Damage5ItemCostColumn.DataType = Type.GetType("System.String")
        Damage5ItemCostColumn.ColumnName = "Damage5ItemCost"
        Damage5ItemCostColumn.Caption = "Damage Item 5 Item Cost"
        propertyDataTable.Columns.Add(Damage5ItemCostColumn)


        Dim Damage5ValueColumn As New DataColumn()
        Damage5ValueColumn.DataType = Type.GetType("System.String")
        Damage5ValueColumn.ColumnName = "Damage5Value"
        Damage5ValueColumn.Caption = "Damage Item 5 Value"
        propertyDataTable.Columns.Add(Damage5ValueColumn)

        Dim Damage6NameColumn As New DataColumn()
        Damage6NameColumn.DataType = Type.GetType("System.String")
        Damage6NameColumn.ColumnName = "Damage6Name"
        Damage6NameColumn.Caption = "Damage Item 6 Name"
        propertyDataTable.Columns.Add(Damage6NameColumn)


        Dim Damage6PercentColumn As New DataColumn()
        Damage6PercentColumn.DataType = Type.GetType("System.Double")
        Damage6PercentColumn.ColumnName = "Damage6Percent"
        Damage6PercentColumn.Caption = "Damage Item 6 Percent Damaged"
        propertyDataTable.Columns.Add(Damage6PercentColumn)
        arrayOfTableAssessmentDamageColumnNames.Add(Damage6PercentColumn.ColumnName)

        Dim Damage6BreakdownColumn As New DataColumn()
        Damage6BreakdownColumn.DataType = Type.GetType("System.String")
        Damage6BreakdownColumn.ColumnName = "Damage6Breakdown"
        Damage6BreakdownColumn.Caption = "Damage Item 6 Element Percentage"
        propertyDataTable.Columns.Add(Damage6BreakdownColumn)

        Dim Damage6ItemCostColumn As New DataColumn()
        Damage6ItemCostColumn.DataType = Type.GetType("System.String")
        Damage6ItemCostColumn.ColumnName = "Damage6ItemCost"
        Damage6ItemCostColumn.Caption = "Damage Item 6 Item Cost"
        propertyDataTable.Columns.Add(Damage6ItemCostColumn)


        Dim Damage6ValueColumn As New DataColumn()
        Damage6ValueColumn.DataType = Type.GetType("System.String")
        Damage6ValueColumn.ColumnName = "Damage6Value"
        Damage6ValueColumn.Caption = "Damage Item 6 Value"
        propertyDataTable.Columns.Add(Damage6ValueColumn)

        Dim Damage7NameColumn As New DataColumn()
        Damage7NameColumn.DataType = Type.GetType("System.String")
        Damage7NameColumn.ColumnName = "Damage7Name"
        Damage7NameColumn.Caption = "Damage Item 7 Name"
        propertyDataTable.Columns.Add(Damage7NameColumn)


        Dim Damage7PercentColumn As New DataColumn()
        Damage7PercentColumn.DataType = Type.GetType("System.Double")
        Damage7PercentColumn.ColumnName = "Damage7Percent"
        Damage7PercentColumn.Caption = "Damage Item 7 Percent Damaged"
        propertyDataTable.Columns.Add(Damage7PercentColumn)
        arrayOfTableAssessmentDamageColumnNames.Add(Damage7PercentColumn.ColumnName)

        Dim Damage7BreakdownColumn As New DataColumn()
        Damage7BreakdownColumn.DataType = Type.GetType("System.String")
        Damage7BreakdownColumn.ColumnName = "Damage7Breakdown"
        Damage7BreakdownColumn.Caption = "Damage Item 7 Element Percentage"
        propertyDataTable.Columns.Add(Damage7BreakdownColumn)

        Dim Damage7ItemCostColumn As New DataColumn()
        Damage7ItemCostColumn.DataType = Type.GetType("System.String")
        Damage7ItemCostColumn.ColumnName = "Damage7ItemCost"
        Damage7ItemCostColumn.Caption = "Damage Item 7 Item Cost"
        propertyDataTable.Columns.Add(Damage7ItemCostColumn)

        Dim Damage7ValueColumn As New DataColumn()
        Damage7ValueColumn.DataType = Type.GetType("System.String")
        Damage7ValueColumn.ColumnName = "Damage7Value"
        Damage7ValueColumn.Caption = "Damage Item 7 Value"
        propertyDataTable.Columns.Add(Damage7ValueColumn)

        Dim Damage8NameColumn As New DataColumn()
        Damage8NameColumn.DataType = Type.GetType("System.String")
        Damage8NameColumn.ColumnName = "Damage8Name"
        Damage8NameColumn.Caption = "Damage Item 8 Name"
        propertyDataTable.Columns.Add(Damage8NameColumn)


        Dim Damage8PercentColumn As New DataColumn()
        Damage8PercentColumn.DataType = Type.GetType("System.Double")
        Damage8PercentColumn.ColumnName = "Damage8Percent"
        Damage8PercentColumn.Caption = "Damage Item 8 Percent Damaged"
        propertyDataTable.Columns.Add(Damage8PercentColumn)
        arrayOfTableAssessmentDamageColumnNames.Add(Damage8PercentColumn.ColumnName)

        Dim Damage8BreakdownColumn As New DataColumn()
        Damage8BreakdownColumn.DataType = Type.GetType("System.String")
        Damage8BreakdownColumn.ColumnName = "Damage8Breakdown"
        Damage8BreakdownColumn.Caption = "Damage Item 8 Element Percentage"
        propertyDataTable.Columns.Add(Damage8BreakdownColumn)

        Dim Damage8ItemCostColumn As New DataColumn()
        Damage8ItemCostColumn.DataType = Type.GetType("System.String")
        Damage8ItemCostColumn.ColumnName = "Damage8ItemCost"
        Damage8ItemCostColumn.Caption = "Damage Item 8 Item Cost"
        propertyDataTable.Columns.Add(Damage8ItemCostColumn)

        Dim Damage8ValueColumn As New DataColumn()
        Damage8ValueColumn.DataType = Type.GetType("System.String")
        Damage8ValueColumn.ColumnName = "Damage8Value"
        Damage8ValueColumn.Caption = "Damage Item 8 Value"
        propertyDataTable.Columns.Add(Damage8ValueColumn)

        Dim Damage9NameColumn As New DataColumn()
        Damage9NameColumn.DataType = Type.GetType("System.String")
        Damage9NameColumn.ColumnName = "Damage9Name"
        Damage9NameColumn.Caption = "Damage Item 9 Name"
        propertyDataTable.Columns.Add(Damage9NameColumn)


        Dim Damage9PercentColumn As New DataColumn()
        Damage9PercentColumn.DataType = Type.GetType("System.Double")
        Damage9PercentColumn.ColumnName = "Damage9Percent"
        Damage9PercentColumn.Caption = "Damage Item 9 Percent Damaged"
        propertyDataTable.Columns.Add(Damage9PercentColumn)
        arrayOfTableAssessmentDamageColumnNames.Add(Damage9PercentColumn.ColumnName)

        Dim Damage9BreakdownColumn As New DataColumn()
        Damage9BreakdownColumn.DataType = Type.GetType("System.String")
        Damage9BreakdownColumn.ColumnName = "Damage9Breakdown"
        Damage9BreakdownColumn.Caption = "Damage Item 9 Element Percentage"
        propertyDataTable.Columns.Add(Damage9BreakdownColumn)

        Dim Damage9ItemCostColumn As New DataColumn()
        Damage9ItemCostColumn.DataType = Type.GetType("System.String")
        Damage9ItemCostColumn.ColumnName = "Damage9ItemCost"
        Damage9ItemCostColumn.Caption = "Damage Item 9 Item Cost"
        propertyDataTable.Columns.Add(Damage9ItemCostColumn)


        Dim Damage9ValueColumn As New DataColumn()
        Damage9ValueColumn.DataType = Type.GetType("System.String")
        Damage9ValueColumn.ColumnName = "Damage9Value"
        Damage9ValueColumn.Caption = "Damage Item 9 Value"
        propertyDataTable.Columns.Add(Damage9ValueColumn)

        ' Item 10 is the first with a two-digit number. Its columns are named Damage10Name and so
        ' on, and its Percent is damage-group index 9.
        Dim Damage10NameColumn As New DataColumn()
        Damage10NameColumn.DataType = Type.GetType("System.String")
        Damage10NameColumn.ColumnName = "Damage10Name"
        Damage10NameColumn.Caption = "Damage Item 10 Name"
        propertyDataTable.Columns.Add(Damage10NameColumn)

        Dim Damage10PercentColumn As New DataColumn()
        Damage10PercentColumn.DataType = Type.GetType("System.Double")
        Damage10PercentColumn.ColumnName = "Damage10Percent"
        Damage10PercentColumn.Caption = "Damage Item 10 Percent Damaged"
        propertyDataTable.Columns.Add(Damage10PercentColumn)
        arrayOfTableAssessmentDamageColumnNames.Add(Damage10PercentColumn.ColumnName)

        Dim Damage10BreakdownColumn As New DataColumn()
        Damage10BreakdownColumn.DataType = Type.GetType("System.String")
        Damage10BreakdownColumn.ColumnName = "Damage10Breakdown"
        Damage10BreakdownColumn.Caption = "Damage Item 10 Element Percentage"
        propertyDataTable.Columns.Add(Damage10BreakdownColumn)

        Dim Damage10ItemCostColumn As New DataColumn()
        Damage10ItemCostColumn.DataType = Type.GetType("System.String")
        Damage10ItemCostColumn.ColumnName = "Damage10ItemCost"
        Damage10ItemCostColumn.Caption = "Damage Item 10 Item Cost"
        propertyDataTable.Columns.Add(Damage10ItemCostColumn)

        Dim Damage10ValueColumn As New DataColumn()
        Damage10ValueColumn.DataType = Type.GetType("System.String")
        Damage10ValueColumn.ColumnName = "Damage10Value"
        Damage10ValueColumn.Caption = "Damage Item 10 Value"
        propertyDataTable.Columns.Add(Damage10ValueColumn)

        Dim Damage11NameColumn As New DataColumn()
        Damage11NameColumn.DataType = Type.GetType("System.String")
        Damage11NameColumn.ColumnName = "Damage11Name"
        Damage11NameColumn.Caption = "Damage Item 11 Name"
        propertyDataTable.Columns.Add(Damage11NameColumn)


        Dim Damage11PercentColumn As New DataColumn()
        Damage11PercentColumn.DataType = Type.GetType("System.Double")
        Damage11PercentColumn.ColumnName = "Damage11Percent"
        Damage11PercentColumn.Caption = "Damage Item 11 Percent Damaged"
        propertyDataTable.Columns.Add(Damage11PercentColumn)
        arrayOfTableAssessmentDamageColumnNames.Add(Damage11PercentColumn.ColumnName)

        Dim Damage11BreakdownColumn As New DataColumn()
        Damage11BreakdownColumn.DataType = Type.GetType("System.String")
        Damage11BreakdownColumn.ColumnName = "Damage11Breakdown"
        Damage11BreakdownColumn.Caption = "Damage Item 11 Element Percentage"
        propertyDataTable.Columns.Add(Damage11BreakdownColumn)

        Dim Damage11ItemCostColumn As New DataColumn()
        Damage11ItemCostColumn.DataType = Type.GetType("System.String")
        Damage11ItemCostColumn.ColumnName = "Damage11ItemCost"
        Damage11ItemCostColumn.Caption = "Damage Item 11 Item Cost"
        propertyDataTable.Columns.Add(Damage11ItemCostColumn)

        Dim Damage11ValueColumn As New DataColumn()
        Damage11ValueColumn.DataType = Type.GetType("System.String")
        Damage11ValueColumn.ColumnName = "Damage11Value"
        Damage11ValueColumn.Caption = "Damage Item 11 Value"
        propertyDataTable.Columns.Add(Damage11ValueColumn)

        ' Item 12 is the last damage item. Its Value column is ordinal 186.
        Dim Damage12NameColumn As New DataColumn()
        Damage12NameColumn.DataType = Type.GetType("System.String")
        Damage12NameColumn.ColumnName = "Damage12Name"
        Damage12NameColumn.Caption = "Damage Item 12 Name"
        propertyDataTable.Columns.Add(Damage12NameColumn)


        Dim Damage12PercentColumn As New DataColumn()
        Damage12PercentColumn.DataType = Type.GetType("System.Double")
        Damage12PercentColumn.ColumnName = "Damage12Percent"
        Damage12PercentColumn.Caption = "Damage Item 12 Percent Damaged"
        propertyDataTable.Columns.Add(Damage12PercentColumn)
        arrayOfTableAssessmentDamageColumnNames.Add(Damage12PercentColumn.ColumnName)

        Dim Damage12BreakdownColumn As New DataColumn()
        Damage12BreakdownColumn.DataType = Type.GetType("System.String")
        Damage12BreakdownColumn.ColumnName = "Damage12Breakdown"
        Damage12BreakdownColumn.Caption = "Damage Item 12 Element Percentage"
        propertyDataTable.Columns.Add(Damage12BreakdownColumn)

        Dim Damage12ItemCostColumn As New DataColumn()
        Damage12ItemCostColumn.DataType = Type.GetType("System.String")
        Damage12ItemCostColumn.ColumnName = "Damage12ItemCost"
        Damage12ItemCostColumn.Caption = "Damage Item 12 Item Cost"
        propertyDataTable.Columns.Add(Damage12ItemCostColumn)

        Dim Damage12ValueColumn As New DataColumn()
        Damage12ValueColumn.DataType = Type.GetType("System.String")
        Damage12ValueColumn.ColumnName = "Damage12Value"
        Damage12ValueColumn.Caption = "Damage Item 12 Value"
        propertyDataTable.Columns.Add(Damage12ValueColumn)

        ' TotalEstimatedDamages is stored text and joins no group, so the schema does not tie this
        ' total to the twelve item values.
        Dim TotalEstimatedDamagesColumn As New DataColumn()
        TotalEstimatedDamagesColumn.DataType = Type.GetType("System.String")
        TotalEstimatedDamagesColumn.ColumnName = "TotalEstimatedDamages"
        TotalEstimatedDamagesColumn.Caption = "Total Estimated Damages"
        propertyDataTable.Columns.Add(TotalEstimatedDamagesColumn)

        ' ''''*** Output Summary ***
        Dim ValueOfBuildingColumn As New DataColumn()
        ' Of the output-summary columns, ValueOfBuilding, CostOfRepair, PercentDamaged,
        ' PreExistingImprovements and TaxValue are table-only. Appraisal, TaxAssessment,
        ' TaxFactor, ContractorValue and CommunityValue are listed in the output-summary group.
        ValueOfBuildingColumn.DataType = Type.GetType("System.String")
        ValueOfBuildingColumn.ColumnName = "ValueOfBuilding"
        ValueOfBuildingColumn.Caption = "Value of Building"
        propertyDataTable.Columns.Add(ValueOfBuildingColumn)

        ' CostOfRepair is text, like ValueOfBuilding, so any ratio between the two is computed
        ' outside the schema after parsing both.
        Dim CostOfRepairColumn As New DataColumn()
        CostOfRepairColumn.DataType = Type.GetType("System.String")
        CostOfRepairColumn.ColumnName = "CostOfRepair"
        CostOfRepairColumn.Caption = "Cost of Repair"
        propertyDataTable.Columns.Add(CostOfRepairColumn)

        ' PercentDamaged is String, unlike the Double DamageNPercent columns, so a stored value
        ' such as 52.5 has to be parsed before any numeric comparison.
        Dim PercentDamagedColumn As New DataColumn()
        PercentDamagedColumn.DataType = Type.GetType("System.String")
        PercentDamagedColumn.ColumnName = "PercentDamaged"
        PercentDamagedColumn.Caption = "Percent Damaged"
        propertyDataTable.Columns.Add(PercentDamagedColumn)

        ' PreExistingImprovements is a stored text percentage and joins no group.
        Dim PreExistingImprovementsColumn As New DataColumn()
        PreExistingImprovementsColumn.DataType = Type.GetType("System.String")
        PreExistingImprovementsColumn.ColumnName = "PreExistingImprovements"
        PreExistingImprovementsColumn.Caption = "Precent Pre-Existing Improvements"
        propertyDataTable.Columns.Add(PreExistingImprovementsColumn)

        Dim AppraisalColumn As New DataColumn()
        ' Appraisal has no caption, so its caption reads Appraisal. It is output-summary index 1,
        ' after ComputedActualCashValue.
        AppraisalColumn.DataType = Type.GetType("System.String")
        AppraisalColumn.ColumnName = "Appraisal"
        propertyDataTable.Columns.Add(AppraisalColumn)
        arrayOfTableOutputSummaryColumnNames.Add(AppraisalColumn.ColumnName)
        ' TaxAssessment is output-summary index 2, followed by TaxFactor at index 3.
        Dim TaxAssessmentColumn As New DataColumn()
        TaxAssessmentColumn.DataType = Type.GetType("System.String")
        TaxAssessmentColumn.ColumnName = "TaxAssessment"
        TaxAssessmentColumn.Caption = "Tax Assessment"
        propertyDataTable.Columns.Add(TaxAssessmentColumn)
        arrayOfTableOutputSummaryColumnNames.Add(TaxAssessmentColumn.ColumnName)

        Dim TaxFactor As New DataColumn()
        ' TaxFactor is text. Any tax calculation has to parse it together with TaxAssessment, and
        ' the schema holds no expression linking either of them to TaxValue.
        TaxFactor.DataType = Type.GetType("System.String")
        TaxFactor.ColumnName = "TaxFactor"
        TaxFactor.Caption = "Tax Adjustment Factor"
        propertyDataTable.Columns.Add(TaxFactor)
        arrayOfTableOutputSummaryColumnNames.Add(TaxFactor.ColumnName)

        ' TaxValue sits between TaxFactor and ContractorValue in the table but is not in the
        ' output-summary group, so walking that array skips it.
        Dim TaxValueColumn As New DataColumn()
        TaxValueColumn.DataType = Type.GetType("System.String")
        TaxValueColumn.ColumnName = "TaxValue"
        TaxValueColumn.Caption = "Tax Value"
        propertyDataTable.Columns.Add(TaxValueColumn)

        ' ContractorValue and CommunityValue are output-summary indices 4 and 5, the last entries
        ' of that array.
        Dim ContractorValueColumn As New DataColumn()
        ContractorValueColumn.DataType = Type.GetType("System.String")
        ContractorValueColumn.ColumnName = "ContractorValue"
        ContractorValueColumn.Caption = "Contractor Value"
        propertyDataTable.Columns.Add(ContractorValueColumn)
        arrayOfTableOutputSummaryColumnNames.Add(ContractorValueColumn.ColumnName)
        Dim CommunityValueColumn As New DataColumn()
        CommunityValueColumn.DataType = Type.GetType("System.String")
        CommunityValueColumn.ColumnName = "CommunityValue"
        CommunityValueColumn.Caption = "Community Value"
        propertyDataTable.Columns.Add(CommunityValueColumn)
        arrayOfTableOutputSummaryColumnNames.Add(CommunityValueColumn.ColumnName)

        ' '''*** Damage Description ***
        Dim DamageMessageColumn As New DataColumn()
        ' DamageMessage is a free-text column in no group, reached only by its name.
        DamageMessageColumn.DataType = Type.GetType("System.String")
        DamageMessageColumn.ColumnName = "DamageMessage"
        DamageMessageColumn.Caption = "Damage Message"
        propertyDataTable.Columns.Add(DamageMessageColumn)

        ' '''*** Recommendations ***
        Dim RepairReconstructionColumn As New DataColumn()
        ' RepairReconstruction is the final column, ordinal 199, and joins no group.
        RepairReconstructionColumn.DataType = Type.GetType("System.String")
        RepairReconstructionColumn.ColumnName = "RepairReconstruction"
        RepairReconstructionColumn.Caption = "Repair Reconstruction Percentage"
        propertyDataTable.Columns.Add(RepairReconstructionColumn)

        ' ArrayList.ToArray() copies the collected names into new Object arrays, so the form's
        ' fields do not share storage with these local lists and hold a fixed snapshot of the
        ' order above. Each assignment replaces the array the field held before, so code keeping
        ' an old reference will not see the new one.
        frmMasterQC.arrayOfTablePropertyColumnNames = arrayOfTablePropertyColumnNames.ToArray()
        frmMasterQC.arrayOfTablePropertyAddressColumnNames = arrayOfTablePropertyAddressColumnNames.ToArray()
        frmMasterQC.arrayOfTableOwnerAddressColumnNames = arrayOfTableOwnerAddressColumnNames.ToArray()
        frmMasterQC.arrayOfTableAssessmentColumnNames = arrayOfTableAssessmentColumnNames.ToArray()
        frmMasterQC.arrayOfTableAssessmentPreviewColumnNames = arrayOfTableAssessmentPreviewColumnNames.ToArray()
        frmMasterQC.arrayOfTableInspectorColumnNames = arrayOfTableInspectorColumnNames.ToArray()
        frmMasterQC.arrayOfTableNFIPInfoColumnNames = arrayOfTableNFIPInfoColumnNames.ToArray()
        frmMasterQC.arrayOfTableAssessmentRefinementColumnNames = arrayOfTableAssessmentRefinementColumnNames.ToArray()
        frmMasterQC.arrayOfTableAdditionalAdjustmentsColumnNames = arrayOfTableAdditionalAdjustmentsColumnNames.ToArray()
        frmMasterQC.arrayOfTableDepreciationColumnNames = arrayOfTableDepreciationColumnNames.ToArray()
        frmMasterQC.arrayOfTableAssessmentDamageColumnNames = arrayOfTableAssessmentDamageColumnNames.ToArray()

        ' Every group array is assigned before the table joins the DataSet and before the function
        ' returns. A caller holding the returned DataSet can therefore rely on the arrays naming
        ' columns that exist in it.
        frmMasterQC.arrayOfTableAdjustmentsColumnNames = arrayOfTableAdjustmentsColumnNames.ToArray()
        frmMasterQC.arrayOfTableOutputSummaryColumnNames = arrayOfTableOutputSummaryColumnNames.ToArray()

        ' The table is attached only after all 200 columns exist. A DataTable can belong to just
        ' one DataSet, and each call creates a new table, so the returned set is its only owner.
        MasterDataSet.Tables.Add(propertyDataTable)
        ' Returns a DataSet with one empty table. Nothing here adds rows or fills values.
        Return MasterDataSet

    End Function
End Class
