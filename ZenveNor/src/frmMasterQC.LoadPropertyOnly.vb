' Fills a data table with one row per property. AddIDColumns adds five extra columns to the first
' table of theData, and loadPropertyOnly builds a row for that table from a TheProperty object.
' AddIDColumns has to run first, because loadPropertyOnly writes PropertyID and AssessmentID, and
' a DataRow indexer throws for a column name the table lacks. Each property field is copied in its
' own Try block, so a missing nested object or a failed lookup affects only that cell. That cell
' then gets the text "Not Provided" or, for the elevation values, stays DBNull. The returned row
' is not added to the table here.
Imports BELMETEC.CALMEVIO.BELMETEC

Partial Public Class frmMasterQC
    Inherits Form

    ''' <summary>
    ''' Adds two String columns and three Double columns to theData.Tables(0), each with a Caption
    ''' equal to its ColumnName. Calling this a second time on the same table makes Columns.Add
    ''' throw DuplicateNameException, because the names already exist.
    ''' </summary>
    Private Sub AddIDColumns()

        Dim dcPropertyID As New DataColumn
        dcPropertyID.DataType = System.Type.GetType("System.String")
        dcPropertyID.ColumnName = "PropertyID"
        dcPropertyID.Caption = "PropertyID"
        theData.Tables(0).Columns.Add(dcPropertyID)

        Dim dcAssessmentID As New DataColumn
        dcAssessmentID.DataType = System.Type.GetType("System.String")
        dcAssessmentID.ColumnName = "AssessmentID"
        dcAssessmentID.Caption = "AssessmentID"
        theData.Tables(0).Columns.Add(dcAssessmentID)

        ' loadPropertyOnly never fills the three Double columns added from here down, so new rows
        ' hold DBNull in them until other code sets them.
        Dim dcPercentForFilter As New DataColumn
        dcPercentForFilter.DataType = System.Type.GetType("System.Double")
        dcPercentForFilter.ColumnName = "percentageForFilter"
        dcPercentForFilter.Caption = "percentageForFilter"
        theData.Tables(0).Columns.Add(dcPercentForFilter)

        Dim dcTheValueOfTheBuilding As New DataColumn
        dcTheValueOfTheBuilding.DataType = System.Type.GetType("System.Double")
        dcTheValueOfTheBuilding.ColumnName = "valueOfBuildingID"
        dcTheValueOfTheBuilding.Caption = "valueOfBuildingID"
        theData.Tables(0).Columns.Add(dcTheValueOfTheBuilding)

        Dim dcCostOfRepairs As New DataColumn
        dcCostOfRepairs.DataType = System.Type.GetType("System.Double")
        dcCostOfRepairs.ColumnName = "costOFRepairsID"
        dcCostOfRepairs.Caption = "costOFRepairsID"
        theData.Tables(0).Columns.Add(dcCostOfRepairs)


    End Sub


    'This method is going to load the initial property data in the table with out any DT data
    Private Function loadPropertyOnly(ByVal wProperty As BELMETEC.CALMEVIO.BELMETEC.TheProperty) As DataRow
        Dim theCurrentRow As DataRow
        ' NewRow gives a row with the table's full column set, including the columns from
        ' AddIDColumns, but it does not attach the row. The caller must pass it to Rows.Add for it
        ' to appear in the table. Columns not assigned below keep their default value, which is
        ' DBNull unless the column defines one.
        theCurrentRow = theData.Tables(0).NewRow

        'Initial Properties'
        Try
            ' Each Try isolates one field. If reading the property chain throws, for example a
            ' NullReferenceException when a nested object is Nothing, or the column rejects the
            ' value, the cell gets the placeholder text and the remaining fields still load.
            theCurrentRow("StructureType") = wProperty.StructureType
        Catch ex As Exception
            theCurrentRow("StructureType") = "Not Provided"
        End Try

        Try
            theCurrentRow("Subdivision") = wProperty.Subdivision
        Catch ex As Exception
            theCurrentRow("Subdivision") = "Not Provided"
        End Try
        Try
            theCurrentRow("Parcel") = wProperty.ParcelNumber
        Catch ex As Exception
            theCurrentRow("Parcel") = "Not Provided"
        End Try


        Try
            theCurrentRow("Lot") = wProperty.LotNumber
        Catch ex As Exception
            theCurrentRow("Lot") = "Not Provided"
        End Try

        Try
            ' CDbl converts the stored elevation. For a non-numeric value, such as an empty
            ' string, CDbl throws InvalidCastException and the empty Catch leaves the cell DBNull,
            ' so no placeholder text is written into this cell.
            theCurrentRow("LowestFloorElevation") = CDbl(wProperty.FloorElevation)
        Catch
        End Try
        Try
            theCurrentRow("Datum") = wProperty.Datum
        Catch ex As Exception
            theCurrentRow("Datum") = "Not Provided"
        End Try

        Try
            ' The NFIP cells depend on wProperty.NFIPInfo being set. When it is Nothing, every
            ' NFIP cell in this method falls back to "Not Provided", except BFE, which stays
            ' DBNull.
            theCurrentRow("NFIPID") = wProperty.NFIPInfo.CommunityNameID
        Catch ex As Exception
            theCurrentRow("NFIPID") = "Not Provided"
        End Try

        Try
            theCurrentRow("CommunityName") = wProperty.NFIPInfo.CommunityName
        Catch ex As Exception
            theCurrentRow("CommunityName") = "Not Provided"
        End Try

        Try
            theCurrentRow("Latitude") = wProperty.Latitude
        Catch ex As Exception
            theCurrentRow("Latitude") = "Not Provided"
        End Try

        Try
            theCurrentRow("Longitude") = wProperty.Longitude
        Catch ex As Exception
            theCurrentRow("Longitude") = "Not Provided"
        End Try

        Try
            ' Columns prefixed B come from ThePropertyAddress and those prefixed O come from
            ' OwnerAddress. The two blocks follow the same pattern, except that only the building
            ' block fills a cell phone and only the owner block fills CareOf.
            theCurrentRow("BFName") = wProperty.ThePropertyAddress.FirstName
        Catch ex As Exception
            theCurrentRow("BFName") = "Not Provided"
        End Try

        Try
            theCurrentRow("BLName") = wProperty.ThePropertyAddress.LastName
        Catch ex As Exception
            theCurrentRow("BLName") = "Not Provided"
        End Try


        Try
            theCurrentRow("BAddressLine1") = wProperty.ThePropertyAddress.AddressLine1
        Catch ex As Exception
            theCurrentRow("BAddressLine1") = "Not Provided"
        End Try

        Try
            theCurrentRow("BAddressLine2") = wProperty.ThePropertyAddress.AddressLine2
        Catch ex As Exception
            theCurrentRow("BAddressLine2") = "Not Provided"
        End Try

        Try
            ' The address holds only a StreetSuffixID, and getStreetSuffix turns that ID into a
            ' record whose StreetSuffix text is stored. If the lookup throws, or returns Nothing
            ' so that reading StreetSuffix throws, the placeholder is used instead.
            theCurrentRow("BStreetSuffix") = StreetSuffix.getStreetSuffix(wProperty.ThePropertyAddress.StreetSuffixID).StreetSuffix
        Catch ex As Exception
            theCurrentRow("BStreetSuffix") = "Not Provided"
        End Try

        Try
            theCurrentRow("BCity") = wProperty.ThePropertyAddress.City
        Catch ex As Exception
            theCurrentRow("BCity") = "Not Provided"
        End Try

        Try
            ' State and, further down, County are resolved from their IDs in the same ID-to-text
            ' way as the street suffix.
            theCurrentRow("BState") = State.getState(wProperty.ThePropertyAddress.StateID).State
        Catch ex As Exception
            theCurrentRow("BState") = "Not Provided"
        End Try

        Try
            theCurrentRow("BZip") = wProperty.ThePropertyAddress.Zip
        Catch ex As Exception
            theCurrentRow("BZip") = "Not Provided"
        End Try

        Try
            theCurrentRow("BPhone") = wProperty.ThePropertyAddress.AddressPhone
        Catch ex As Exception
            theCurrentRow("BPhone") = "Not Provided"
        End Try

        Try
            theCurrentRow("BCellPhone") = wProperty.ThePropertyAddress.CellPhone
        Catch ex As Exception
            theCurrentRow("BCellPhone") = "Not Provided"
        End Try

        Try
            theCurrentRow("BCounty") = County.getCounty(wProperty.ThePropertyAddress.CountyID).County
        Catch ex As Exception
            theCurrentRow("BCounty") = "Not Provided"
        End Try


        Try
            theCurrentRow("OFName") = wProperty.OwnerAddress.FirstName
        Catch ex As Exception
            theCurrentRow("OFName") = "Not Provided"
        End Try


        Try
            theCurrentRow("OLName") = wProperty.OwnerAddress.LastName
        Catch ex As Exception
            theCurrentRow("OLName") = "Not Provided"
        End Try


        Try
            theCurrentRow("OAddressLine1") = wProperty.OwnerAddress.AddressLine1
        Catch ex As Exception
            theCurrentRow("OAddressLine1") = "Not Provided"
        End Try

        Try
            theCurrentRow("OAddressLine2") = wProperty.OwnerAddress.AddressLine2
        Catch ex As Exception
            theCurrentRow("OAddressLine2") = "Not Provided"
        End Try

        Try
            theCurrentRow("OStreetSuffix") = StreetSuffix.getStreetSuffix(wProperty.OwnerAddress.StreetSuffixID).StreetSuffix
        Catch ex As Exception
            theCurrentRow("OStreetSuffix") = "Not Provided"
        End Try

        Try
            theCurrentRow("OCity") = wProperty.OwnerAddress.City
        Catch ex As Exception
            theCurrentRow("OCity") = "Not Provided"
        End Try

        Try
            theCurrentRow("OState") = State.getState(wProperty.OwnerAddress.StateID).State
        Catch ex As Exception
            theCurrentRow("OState") = "Not Provided"
        End Try


        Try
            theCurrentRow("OZip") = wProperty.OwnerAddress.Zip
        Catch ex As Exception
            theCurrentRow("OZip") = "Not Provided"
        End Try

        Try
            theCurrentRow("OPhone") = wProperty.OwnerAddress.AddressPhone
        Catch ex As Exception
            theCurrentRow("OPhone") = "Not Provided"
        End Try

        Try
            theCurrentRow("CareOf") = wProperty.OwnerAddress.CareOf
        Catch ex As Exception
            theCurrentRow("CareOf") = "Not Provided"
        End Try

        Try
            theCurrentRow("OCounty") = County.getCounty(wProperty.OwnerAddress.CountyID).County
        Catch ex As Exception
            theCurrentRow("OCounty") = "Not Provided"
        End Try

        Try
            theCurrentRow("YearOfConstruction") = wProperty.YearOfConstruction
        Catch ex As Exception
            theCurrentRow("YearOfConstruction") = "Not Provided"
        End Try

        Try
            ' FloodElevation is filled from the same FloorElevation value as LowestFloorElevation,
            ' with the same silent fallback to DBNull.
            theCurrentRow("FloodElevation") = CDbl(wProperty.FloorElevation)
        Catch
        End Try

        Try
            theCurrentRow("FirmPanel") = wProperty.NFIPInfo.FirmPanelNumber
        Catch ex As Exception
            theCurrentRow("FirmPanel") = "Not Provided"
        End Try

        Try
            theCurrentRow("Suffix") = wProperty.NFIPInfo.Suffix
        Catch ex As Exception
            theCurrentRow("Suffix") = "Not Provided"
        End Try


        Try
            theCurrentRow("DateOfFirmPanel") = wProperty.NFIPInfo.FirmPanelDate
        Catch ex As Exception
            theCurrentRow("DateOfFirmPanel") = "Not Provided"
        End Try


        Try
            ' The FirmZoneDB and FloodWayTypeDB lookups follow the same ID-to-text pattern as the
            ' address lookups.
            theCurrentRow("FirmZone") = FirmZoneDB.getFirmZone(wProperty.NFIPInfo.FirmZoneID).FirmZone
        Catch ex As Exception
            theCurrentRow("FirmZone") = "Not Provided"
        End Try


        Try
            ' BaseFloodElevation follows the numeric pattern, so a conversion failure or a missing
            ' NFIPInfo leaves BFE as DBNull.
            theCurrentRow("BFE") = CDbl(wProperty.NFIPInfo.BaseFloodElevation)
        Catch
        End Try


        Try
            theCurrentRow("RegFloodway") = FloodWayTypeDB.getFloodWayType(wProperty.NFIPInfo.FloodWayID).FloodWay
        Catch ex As Exception
            theCurrentRow("RegFloodway") = "Not Provided"
        End Try

        Try
            ' This value is read through TheSquareFoot, so a property without that object gets the
            ' placeholder.
            theCurrentRow("TotalSqFt") = wProperty.TheSquareFoot.TotalSquareFoot
        Catch ex As Exception
            theCurrentRow("TotalSqFt") = "Not Provided"
        End Try

        ' PropertyID is assigned outside any Try. An exception here, for instance a missing column
        ' when AddIDColumns has not run, reaches the caller and no row is returned. AssessmentID
        ' is set explicitly instead of being left DBNull.
        theCurrentRow("PropertyID") = wProperty.ThePropertyID
        theCurrentRow("AssessmentID") = ""

        Return theCurrentRow

    End Function

End Class
