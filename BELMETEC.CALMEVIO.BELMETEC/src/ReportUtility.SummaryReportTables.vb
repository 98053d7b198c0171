' Builds the empty column schemas for two summary reports, one for residential and one for
' non-residential structures, as ADO.NET DataTables that a caller then fills with rows. Each
' shared function creates a new table on every call, so no table or column is shared between
' callers, and one report can be filled without touching another. Both schemas hold the same 54
' columns in the same order, 53 typed as String and a final Double column. They differ only at the
' nineteenth position, which is named Type in one and theUse in the other. The functions here only
' define structure and read no data.
Imports System.Data.SqlClient
Imports ICSharpCode.SharpZipLib.Zip

Partial Public Class ReportUtility
    Inherits DataAccess

#Region "Create Report Datatable Columns"

#Region "Residential"
    ''' <summary>
    ''' Returns a new, empty table whose columns are added one by one in a fixed sequence. A
    ''' column's ordinal equals its order of addition, so RowNumber is index 0 and DPercentDamage is
    ''' index 53. Code that reads, writes or binds columns by position depends on this sequence, and
    ''' inserting a column in the middle shifts every later index by one.
    ''' </summary>
    Public Shared Function CreateResidentialSummaryDataTable() As DataTable

        ' One DataColumn variable is reused, but each block assigns it a brand-new DataColumn
        ' before configuring it. This matters because a column instance can belong to only one
        ' table, and adding the same instance a second time would throw an ArgumentException.
        Dim theDataTable As DataTable
        Dim newColumn As DataColumn

        ' The table starts with no columns, no rows and no primary key, so duplicate RowNumber
        ' values or duplicate whole rows are accepted when the caller fills it.
        theDataTable = New DataTable

        ' RowNumber is stored as text rather than as an integer, so sorting a view on it compares
        ' strings: "10" sorts before "9". Numeric ordering would need a numeric DataType, as used
        ' for the last column.
        newColumn = New DataColumn()
        ' Type.GetType with the full name resolves the core String type at run time and yields the
        ' same Type object as GetType(String). DataType has to be set before the table holds data,
        ' since a column's type cannot be changed once it contains values.
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "RowNumber"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "Subdivision"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "Parcel"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "LotNumber"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        ' Elevation, coordinate and other measured values in this schema are all String columns.
        ' Whatever formatting the filler applies, such as units, decimals or blanks, is kept
        ' verbatim, and no numeric validation happens on assignment.
        newColumn.ColumnName = "FloorElevation"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "Datum"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        ' CommunityName here and Community further down are separate columns. Column names must be
        ' unique within a table, compared without regard to case, so adding a second column with
        ' an existing name would throw a DuplicateNameException.
        newColumn.ColumnName = "CommunityName"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "Latitude"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "Longitude"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "OwnerName"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "StreetAddress"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "City"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "County"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "State"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "Zip"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "Phone"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "ImagePath"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "DateOfConstruction"
        theDataTable.Columns.Add(newColumn)

        ' Column 19, at index 18, is the only place where the residential and non-residential
        ' schemas differ: here it is named Type, and in the other table theUse. Code shared
        ' between the two reports has to use the right name for this position.
        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "Type"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "Quality"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "DateOfInspection"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "InspectorName"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "InspectorPhone"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "DateOfDamage"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "CauseOfDamage"
        theDataTable.Columns.Add(newColumn)

        ' DateOfDamage, CauseOfDamage, DurationOfFlood and FloodAboveFloor are text. A date here
        ' is stored as whatever string the filler supplies, nothing is parsed or checked on
        ' assignment, and sorting by DateOfDamage compares characters rather than calendar order.
        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "DurationOfFlood"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "FloodAboveFloor"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "ResidenceInfo"
        theDataTable.Columns.Add(newColumn)

        ' NFIPID through RegFloodway form a block of identifier and zone fields, again all
        ' strings. An identifier with leading zeros keeps them, so "0042" stays "0042" instead of
        ' collapsing to 42 as a numeric column would make it.
        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "NFIPID"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "FirmPanel"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "Suffix"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "DateOfFirmPanel"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "FirmZone"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "BFE"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "RegFloodway"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "ValueOfBuilding"
        theDataTable.Columns.Add(newColumn)

        ' PercentDamaged holds the text form of the damage percentage, while the numeric form
        ' lives in the final DPercentDamage column. The two must be written together if they are
        ' to agree, since the table does not link them.
        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "PercentDamaged"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "CostOfRepair"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "DamageMessage"
        theDataTable.Columns.Add(newColumn)

        ' ReplacementCost, Depriciation, ComputedValue and ComputedDamages are also strings. Any
        ' arithmetic across them has to parse the text first, because the table itself performs no
        ' calculation and defines no expression columns.
        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "ReplacementCost"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        ' Column names are matched as written here, so rows must use the spelling Depriciation,
        ' and Apprasial below, exactly. Indexing a row by a name that matches no column raises an
        ' ArgumentException.
        newColumn.ColumnName = "Depriciation"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "ComputedValue"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "ComputedDamages"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "ExistingImprovements"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "RepairReconstruction"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "Apprasial"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "TaxAssessment"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "TaxPercent"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "AdjustedTax"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "Contractor"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "Community"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "ValueDetermination"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "CostDetermination"
        theDataTable.Columns.Add(newColumn)

        ' DPercentDamage is the only non-string column. Because it is Double, a DataView or Select
        ' that sorts on it orders 9.5 before 10.0, where the String PercentDamaged would put "10"
        ' first. An assigned value is converted to Double, so non-numeric text such as "n/a" is
        ' rejected with an exception. DBNull is still allowed, because AllowDBNull keeps its
        ' default of True.
        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.Double")
        newColumn.ColumnName = "DPercentDamage"
        theDataTable.Columns.Add(newColumn)

        ' The caller receives the new table as its own. Because each call builds a fresh instance,
        ' adding rows to one returned table never alters a table returned by another call.
        Return theDataTable
    End Function
