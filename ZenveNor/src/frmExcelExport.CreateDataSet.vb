' Builds the empty schema for an export: one DataTable of 200 text columns, wrapped in a new
' DataSet and returned with no rows. The method runs in three phases that must stay in step: each
' column is created and given a type, a name and usually a caption; the columns are then added to
' the table in numeric order; and the table is put into the DataSet. Column position in the
' finished table comes only from the order of the Add calls, not from the variable names. The
' method is Shared and reads no form state, so every call returns a fresh, independent set of
' objects for the caller to fill.
Partial Public Class frmExcelExport
    Inherits Form

    ''' <summary>
    ''' Returns a DataSet that holds exactly one table and zero rows. Nothing here reads instance
    ''' fields, so it can run before the form is shown. Each call creates 200 new DataColumn objects
    ''' and a new DataTable, so changing the result of one call never affects another. Callers reach
    ''' the table as Tables(0), because it is the only table and no TableName is set on it. Rows
    ''' must be added by the caller in the column layout fixed further down.
    ''' </summary>
    Private Shared Function CreateDataSet() As DataSet

        'Creates new dataset
        Dim dataSet As New DataSet()

    
            ' Create Columns
            Dim col1, col2, col3, col4, col5, col6, col7, col8, col9, col10, col11, col12, col13, col14 As DataColumn
            ' col1 through col97 are declared on these lines and stay Nothing until each is
            ' assigned a New DataColumn below. A variable left unassigned would reach Columns.Add
            ' as Nothing, so any new variable declared here needs its own assignment block as well
            ' as an Add call. The numeric suffix is only a name; it matches the final column
            ' position only because the Add list below follows the same order.
            Dim col15, col16, col17, col18, col19, col20, col21, col22, col23, col24, col25, col26, col27, col28, col29 As DataColumn
            Dim col30, col31, col32, col33, col34, col35, col36, col37, col38, col39, col40, col41, col42, col43, col44 As DataColumn
            Dim col45, col46, col47, col48, col49, col50, col51, col52, col53, col54, col55, col56, col57, col58, col59 As DataColumn
            Dim col60, col61, col62, col63, col64, col65, col66, col67, col68, col69, col70, col71, col72, col73, col74 As DataColumn
            Dim col75, col76, col77, col78, col79, col80, col81, col82, col83, col84, col85, col86, col87, col88, col89 As DataColumn
            ' col97 is the last variable declared in this up-front block. From col98 onward each
            ' column is declared inline where it is created, with Dim ... As New. Both forms
            ' produce the same kind of unattached DataColumn.
            Dim col90, col91, col92, col93, col94, col95, col96, col97 As DataColumn

            ' Create Table
            Dim table1 As DataTable

            '--------------------------------------------------------------------------------
            'Start of Data Column instantiation and naming

            '--------------------------------------------------------------------------------
            col1 = New DataColumn()
            ' Type.GetType("System.String") resolves to the same Type as GetType(String). Every
            ' column in this method uses it, so elevations, coordinates, costs, percentages and
            ' dates are all held as text, and any code that does arithmetic on a value read back
            ' from this table must parse it first. The type is set while the column is still empty
            ' and unattached; a column's DataType cannot be changed once it holds data.
            col1.DataType = System.Type.GetType("System.String")
            ' ColumnName is the key that row indexers and Columns lookups use, for example
            ' row("StructureType"). It must be unique within the table, because Columns.Add
            ' rejects a repeated name with a DuplicateNameException.
            col1.ColumnName = "StructureType"
            ' Caption is the readable header text, kept apart from ColumnName so the key can stay
            ' compact while the header reads naturally. When no caption is assigned,
            ' DataColumn.Caption returns the ColumnName instead.
            col1.Caption = "Structure Type"

            col2 = New DataColumn()
            col2.DataType = System.Type.GetType("System.String")
            ' col2 is given no caption, so its Caption reads back as "Subdivision". The same
            ' applies to Parcel, Lot, Datum, Latitude, Longitude, Quality, Suffix and Appraisal:
            ' nine columns in all whose header is their raw name.
            col2.ColumnName = "Subdivision"

            col3 = New DataColumn()
            col3.DataType = System.Type.GetType("System.String")
            col3.ColumnName = "Parcel"

            col4 = New DataColumn()
            col4.DataType = System.Type.GetType("System.String")
            col4.ColumnName = "Lot"

            col5 = New DataColumn()
            col5.DataType = System.Type.GetType("System.String")
            ' The key and the header differ here: code must use "LowestFloorElevation" to reach
            ' the value, while the header shows "First Floor Elevation". Looking up a column by
            ' its caption text would not find it.
            col5.ColumnName = "LowestFloorElevation"
            col5.Caption = "First Floor Elevation"

            col6 = New DataColumn()
            col6.DataType = System.Type.GetType("System.String")
            ' Datum is stored as a separate text column next to the elevation in col5, so the
            ' elevation's reference system travels with it but is never combined with the number.
            col6.ColumnName = "Datum"

            col7 = New DataColumn()
            col7.DataType = System.Type.GetType("System.String")
            ' NFIPID and CommunityName, col7 and col8, are independent text columns. Nothing in
            ' this schema links them or enforces that one implies the other, such as a relation or
            ' constraint.
            col7.ColumnName = "NFIPID"
            col7.Caption = "Community NFIP ID"

            col8 = New DataColumn()
            col8.DataType = System.Type.GetType("System.String")
            col8.ColumnName = "CommunityName"
            col8.Caption = "Community Name"

            col9 = New DataColumn()
            col9.DataType = System.Type.GetType("System.String")
            ' Latitude and Longitude are plain strings with no caption and no range checking. The
            ' DataTable accepts any text, including an empty string, so validating coordinates has
            ' to happen where rows are filled.
            col9.ColumnName = "Latitude"

            col10 = New DataColumn()
            col10.DataType = System.Type.GetType("System.String")
            col10.ColumnName = "Longitude"

            col11 = New DataColumn()
            col11.DataType = System.Type.GetType("System.String")
            ' col11 through col21 form the group with the B prefix: the structure's owner name,
            ' address parts, phones and county, eleven columns in all. Their captions refer to the
            ' structure, while the O-prefixed group that follows holds the owner's own mailing
            ' details.
            col11.ColumnName = "BFName"
            col11.Caption = "Structure's Owner First Name"

            col12 = New DataColumn()
            col12.DataType = System.Type.GetType("System.String")
            col12.ColumnName = "BLName"
            col12.Caption = "Structure's Owner Last Name"

            col13 = New DataColumn()
            col13.DataType = System.Type.GetType("System.String")
            col13.ColumnName = "BAddressLine1"
            ' The address is split across two columns. The captions show that AddressLine1 carries
            ' the building number and AddressLine2 the street name, with the suffix in its own
            ' column next. The owner group uses the same split in col24 to col26.
            col13.Caption = "Structure's Building Number"

            col14 = New DataColumn()
            col14.DataType = System.Type.GetType("System.String")
            col14.ColumnName = "BAddressLine2"
            col14.Caption = "Structure's Street Name"

            col15 = New DataColumn()
            col15.DataType = System.Type.GetType("System.String")
            col15.ColumnName = "BStreetSuffix"
            col15.Caption = "Structure's Street Suffix"

            col16 = New DataColumn()
            col16.DataType = System.Type.GetType("System.String")
            col16.ColumnName = "BCity"
            col16.Caption = "Structure's City"

            col17 = New DataColumn()
            col17.DataType = System.Type.GetType("System.String")
            col17.ColumnName = "BState"
            col17.Caption = "Structure's State"

            col18 = New DataColumn()
            col18.DataType = System.Type.GetType("System.String")
            col18.ColumnName = "BZip"
            col18.Caption = "Structure's Zip Code"

            col19 = New DataColumn()
            col19.DataType = System.Type.GetType("System.String")
            ' This group has two phone columns, BPhone and BCellPhone, while the owner group below
            ' has only OPhone. Because of this the groups do not line up by a fixed offset: BFName
            ' (col11) to OFName (col22) is 11 apart, but BCounty (col21) to OCounty (col31) is 10
            ' apart.
            col19.ColumnName = "BPhone"
            col19.Caption = "Main Phone"

            col20 = New DataColumn()
            col20.DataType = System.Type.GetType("System.String")
            col20.ColumnName = "BCellPhone"
            col20.Caption = "Cell Phone"

            col21 = New DataColumn()
            col21.DataType = System.Type.GetType("System.String")
            col21.ColumnName = "BCounty"
            col21.Caption = "Structure's County"

            col22 = New DataColumn()
            col22.DataType = System.Type.GetType("System.String")
            ' col22 through col32 are the O-prefixed owner group, ten columns, plus CareOf in
            ' col32. Code that copies structure fields into owner fields should match them by
            ' ColumnName, not by position, because of the uneven phone columns shown above.
            col22.ColumnName = "OFName"
            col22.Caption = "Owner's First Name"

            col23 = New DataColumn()
            col23.DataType = System.Type.GetType("System.String")
            col23.ColumnName = "OLName"
            col23.Caption = "Owner's Last Name"

            col24 = New DataColumn()
            col24.DataType = System.Type.GetType("System.String")
            col24.ColumnName = "OAddressLine1"
            col24.Caption = "Owner's House Number"

            col25 = New DataColumn()
            col25.DataType = System.Type.GetType("System.String")
            col25.ColumnName = "OAddressLine2"
            col25.Caption = "Owner's Street Name"

            col26 = New DataColumn()
            col26.DataType = System.Type.GetType("System.String")
            col26.ColumnName = "OStreetSuffix"
            col26.Caption = "Owner's Street Suffix"

            col27 = New DataColumn()
            col27.DataType = System.Type.GetType("System.String")
            col27.ColumnName = "OCity"
            col27.Caption = "Owner's City"

            col28 = New DataColumn()
            col28.DataType = System.Type.GetType("System.String")
            col28.ColumnName = "OState"
            col28.Caption = "Owner's State"

            col29 = New DataColumn()
            col29.DataType = System.Type.GetType("System.String")
            col29.ColumnName = "OZip"
            col29.Caption = "Owner's Zip Code"

            col30 = New DataColumn()
            col30.DataType = System.Type.GetType("System.String")
            col30.ColumnName = "OPhone"
            col30.Caption = "Owner's Phone Number"

            col31 = New DataColumn()
            col31.DataType = System.Type.GetType("System.String")
            ' Here the caption is assigned before the name. The order does not matter: once
            ' Caption is set explicitly it is stored and keeps its value, and it does not follow
            ' later changes to ColumnName. col79 uses the same order.
            col31.Caption = "Owner's County"
            col31.ColumnName = "OCounty"

            col32 = New DataColumn()
            col32.DataType = System.Type.GetType("System.String")
            ' CareOf has no counterpart in the structure group. It sits last in the owner block,
            ' so its ordinal is 31 (zero-based).
            col32.ColumnName = "CareOf"
            col32.Caption = "Care Of"

            col33 = New DataColumn()
            col33.DataType = System.Type.GetType("System.String")
            ' col33 through col39 carry captions marked as residential only, and col40 through
            ' col43 as non-residential only. The schema itself does not enforce this split. A row
            ' can hold values in both groups, and the caller decides which to fill.
            col33.ColumnName = "Type"
            col33.Caption = "Residential Type (Only for Residential Structures)"

            col34 = New DataColumn()
            col34.DataType = System.Type.GetType("System.String")
            col34.ColumnName = "Foundation"
            col34.Caption = "Foundation (Only for Residential Structures)"

            col35 = New DataColumn()
            col35.DataType = System.Type.GetType("System.String")
            col35.ColumnName = "Superstructure"
            col35.Caption = "Superstructure (Only for Residential Structures)"

            col36 = New DataColumn()
            col36.DataType = System.Type.GetType("System.String")
            col36.ColumnName = "RoofCovering"
            col36.Caption = "Roof Covering (Only for Residential Structures)"

            col37 = New DataColumn()
            col37.DataType = System.Type.GetType("System.String")
            col37.ColumnName = "ExteriorFinish"
            col37.Caption = "Exterior Finish (Only for Residential Structures)"

            col38 = New DataColumn()
            col38.DataType = System.Type.GetType("System.String")
            col38.ColumnName = "HVAC"
            col38.Caption = "Heating and Cooling (Only for Residential Structures)"

            col39 = New DataColumn()
            col39.DataType = System.Type.GetType("System.String")
            ' "Story" (col39) and "Stories" (col40) are two different column names that sit side
            ' by side. Renaming either one to match the other would make Columns.Add throw a
            ' DuplicateNameException when the table is built.
            col39.ColumnName = "Story"
            col39.Caption = "Number of Stories (Only for Residential Structures)"

            col40 = New DataColumn()
            col40.DataType = System.Type.GetType("System.String")
            col40.ColumnName = "Stories"
            col40.Caption = "Number of Stories (Only for Non-Residential Structures)"

            col41 = New DataColumn()
            col41.DataType = System.Type.GetType("System.String")
            ' StructureUse, Sprinkler and Conveyance, col41 to col43, complete the non-residential
            ' block. Like the other columns they are strings, so a yes/no answer or a count is
            ' stored as whatever text the caller writes.
            col41.ColumnName = "StructureUse"
            col41.Caption = "Structure Use Number of Stories (Only for Non-Residential Structures)"

            col42 = New DataColumn()
            col42.DataType = System.Type.GetType("System.String")
            col42.ColumnName = "Sprinkler"
            col42.Caption = "Sprinkler System Number of Stories (Only for Non-Residential Structures)"

            col43 = New DataColumn()
            col43.DataType = System.Type.GetType("System.String")
            col43.ColumnName = "Conveyance"
            col43.Caption = "Conveyance Number of Stories (Only for Non-Residential Structures)"

            col44 = New DataColumn()
            col44.DataType = System.Type.GetType("System.String")
            ' Year of construction is text as well. Sorting this column through DataView sorts it
            ' as strings. That matches numeric order for four-digit years but not for values of
            ' mixed length.
            col44.ColumnName = "YearOfConstruction"
            col44.Caption = "Year of Construction"

            col45 = New DataColumn()
            col45.DataType = System.Type.GetType("System.String")
            ' Quality has no caption and sits between construction year and structure information,
            ' at zero-based ordinal 44.
            col45.ColumnName = "Quality"

            col46 = New DataColumn()
            col46.DataType = System.Type.GetType("System.String")
            col46.ColumnName = "ResidenceInfo"
            col46.Caption = "Structure Information"

            col47 = New DataColumn()
            col47.DataType = System.Type.GetType("System.String")
            ' col47 through col53 describe the damage event: cause, date, flood duration with its
            ' unit, flood elevation, depth above floor, and another cause as free text.
            col47.ColumnName = "CauseOfDamage"
            col47.Caption = "Cause of Damage"

            col48 = New DataColumn()
            col48.DataType = System.Type.GetType("System.String")
            col48.ColumnName = "DateOfDamage"
            col48.Caption = "Date of Damage"

            col49 = New DataColumn()
            col49.DataType = System.Type.GetType("System.String")
            ' The flood duration number and its unit are kept in separate columns, col49 and
            ' col50. A reader of the data needs both to interpret a duration; for example "3" with
            ' "Days" versus "3" with "Hours".
            col49.ColumnName = "DurationOfFlood"
            col49.Caption = "Duration of Flood"

            col50 = New DataColumn()
            col50.DataType = System.Type.GetType("System.String")
            col50.ColumnName = "DurationOfFloodMeasure"
            col50.Caption = "Measure for Duration of Flood"

            col51 = New DataColumn()
            col51.DataType = System.Type.GetType("System.String")
            ' FloodElevation (col51) and DepthAboveFloor (col52) are stored independently. The
            ' schema does not compute one from the other or from LowestFloorElevation in col5, so
            ' a caller that fills them must keep them consistent.
            col51.ColumnName = "FloodElevation"
            col51.Caption = "Flood Elevation"

            col52 = New DataColumn()
            col52.DataType = System.Type.GetType("System.String")
            col52.ColumnName = "DepthAboveFloor"
            col52.Caption = "Depth of Flood Above Floor"

            col53 = New DataColumn()
            col53.DataType = System.Type.GetType("System.String")
            col53.ColumnName = "OtherCause"
            col53.Caption = "Other Cause of Damage"

            col54 = New DataColumn()
            col54.DataType = System.Type.GetType("System.String")
            ' col54 through col56 record the inspector's name, the assessment date and the
            ' inspector's phone. The key for the date is InspectionDate, while its header reads
            ' "Date of Assessment".
            col54.ColumnName = "InspectorName"
            col54.Caption = "Inspector's Name"

            col55 = New DataColumn()
            col55.DataType = System.Type.GetType("System.String")
            col55.ColumnName = "InspectionDate"
            col55.Caption = "Date of Assessment"

            col56 = New DataColumn()
            col56.DataType = System.Type.GetType("System.String")
            col56.ColumnName = "InspectorPhone"
            col56.Caption = "Inspector's Phone Number"

            col57 = New DataColumn()
            col57.DataType = System.Type.GetType("System.String")
            ' col57 through col63 hold flood-map details: panel number, suffix, panel date, zone,
            ' base flood elevation, floodway flag and community information.
            col57.ColumnName = "FirmPanel"
            col57.Caption = "FIRM Panel Number"

            col58 = New DataColumn()
            col58.DataType = System.Type.GetType("System.String")
            ' Suffix has no caption, so its header reads just "Suffix". It is a separate column
            ' from BStreetSuffix and OStreetSuffix, and code must use this exact name to reach it.
            col58.ColumnName = "Suffix"

            col59 = New DataColumn()
            col59.DataType = System.Type.GetType("System.String")
            col59.ColumnName = "DateOfFirmPanel"
            col59.Caption = "Date of FIRM Panel"

            col60 = New DataColumn()
            col60.DataType = System.Type.GetType("System.String")
            col60.ColumnName = "FirmZone"
            col60.Caption = "FIRM Zone"

            col61 = New DataColumn()
            col61.DataType = System.Type.GetType("System.String")
            col61.ColumnName = "BFE"
            col61.Caption = "Base Flood Elevation"

            col62 = New DataColumn()
            col62.DataType = System.Type.GetType("System.String")
            col62.ColumnName = "RegFloodway"
            col62.Caption = "Regulatory Floodway"

            col63 = New DataColumn()
            col63.DataType = System.Type.GetType("System.String")
            col63.ColumnName = "CommunityInfo"
            col63.Caption = "Community Information"

            col64 = New DataColumn()
            col64.DataType = System.Type.GetType("System.String")
            ' col64 through col67 carry the basic costing inputs: total square footage, cost per
            ' square foot, geographic adjustment and base cost. No Expression is set on any column
            ' here, so BaseCost is not derived from the others inside the DataTable; the caller
            ' must supply it.
            col64.ColumnName = "TotalSqFt"
            col64.Caption = "Total Square Footage"

            col65 = New DataColumn()
            col65.DataType = System.Type.GetType("System.String")
            col65.ColumnName = "CostPerSqFt"
            col65.Caption = "Cost per Square Foot"

            col66 = New DataColumn()
            col66.DataType = System.Type.GetType("System.String")
            col66.ColumnName = "GeographicAdjustment"
            col66.Caption = "Geographic Adjustment"

            col67 = New DataColumn()
            col67.DataType = System.Type.GetType("System.String")
            col67.ColumnName = "BaseCost"
            col67.Caption = "Base Cost"

            col68 = New DataColumn()
            col68.DataType = System.Type.GetType("System.String")
            ' Seven cost-adjustment groups of five columns each (Name, Qty, Unit, UnitCost,
            ' ItemCost) fill col68 to col102, 35 columns. The Name column of adjustment k is
            ' col(68 + 5*(k-1)). For example, k = 7 gives col98, at zero-based ordinal 97, and its
            ' ItemCost is col102.
            col68.ColumnName = "Adjustment1Name"
            col68.Caption = "Cost Adjustment 1 Name"

            col69 = New DataColumn()
            col69.DataType = System.Type.GetType("System.String")
            col69.ColumnName = "Adjustment1Qty"
            col69.Caption = "Cost Adjustment 1 Quanity"

            col70 = New DataColumn()
            col70.DataType = System.Type.GetType("System.String")
            col70.ColumnName = "Adjustment1Unit"
            col70.Caption = "Cost Adjustment 1 Unit"

            col71 = New DataColumn()
            col71.DataType = System.Type.GetType("System.String")
            ' UnitCost and ItemCost are separate stored strings. Any product of Qty and UnitCost
            ' is not recalculated by the table when one of them changes.
            col71.ColumnName = "Adjustment1UnitCost"
            col71.Caption = "Cost Adjustment 1 Unit Cost"

            col72 = New DataColumn()
            col72.DataType = System.Type.GetType("System.String")
            col72.ColumnName = "Adjustment1ItemCost"
            col72.Caption = "Cost Adjustment 1 Item Cost"

            col73 = New DataColumn()
            col73.DataType = System.Type.GetType("System.String")
            col73.ColumnName = "Adjustment2Name"
            col73.Caption = "Cost Adjustment 2 Name"

            col74 = New DataColumn()
            col74.DataType = System.Type.GetType("System.String")
            col74.ColumnName = "Adjustment2Qty"
            col74.Caption = "Cost Adjustment 2 Quanity"

            col75 = New DataColumn()
            col75.DataType = System.Type.GetType("System.String")
            col75.ColumnName = "Adjustment2Unit"
            col75.Caption = "Cost Adjustment 2 Unit"

            col76 = New DataColumn()
            col76.DataType = System.Type.GetType("System.String")
            col76.ColumnName = "Adjustment2UnitCost"
            col76.Caption = "Cost Adjustment 2 Unit Cost"

            col77 = New DataColumn()
            col77.DataType = System.Type.GetType("System.String")
            col77.ColumnName = "Adjustment2ItemCost"
            col77.Caption = "Cost Adjustment 2 Item Cost"

            col78 = New DataColumn()
            col78.DataType = System.Type.GetType("System.String")
            col78.ColumnName = "Adjustment3Name"
            col78.Caption = "Cost Adjustment 3 Name"

            col79 = New DataColumn()
            col79.DataType = System.Type.GetType("System.String")
            ' Caption is set before ColumnName here too. This produces the same column as the
            ' usual order.
            col79.Caption = "Cost Adjustment 3 Quanity"
            col79.ColumnName = "Adjustment3Qty"

            col80 = New DataColumn()
            col80.DataType = System.Type.GetType("System.String")
            col80.ColumnName = "Adjustment3Unit"
            col80.Caption = "Cost Adjustment 3 Unit"

            col81 = New DataColumn()
            col81.DataType = System.Type.GetType("System.String")
            col81.ColumnName = "Adjustment3UnitCost"
            col81.Caption = "Cost Adjustment 3 Unit Cost"

            col82 = New DataColumn()
            col82.DataType = System.Type.GetType("System.String")
            col82.ColumnName = "Adjustment3ItemCost"
            col82.Caption = "Cost Adjustment 3 Item Cost"

            col83 = New DataColumn()
            col83.DataType = System.Type.GetType("System.String")
            ' Adjustment 4 starts at col83, from 68 + 5*3, and runs through col87. The same
            ' five-field pattern continues to adjustment 5 at col88 and adjustment 6 at col93.
            col83.ColumnName = "Adjustment4Name"
            col83.Caption = "Cost Adjustment 4 Name"

            col84 = New DataColumn()
            col84.DataType = System.Type.GetType("System.String")
            col84.ColumnName = "Adjustment4Qty"
            col84.Caption = "Cost Adjustment 4 Quanity"

            col85 = New DataColumn()
            col85.DataType = System.Type.GetType("System.String")
            col85.ColumnName = "Adjustment4Unit"
            col85.Caption = "Cost Adjustment 4 Unit"

            col86 = New DataColumn()
            col86.DataType = System.Type.GetType("System.String")
            col86.ColumnName = "Adjustment4UnitCost"
            col86.Caption = "Cost Adjustment 4 Unit Cost"

            col87 = New DataColumn()
            col87.DataType = System.Type.GetType("System.String")
            col87.ColumnName = "Adjustment4ItemCost"
            col87.Caption = "Cost Adjustment 4 Item Cost"

            col88 = New DataColumn()
            col88.DataType = System.Type.GetType("System.String")
            col88.ColumnName = "Adjustment5Name"
            col88.Caption = "Cost Adjustment 5 Name"

            col89 = New DataColumn()
            col89.DataType = System.Type.GetType("System.String")
            col89.ColumnName = "Adjustment5Qty"
            col89.Caption = "Cost Adjustment 5 Quanity"

            col90 = New DataColumn()
            col90.DataType = System.Type.GetType("System.String")
            col90.ColumnName = "Adjustment5Unit"
            col90.Caption = "Cost Adjustment 5 Unit"

            col91 = New DataColumn()
            col91.DataType = System.Type.GetType("System.String")
            col91.ColumnName = "Adjustment5UnitCost"
            col91.Caption = "Cost Adjustment 5 Unit Cost"

            col92 = New DataColumn()
            col92.DataType = System.Type.GetType("System.String")
            col92.ColumnName = "Adjustment5ItemCost"
            col92.Caption = "Cost Adjustment 5 Item Cost"

            col93 = New DataColumn()
            col93.DataType = System.Type.GetType("System.String")
            col93.ColumnName = "Adjustment6Name"
            col93.Caption = "Cost Adjustment 6 Name"

            col94 = New DataColumn()
            col94.DataType = System.Type.GetType("System.String")
            col94.ColumnName = "Adjustment6Qty"
            col94.Caption = "Cost Adjustment 6 Quanity"

            col95 = New DataColumn()
            col95.DataType = System.Type.GetType("System.String")
            col95.ColumnName = "Adjustment6Unit"
            col95.Caption = "Cost Adjustment 6 Unit"

            col96 = New DataColumn()
            col96.DataType = System.Type.GetType("System.String")
            col96.ColumnName = "Adjustment6UnitCost"
            col96.Caption = "Cost Adjustment 6 Unit Cost"

            col97 = New DataColumn()
            col97.DataType = System.Type.GetType("System.String")
            col97.ColumnName = "Adjustment6ItemCost"
            col97.Caption = "Cost Adjustment 6 Item Cost"

            ' From here on columns are declared inline with As New, so no separate assignment is
            ' needed. This gives the same result as the col1–col97 style and extends the numbering
            ' without interruption.
            Dim col98 As New DataColumn()
            col98.DataType = System.Type.GetType("System.String")
            ' Adjustment 7 (col98 to col102) closes the seven-group block. Adding an eighth group
            ' would mean inserting five columns before col103 and shifting the position of
            ' everything after it.
            col98.ColumnName = "Adjustment7Name"
            col98.Caption = "Cost Adjustment 7 Name"

            Dim col99 As New DataColumn()
            col99.DataType = System.Type.GetType("System.String")
            col99.ColumnName = "Adjustment7Qty"
            col99.Caption = "Cost Adjustment 7 Quanity"

            Dim col100 As New DataColumn()
            col100.DataType = System.Type.GetType("System.String")
            col100.ColumnName = "Adjustment7Unit"
            col100.Caption = "Cost Adjustment 7 Unit"

            Dim col101 As New DataColumn()
            col101.DataType = System.Type.GetType("System.String")
            col101.ColumnName = "Adjustment7UnitCost"
            col101.Caption = "Cost Adjustment 7 Unit Cost"

            Dim col102 As New DataColumn()
            col102.DataType = System.Type.GetType("System.String")
            col102.ColumnName = "Adjustment7ItemCost"
            col102.Caption = "Cost Adjustment 7 Item Cost"

            Dim col103 As New DataColumn()
            col103.DataType = System.Type.GetType("System.String")
            ' Three further adjustment groups follow, each with four columns (Name, Qty, UnitCost,
            ' ItemCost), with no Unit column unlike the groups above. Group m starts at col(103 +
            ' 4*(m-1)). For example, m = 3 starts at col111 and ends at col114, zero-based
            ' ordinals 110 to 113.
            col103.ColumnName = "AddAdj1Name"
            col103.Caption = "Additional Cost Adjustments 1 Name"

            Dim col104 As New DataColumn()
            col104.DataType = System.Type.GetType("System.String")
            col104.ColumnName = "AddAdj1Qty"
            col104.Caption = "Additional Cost Adjustments 1 Quanity"

            Dim col105 As New DataColumn()
            col105.DataType = System.Type.GetType("System.String")
            col105.ColumnName = "AddAdj1UnitCost"
            col105.Caption = "Additional Cost Adjustments 1 Unit Cost"

            Dim col106 As New DataColumn()
            col106.DataType = System.Type.GetType("System.String")
            col106.ColumnName = "AddAdj1ItemCost"
            col106.Caption = "Additional Cost Adjustments 1 Item Cost"

            Dim col107 As New DataColumn()
            col107.DataType = System.Type.GetType("System.String")
            col107.ColumnName = "AddAdj2Name"
            col107.Caption = "Additional Cost Adjustments 2 Name"

            Dim col108 As New DataColumn()
            col108.DataType = System.Type.GetType("System.String")
            col108.ColumnName = "AddAdj2Qty"
            col108.Caption = "Additional Cost Adjustments 2 Quanity"

            Dim col109 As New DataColumn()
            col109.DataType = System.Type.GetType("System.String")
            col109.ColumnName = "AddAdj2UnitCost"
            col109.Caption = "Additional Cost Adjustments 2 Unit Cost"

            Dim col110 As New DataColumn()
            col110.DataType = System.Type.GetType("System.String")
            col110.ColumnName = "AddAdj2ItemCost"
            col110.Caption = "Additional Cost Adjustments 2 Item Cost"

            Dim col111 As New DataColumn()
            col111.DataType = System.Type.GetType("System.String")
            col111.ColumnName = "AddAdj3Name"
            col111.Caption = "Additional Cost Adjustments 3 Name"

            Dim col112 As New DataColumn()
            col112.DataType = System.Type.GetType("System.String")
            col112.ColumnName = "AddAdj3Qty"
            col112.Caption = "Additional Cost Adjustments 3 Quanity"

            Dim col113 As New DataColumn()
            col113.DataType = System.Type.GetType("System.String")
            col113.ColumnName = "AddAdj3UnitCost"
            col113.Caption = "Additional Cost Adjustments 3 Unit Cost"

            Dim col114 As New DataColumn()
            col114.DataType = System.Type.GetType("System.String")
            col114.ColumnName = "AddAdj3ItemCost"
            col114.Caption = "Additional Cost Adjustments 3 Item Cost"

            Dim col115 As New DataColumn()
            col115.DataType = System.Type.GetType("System.String")
            ' The two lump-sum groups have only Name and Cost. Their captions continue the
            ' "Additional Cost Adjustments" numbering after the three groups above, so the caption
            ' number equals the lump-sum index plus 3. For example, LumpSum2Name (col117) is
            ' headed "Additional Cost Adjustments 5 Name".
            col115.ColumnName = "LumpSum1Name"
            col115.Caption = "Additional Cost Adjustments 4 Name"

            Dim col116 As New DataColumn()
            col116.DataType = System.Type.GetType("System.String")
            ' Lump-sum cost uses the name LumpSum1Cost rather than ItemCost, although its caption
            ' ends in "Item Cost". Lookups must use the ColumnName exactly as written here.
            col116.ColumnName = "LumpSum1Cost"
            col116.Caption = "Additional Cost Adjustments 4 Item Cost"

            Dim col117 As New DataColumn()
            col117.DataType = System.Type.GetType("System.String")
            col117.ColumnName = "LumpSum2Name"
            col117.Caption = "Additional Cost Adjustments 5 Name"

            Dim col118 As New DataColumn()
            col118.DataType = System.Type.GetType("System.String")
            col118.ColumnName = "LumpSum2Cost"
            col118.Caption = "Additional Cost Adjustments 5 Item Cost"

            Dim col119 As New DataColumn()
            col119.DataType = System.Type.GetType("System.String")
            ' col119 to col121 hold totals: refinements, replacement cost and replacement cost per
            ' square foot. All three are stored values, not expressions, so they are only as
            ' current as whatever the caller writes into them.
            col119.ColumnName = "TotalRefinements"
            col119.Caption = "Total Refinements"

            Dim col120 As New DataColumn()
            col120.DataType = System.Type.GetType("System.String")
            col120.ColumnName = "TotalReplacementCost"
            col120.Caption = "Total Replacement Cost"

            Dim col121 As New DataColumn()
            col121.DataType = System.Type.GetType("System.String")
            col121.ColumnName = "RplcCostPerSqFt"
            col121.Caption = "Replacement Cost per Square Foot"

            Dim col122 As New DataColumn()
            col122.DataType = System.Type.GetType("System.String")
            ' ReferenceDoc and ReferenceDate, col122 and col123, record the reference document the
            ' costs were taken from, along with its date, both as plain text.
            col122.ColumnName = "ReferenceDoc"
            col122.Caption = "Reference Document"

            Dim col123 As New DataColumn()
            col123.DataType = System.Type.GetType("System.String")
            col123.ColumnName = "ReferenceDate"
            col123.Caption = "Reference Document Date"


            Dim col124 As New DataColumn()
            col124.DataType = System.Type.GetType("System.String")
            ' col124 through col127 hold the depreciation steps: how depreciation was determined,
            ' its percentage, its explanation and the resulting actual cash value.
            col124.ColumnName = "DepreciationDetermination"
            col124.Caption = "Depreciation Determination"

            Dim col125 As New DataColumn()
            col125.DataType = System.Type.GetType("System.String")
            col125.ColumnName = "DepreciationPercent"
            col125.Caption = "Depreciation Percentage"

            Dim col126 As New DataColumn()
            col126.DataType = System.Type.GetType("System.String")
            ' The key spelling here is the one that row lookups must use;
            ' "DepreciationExplanation" would not match this column and would raise an
            ' ArgumentException on row access.
            col126.ColumnName = "DepreciationExpalnation"
            col126.Caption = "Depreciation Expalanation"

            Dim col127 As New DataColumn()
            col127.DataType = System.Type.GetType("System.String")
            col127.ColumnName = "ComputedActualCashValue"
            col127.Caption = "Computed Actual Cash Value"

            Dim col128 As New DataColumn()
            col128.DataType = System.Type.GetType("System.String")
            ' Twelve damage-item groups of five columns each (Name, Percent, Breakdown, ItemCost,
            ' Value) fill col128 to col187, 60 columns. Item n starts at col(128 + 5*(n-1)). For
            ' example, n = 12 starts at col183, zero-based ordinal 182, and its Value column is
            ' col187.
            col128.ColumnName = "Damage1Name"
            col128.Caption = "Damage Item 1 Name"

            Dim col129 As New DataColumn()
            col129.DataType = System.Type.GetType("System.String")
            col129.ColumnName = "Damage1Percent"
            col129.Caption = "Damage Item 1 Percent Damaged"

            Dim col130 As New DataColumn()
            col130.DataType = System.Type.GetType("System.String")
            col130.ColumnName = "Damage1Breakdown"
            ' Breakdown is the element percentage and Percent is the percent damaged. They are two
            ' separate inputs per item, and Value sits in its own column, so any product of them
            ' is not computed by the table.
            col130.Caption = "Damage Item 1 Element Percentage"

            Dim col131 As New DataColumn()
            col131.DataType = System.Type.GetType("System.String")
            col131.ColumnName = "Damage1ItemCost"
            col131.Caption = "Damage Item 1 Item Cost"

            Dim col132 As New DataColumn()
            col132.DataType = System.Type.GetType("System.String")
            col132.ColumnName = "Damage1Value"
            col132.Caption = "Damage Item 1 Value"

            Dim col133 As New DataColumn()
            col133.DataType = System.Type.GetType("System.String")
            col133.ColumnName = "Damage2Name"
            col133.Caption = "Damage Item 2 Name"

            Dim col134 As New DataColumn()
            col134.DataType = System.Type.GetType("System.String")
            col134.ColumnName = "Damage2Percent"
            col134.Caption = "Damage Item 2 Percent Damaged"

            Dim col135 As New DataColumn()
            col135.DataType = System.Type.GetType("System.String")
            col135.ColumnName = "Damage2Breakdown"
            col135.Caption = "Damage Item 2 Element Percentage"

            Dim col136 As New DataColumn()
            col136.DataType = System.Type.GetType("System.String")
            col136.ColumnName = "Damage2ItemCost"
            col136.Caption = "Damage Item 2 Item Cost"

            Dim col137 As New DataColumn()
            col137.DataType = System.Type.GetType("System.String")
            col137.ColumnName = "Damage2Value"
            col137.Caption = "Damage Item 2 Value"

            Dim col138 As New DataColumn()
            col138.DataType = System.Type.GetType("System.String")
            col138.ColumnName = "Damage3Name"
            col138.Caption = "Damage Item 3 Name"

            Dim col139 As New DataColumn()
            col139.DataType = System.Type.GetType("System.String")
            col139.ColumnName = "Damage3Percent"
            col139.Caption = "Damage Item 3 Percent Damaged"

            Dim col140 As New DataColumn()
            col140.DataType = System.Type.GetType("System.String")
            col140.ColumnName = "Damage3Breakdown"
            col140.Caption = "Damage Item 3 Element Percentage"

            Dim col141 As New DataColumn()
            col141.DataType = System.Type.GetType("System.String")
            col141.ColumnName = "Damage3ItemCost"
            col141.Caption = "Damage Item 3 Item Cost"

            Dim col142 As New DataColumn()
            col142.DataType = System.Type.GetType("System.String")
            col142.ColumnName = "Damage3Value"
            col142.Caption = "Damage Item 3 Value"

            Dim col143 As New DataColumn()
            col143.DataType = System.Type.GetType("System.String")
            col143.ColumnName = "Damage4Name"
            col143.Caption = "Damage Item 4 Name"

            Dim col144 As New DataColumn()
            col144.DataType = System.Type.GetType("System.String")
            col144.ColumnName = "Damage4Percent"
            col144.Caption = "Damage Item 4 Percent Damaged"

            Dim col145 As New DataColumn()
            col145.DataType = System.Type.GetType("System.String")
            col145.ColumnName = "Damage4Breakdown"
            col145.Caption = "Damage Item 4 Element Percentage"

            Dim col146 As New DataColumn()
            col146.DataType = System.Type.GetType("System.String")
            col146.ColumnName = "Damage4ItemCost"
            col146.Caption = "Damage Item 4 Item Cost"

            Dim col147 As New DataColumn()
            col147.DataType = System.Type.GetType("System.String")
            col147.ColumnName = "Damage4Value"
            col147.Caption = "Damage Item 4 Value"

            Dim col148 As New DataColumn()
            col148.DataType = System.Type.GetType("System.String")
            ' Damage item 5 occupies col148 to col152, from 128 + 5*4 = 148. The formula above can
            ' be used to check any item's position.
            col148.ColumnName = "Damage5Name"
            col148.Caption = "Damage Item 5 Name"

            Dim col149 As New DataColumn()
            col149.DataType = System.Type.GetType("System.String")
            col149.ColumnName = "Damage5Percent"
            col149.Caption = "Damage Item 5 Percent Damaged"

            Dim col150 As New DataColumn()
            col150.DataType = System.Type.GetType("System.String")
            col150.ColumnName = "Damage5Breakdown"
            col150.Caption = "Damage Item 5 Element Percentage"

            Dim col151 As New DataColumn()
            col151.DataType = System.Type.GetType("System.String")
            col151.ColumnName = "Damage5ItemCost"
            col151.Caption = "Damage Item 5 Item Cost"

            Dim col152 As New DataColumn()
            col152.DataType = System.Type.GetType("System.String")
            col152.ColumnName = "Damage5Value"
            col152.Caption = "Damage Item 5 Value"

            Dim col153 As New DataColumn()
            col153.DataType = System.Type.GetType("System.String")
            col153.ColumnName = "Damage6Name"
            col153.Caption = "Damage Item 6 Name"

            Dim col154 As New DataColumn()
            col154.DataType = System.Type.GetType("System.String")
            col154.ColumnName = "Damage6Percent"
            col154.Caption = "Damage Item 6 Percent Damaged"

            Dim col155 As New DataColumn()
            col155.DataType = System.Type.GetType("System.String")
            col155.ColumnName = "Damage6Breakdown"
            col155.Caption = "Damage Item 6 Element Percentage"

            Dim col156 As New DataColumn()
            col156.DataType = System.Type.GetType("System.String")
            col156.ColumnName = "Damage6ItemCost"
            col156.Caption = "Damage Item 6 Item Cost"

            Dim col157 As New DataColumn()
            col157.DataType = System.Type.GetType("System.String")
            col157.ColumnName = "Damage6Value"
            col157.Caption = "Damage Item 6 Value"

            Dim col158 As New DataColumn()
            col158.DataType = System.Type.GetType("System.String")
            col158.ColumnName = "Damage7Name"
            col158.Caption = "Damage Item 7 Name"

            Dim col159 As New DataColumn()
            col159.DataType = System.Type.GetType("System.String")
            col159.ColumnName = "Damage7Percent"
            col159.Caption = "Damage Item 7 Percent Damaged"

            Dim col160 As New DataColumn()
            col160.DataType = System.Type.GetType("System.String")
            col160.ColumnName = "Damage7Breakdown"
            col160.Caption = "Damage Item 7 Element Percentage"

            Dim col161 As New DataColumn()
            col161.DataType = System.Type.GetType("System.String")
            col161.ColumnName = "Damage7ItemCost"
            col161.Caption = "Damage Item 7 Item Cost"

            Dim col162 As New DataColumn()
            col162.DataType = System.Type.GetType("System.String")
            col162.ColumnName = "Damage7Value"
            col162.Caption = "Damage Item 7 Value"

            Dim col163 As New DataColumn()
            col163.DataType = System.Type.GetType("System.String")
            col163.ColumnName = "Damage8Name"
            col163.Caption = "Damage Item 8 Name"

            Dim col164 As New DataColumn()
            col164.DataType = System.Type.GetType("System.String")
            col164.ColumnName = "Damage8Percent"
            col164.Caption = "Damage Item 8 Percent Damaged"

            Dim col165 As New DataColumn()
            col165.DataType = System.Type.GetType("System.String")
            col165.ColumnName = "Damage8Breakdown"
            col165.Caption = "Damage Item 8 Element Percentage"

            Dim col166 As New DataColumn()
            col166.DataType = System.Type.GetType("System.String")
            col166.ColumnName = "Damage8ItemCost"
            col166.Caption = "Damage Item 8 Item Cost"

            Dim col167 As New DataColumn()
            col167.DataType = System.Type.GetType("System.String")
            col167.ColumnName = "Damage8Value"
            col167.Caption = "Damage Item 8 Value"

            Dim col168 As New DataColumn()
            col168.DataType = System.Type.GetType("System.String")
            col168.ColumnName = "Damage9Name"
            col168.Caption = "Damage Item 9 Name"

            Dim col169 As New DataColumn()
            col169.DataType = System.Type.GetType("System.String")
            col169.ColumnName = "Damage9Percent"
            col169.Caption = "Damage Item 9 Percent Damaged"

            Dim col170 As New DataColumn()
            col170.DataType = System.Type.GetType("System.String")
            col170.ColumnName = "Damage9Breakdown"
            col170.Caption = "Damage Item 9 Element Percentage"

            Dim col171 As New DataColumn()
            col171.DataType = System.Type.GetType("System.String")
            col171.ColumnName = "Damage9ItemCost"
            col171.Caption = "Damage Item 9 Item Cost"

            Dim col172 As New DataColumn()
            col172.DataType = System.Type.GetType("System.String")
            col172.ColumnName = "Damage9Value"
            col172.Caption = "Damage Item 9 Value"

            Dim col173 As New DataColumn()
            col173.DataType = System.Type.GetType("System.String")
            ' Items 10 to 12 use two-digit indexes in their names, such as Damage10Name. The names
            ' are still unique because the full string is compared, not a prefix.
            col173.ColumnName = "Damage10Name"
            col173.Caption = "Damage Item 10 Name"

            Dim col174 As New DataColumn()
            col174.DataType = System.Type.GetType("System.String")
            col174.ColumnName = "Damage10Percent"
            col174.Caption = "Damage Item 10 Percent Damaged"

            Dim col175 As New DataColumn()
            col175.DataType = System.Type.GetType("System.String")
            col175.ColumnName = "Damage10Breakdown"
            col175.Caption = "Damage Item 10 Element Percentage"

            Dim col176 As New DataColumn()
            col176.DataType = System.Type.GetType("System.String")
            col176.ColumnName = "Damage10ItemCost"
            col176.Caption = "Damage Item 10 Item Cost"

            Dim col177 As New DataColumn()
            col177.DataType = System.Type.GetType("System.String")
            col177.ColumnName = "Damage10Value"
            col177.Caption = "Damage Item 10 Value"

            Dim col178 As New DataColumn()
            col178.DataType = System.Type.GetType("System.String")
            col178.ColumnName = "Damage11Name"
            col178.Caption = "Damage Item 11 Name"

            Dim col179 As New DataColumn()
            col179.DataType = System.Type.GetType("System.String")
            col179.ColumnName = "Damage11Percent"
            col179.Caption = "Damage Item 11 Percent Damaged"

            Dim col180 As New DataColumn()
            col180.DataType = System.Type.GetType("System.String")
            col180.ColumnName = "Damage11Breakdown"
            col180.Caption = "Damage Item 11 Element Percentage"

            Dim col181 As New DataColumn()
            col181.DataType = System.Type.GetType("System.String")
            col181.ColumnName = "Damage11ItemCost"
            col181.Caption = "Damage Item 11 Item Cost"

            Dim col182 As New DataColumn()
            col182.DataType = System.Type.GetType("System.String")
            col182.ColumnName = "Damage11Value"
            col182.Caption = "Damage Item 11 Value"

            Dim col183 As New DataColumn()
            col183.DataType = System.Type.GetType("System.String")
            col183.ColumnName = "Damage12Name"
            col183.Caption = "Damage Item 12 Name"

            Dim col184 As New DataColumn()
            col184.DataType = System.Type.GetType("System.String")
            col184.ColumnName = "Damage12Percent"
            col184.Caption = "Damage Item 12 Percent Damaged"

            Dim col185 As New DataColumn()
            col185.DataType = System.Type.GetType("System.String")
            col185.ColumnName = "Damage12Breakdown"
            col185.Caption = "Damage Item 12 Element Percentage"

            Dim col186 As New DataColumn()
            col186.DataType = System.Type.GetType("System.String")
            col186.ColumnName = "Damage12ItemCost"
            col186.Caption = "Damage Item 12 Item Cost"

            Dim col187 As New DataColumn()
            col187.DataType = System.Type.GetType("System.String")
            col187.ColumnName = "Damage12Value"
            col187.Caption = "Damage Item 12 Value"

            Dim col188 As New DataColumn()
            col188.DataType = System.Type.GetType("System.String")
            ' col188 through col200 are the summary figures: total damages, building value, repair
            ' cost, percent damaged, pre-existing improvements, appraisal, tax-based values,
            ' contractor and community values, a damage message and a repair/reconstruction
            ' percentage. That is 13 columns.
            col188.ColumnName = "TotalEstimatedDamages"
            col188.Caption = "Total Estimated Damages"

            Dim col189 As New DataColumn()
            col189.DataType = System.Type.GetType("System.String")
            col189.ColumnName = "ValueOfBuilding"
            col189.Caption = "Value of Building"

            Dim col190 As New DataColumn()
            col190.DataType = System.Type.GetType("System.String")
            col190.ColumnName = "CostOfRepair"
            col190.Caption = "Cost of Repair"

            Dim col191 As New DataColumn()
            col191.DataType = System.Type.GetType("System.String")
            ' PercentDamaged is stored, not computed. The table has no Expression relating it to
            ' CostOfRepair and ValueOfBuilding, so the caller is responsible for keeping the three
            ' consistent.
            col191.ColumnName = "PercentDamaged"
            col191.Caption = "Percent Damaged"

            Dim col192 As New DataColumn()
            col192.DataType = System.Type.GetType("System.String")
            col192.ColumnName = "PreExistingImprovements"
            col192.Caption = "Precent Pre-Existing Improvements"

            Dim col193 As New DataColumn()
            col193.DataType = System.Type.GetType("System.String")
            ' Appraisal is the last of the nine columns left without a caption, so its header
            ' reads "Appraisal".
            col193.ColumnName = "Appraisal"

            Dim col194 As New DataColumn()
            col194.DataType = System.Type.GetType("System.String")
            col194.ColumnName = "TaxAssessment"
            col194.Caption = "Tax Assessment"

            Dim col195 As New DataColumn()
            col195.DataType = System.Type.GetType("System.String")
            col195.ColumnName = "TaxFactor"
            ' TaxAssessment, TaxFactor and TaxValue are three independent text columns. Any
            ' product of assessment and factor has to be computed before it is written into
            ' TaxValue.
            col195.Caption = "Tax Adjustment Factor"

            Dim col196 As New DataColumn()
            col196.DataType = System.Type.GetType("System.String")
            col196.ColumnName = "TaxValue"
            col196.Caption = "Tax Value"

            Dim col197 As New DataColumn()
            col197.DataType = System.Type.GetType("System.String")
            col197.ColumnName = "ContractorValue"
            col197.Caption = "Contractor Value"

            Dim col198 As New DataColumn()
            col198.DataType = System.Type.GetType("System.String")
            col198.ColumnName = "CommunityValue"
            col198.Caption = "Community Value"

            Dim col199 As New DataColumn()
            col199.DataType = System.Type.GetType("System.String")
            ' DamageMessage is a free-text column in the summary block. The schema places no
            ' length limit on it, because MaxLength is never set on any column here.
            col199.ColumnName = "DamageMessage"
            col199.Caption = "Damage Message"

            Dim col200 As New DataColumn()
            col200.DataType = System.Type.GetType("System.String")
            col200.ColumnName = "RepairReconstruction"
            ' col200 is the last column created. It becomes zero-based ordinal 199, and after the
            ' Add list the table's Columns.Count is 200.
            col200.Caption = "Repair Reconstruction Percentage"
            '--------------------------------------------------------------------------------
            'End of Data Column instantiation and naming
            '--------------------------------------------------------------------------------


            '--------------------------------------------------------------------------------
            'Start of Table instantiation and naming
            '--------------------------------------------------------------------------------
            table1 = New DataTable()
            ' The order of these Add calls fixes each column's ordinal: colN ends up at zero-based
            ' position N - 1. A column that is created above but not added here will not appear in
            ' the table. Add throws DuplicateNameException on a repeated ColumnName, and
            ' ArgumentException if a column already belongs to another table; each column here is
            ' new and unattached.
            With table1
                ' col1 (StructureType) becomes ordinal 0, the first column of the table.
                .Columns.Add(col1)
                .Columns.Add(col2)
                .Columns.Add(col3)
                .Columns.Add(col4)
                .Columns.Add(col5)
                .Columns.Add(col6)
                .Columns.Add(col7)
                .Columns.Add(col8)
                .Columns.Add(col9)
                .Columns.Add(col10)
                .Columns.Add(col11)
                .Columns.Add(col12)
                .Columns.Add(col13)
                .Columns.Add(col14)
                .Columns.Add(col15)
                .Columns.Add(col16)
                .Columns.Add(col17)
                .Columns.Add(col18)
                .Columns.Add(col19)
                .Columns.Add(col20)
                .Columns.Add(col21)
                .Columns.Add(col22)
                .Columns.Add(col23)
                .Columns.Add(col24)
                .Columns.Add(col25)
                .Columns.Add(col26)
                .Columns.Add(col27)
                .Columns.Add(col28)
                .Columns.Add(col29)
                .Columns.Add(col30)
                .Columns.Add(col31)
                ' col32 closes the owner block at ordinal 31. col33 through col43 then follow in
                ' the same order they were created, keeping the residential block ahead of the
                ' non-residential one.
                .Columns.Add(col32)
                .Columns.Add(col33)
                .Columns.Add(col34)
                .Columns.Add(col35)
                .Columns.Add(col36)
                .Columns.Add(col37)
                .Columns.Add(col38)
                .Columns.Add(col39)
                .Columns.Add(col40)
                .Columns.Add(col41)
                .Columns.Add(col42)
                .Columns.Add(col43)
                .Columns.Add(col44)
                .Columns.Add(col45)
                .Columns.Add(col46)
                .Columns.Add(col47)
                .Columns.Add(col48)
                .Columns.Add(col49)
                .Columns.Add(col50)
                .Columns.Add(col51)
                .Columns.Add(col52)
                .Columns.Add(col53)
                .Columns.Add(col54)
                .Columns.Add(col55)
                .Columns.Add(col56)
                .Columns.Add(col57)
                .Columns.Add(col58)
                .Columns.Add(col59)
                .Columns.Add(col60)
                .Columns.Add(col61)
                .Columns.Add(col62)
                .Columns.Add(col63)
                .Columns.Add(col64)
                .Columns.Add(col65)
                .Columns.Add(col66)
                .Columns.Add(col67)
                ' col68 at ordinal 67 begins the 35 cost-adjustment columns, which run through
                ' col102.
                .Columns.Add(col68)
                .Columns.Add(col69)
                .Columns.Add(col70)
                .Columns.Add(col71)
                .Columns.Add(col72)
                .Columns.Add(col73)
                .Columns.Add(col74)
                .Columns.Add(col75)
                .Columns.Add(col76)
                .Columns.Add(col77)
                .Columns.Add(col78)
                .Columns.Add(col79)
                .Columns.Add(col80)
                .Columns.Add(col81)
                .Columns.Add(col82)
                .Columns.Add(col83)
                .Columns.Add(col84)
                .Columns.Add(col85)
                .Columns.Add(col86)
                .Columns.Add(col87)
                .Columns.Add(col88)
                .Columns.Add(col89)
                .Columns.Add(col90)
                .Columns.Add(col91)
                .Columns.Add(col92)
                .Columns.Add(col93)
                .Columns.Add(col94)
                .Columns.Add(col95)
                .Columns.Add(col96)
                .Columns.Add(col97)
                ' col98 is the first of the inline-declared columns and goes in at ordinal 97,
                ' straight after col97, so the numbering has no gap.
                .Columns.Add(col98)
                .Columns.Add(col99)
                .Columns.Add(col100)
                .Columns.Add(col101)
                .Columns.Add(col102)
                .Columns.Add(col103)
                .Columns.Add(col104)
                .Columns.Add(col105)
                .Columns.Add(col106)
                .Columns.Add(col107)
                .Columns.Add(col108)
                .Columns.Add(col109)
                .Columns.Add(col110)
                .Columns.Add(col111)
                .Columns.Add(col112)
                .Columns.Add(col113)
                .Columns.Add(col114)
                .Columns.Add(col115)
                .Columns.Add(col116)
                .Columns.Add(col117)
                .Columns.Add(col118)
                .Columns.Add(col119)
                .Columns.Add(col120)
                .Columns.Add(col121)
                .Columns.Add(col122)
                .Columns.Add(col123)
                .Columns.Add(col124)
                .Columns.Add(col125)
                .Columns.Add(col126)
                .Columns.Add(col127)
                ' col128 at ordinal 127 opens the 60 damage-item columns, which end with col187 at
                ' ordinal 186.
                .Columns.Add(col128)
                .Columns.Add(col129)
                .Columns.Add(col130)
                .Columns.Add(col131)
                .Columns.Add(col132)
                .Columns.Add(col133)
                .Columns.Add(col134)
                .Columns.Add(col135)
                .Columns.Add(col136)
                .Columns.Add(col137)
                .Columns.Add(col138)
                .Columns.Add(col139)
                .Columns.Add(col140)
                .Columns.Add(col141)
                .Columns.Add(col142)
                .Columns.Add(col143)
                .Columns.Add(col144)
                .Columns.Add(col145)
                .Columns.Add(col146)
                .Columns.Add(col147)
                .Columns.Add(col148)
                .Columns.Add(col149)
                .Columns.Add(col150)
                .Columns.Add(col151)
                .Columns.Add(col152)
                .Columns.Add(col153)
                .Columns.Add(col154)
                .Columns.Add(col155)
                .Columns.Add(col156)
                .Columns.Add(col157)
                .Columns.Add(col158)
                .Columns.Add(col159)
                .Columns.Add(col160)
                .Columns.Add(col161)
                .Columns.Add(col162)
                .Columns.Add(col163)
                .Columns.Add(col164)
                .Columns.Add(col165)
                .Columns.Add(col166)
                .Columns.Add(col167)
                .Columns.Add(col168)
                .Columns.Add(col169)
                .Columns.Add(col170)
                .Columns.Add(col171)
                .Columns.Add(col172)
                .Columns.Add(col173)
                .Columns.Add(col174)
                .Columns.Add(col175)
                .Columns.Add(col176)
                .Columns.Add(col177)
                .Columns.Add(col178)
                .Columns.Add(col179)
                .Columns.Add(col180)
                .Columns.Add(col181)
                .Columns.Add(col182)
                .Columns.Add(col183)
                .Columns.Add(col184)
                .Columns.Add(col185)
                .Columns.Add(col186)
                .Columns.Add(col187)
                .Columns.Add(col188)
                .Columns.Add(col189)
                .Columns.Add(col190)
                .Columns.Add(col191)
                .Columns.Add(col192)
                .Columns.Add(col193)
                .Columns.Add(col194)
                .Columns.Add(col195)
                .Columns.Add(col196)
                .Columns.Add(col197)
                .Columns.Add(col198)
                .Columns.Add(col199)
                ' col200 is added last at ordinal 199, completing the 200 columns.
                .Columns.Add(col200)
            End With
            ' The table is added without a TableName, so callers reach it by index rather than by
            ' a chosen name. A DataTable can belong to only one DataSet, and this one is new, so
            ' the Add succeeds.
            dataSet.Tables.Add(table1)

            ' The DataSet is returned with its single table and no rows.
            Return dataSet

        End Function


    End Class