#End Region

#Region "NonResidential"
    ''' <summary>
    ''' Builds the non-residential schema by the same steps as the residential one. The result has
    ''' the same 54 columns at the same ordinals, so position-based code works for both, provided it
    ''' accounts for the differently named column at index 18.
    ''' </summary>
    Public Shared Function CreateNonResidentialSummaryDataTable() As DataTable
        Dim theDataTable As DataTable
        Dim newColumn As DataColumn

        ' A separate table instance is created here as well, and nothing is copied from the
        ' residential schema. A column added to one function must be added to the other by hand to
        ' keep the two layouts aligned.
        theDataTable = New DataTable

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "RowNumber"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "Subdivision"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "Parcel"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "LotNumber"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "FloorElevation"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "Datum"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "CommunityName"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "Latitude"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "Longitude"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "OwnerName"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "StreetAddress"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "City"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "County"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "State"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "Zip"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "Phone"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "ImagePath"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "DateOfConstruction"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        ' theUse takes the ordinal that holds Type in the residential table. Looking up the name
        ' Type on this table fails with an ArgumentException, so reading this position by name
        ' requires choosing the right name for each schema.
        newColumn.ColumnName = "theUse"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "Quality"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "DateOfInspection"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "InspectorName"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "InspectorPhone"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "DateOfDamage"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "CauseOfDamage"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "DurationOfFlood"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "FloodAboveFloor"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        ' ResidenceInfo keeps the same name here as in the residential schema, so name-based code
        ' that fills it works unchanged for both tables.
        newColumn.ColumnName = "ResidenceInfo"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "NFIPID"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "FirmPanel"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "Suffix"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "DateOfFirmPanel"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "FirmZone"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "BFE"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "RegFloodway"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "ValueOfBuilding"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "PercentDamaged"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "CostOfRepair"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "DamageMessage"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "ReplacementCost"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        ' The same spelling rule holds in this schema: Depriciation and, further down, Apprasial
        ' must be used verbatim by any code that reads or writes these columns by name.
        newColumn.ColumnName = "Depriciation"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "ComputedValue"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "ComputedDamages"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "ExistingImprovements"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "RepairReconstruction"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "Apprasial"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "TaxAssessment"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "TaxPercent"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "AdjustedTax"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "Contractor"
        theDataTable.Columns.Add(newColumn)

        ' Community and CommunityName both appear here too, at indexes 50 and 6, matching the
        ' residential layout exactly, so name-based and index-based access agree across the two
        ' tables.
        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "Community"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "ValueDetermination"
        theDataTable.Columns.Add(newColumn)

        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.String")
        newColumn.ColumnName = "CostDetermination"
        theDataTable.Columns.Add(newColumn)

        ' As in the residential table, the single Double column sits last, at index 53. With it
        ' placed last, every string column has the same ordinal in both schemas, and numeric
        ' sorting on damage works the same way for either report.
        newColumn = New DataColumn()
        newColumn.DataType = Type.GetType("System.Double")
        newColumn.ColumnName = "DPercentDamage"
        theDataTable.Columns.Add(newColumn)

        ' The table is returned with no rows. An empty table still carries the full column list,
        ' so a report with nothing to show keeps its complete set of columns.
        Return theDataTable
    End Function
#End Region

#End Region

End Class
