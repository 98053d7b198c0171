' Builds one export row for a single property by copying its fields, nested address and flood-zone
' details, and looked-up names into a new row shaped by the first table of the form's shared
' theData dataset. Each column is filled in its own Try block, so a failed read affects only that
' column, which gets the text "Not Provided" while the rest of the row still fills. theData must
' already hold a first table with every column named here before this runs. The caller receives a
' detached row and must add it to a table itself.
Imports System.Data.SqlClient
Imports System.Windows.Forms.Screen
Imports BELMETEC
Imports ZenveNor.DTPropertyBELMETEC
Imports System.Data.OleDb

Partial Public Class frmExcelExport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns a row that is not yet part of any table; calling this again for the same property
    ''' gives a second, independent row.
    ''' </summary>
    Private Function loadPropertyOnly(ByVal wProperty As BELMETEC.CALMEVIO.BELMETEC.TheProperty) As DataRow

        ' NewRow takes the column schema from theData.Tables(0) but leaves the row detached. This
        ' line sits outside any Try, so a missing dataset or table raises an exception out of the
        ' method.
        Dim new_row As DataRow = theData.Tables(0).NewRow
        Try
            ' If a column name is absent from the table, the Catch assignment to that same name
            ' throws too, and that exception leaves the method uncaught. The fallback also needs
            ' the column to accept a string.
            new_row("StructureType") = wProperty.StructureType
        Catch ex As Exception
            new_row("StructureType") = "Not Provided"
        End Try
        Try
            new_row("Subdivision") = wProperty.Subdivision
        Catch ex As Exception
            new_row("Subdivision") = "Not Provided"
        End Try

        Try
            new_row("Parcel") = wProperty.ParcelNumber
        Catch ex As Exception
            new_row("Parcel") = "Not Provided"
        End Try

        Try
            new_row("Lot") = wProperty.LotNumber
        Catch ex As Exception
            new_row("Lot") = "Not Provided"
        End Try

        Try
            new_row("LowestFloorElevation") = wProperty.FloorElevation
        Catch ex As Exception
            new_row("LowestFloorElevation") = "Not Provided"
        End Try

        Try
            new_row("Datum") = wProperty.Datum
        Catch ex As Exception
            new_row("Datum") = "Not Provided"
        End Try

        Try
            ' NFIPInfo is read for several columns; if it is Nothing, each of those reads throws
            ' and each column falls back to "Not Provided" on its own.
            new_row("NFIPID") = wProperty.NFIPInfo.CommunityNameID
        Catch ex As Exception
            new_row("NFIPID") = "Not Provided"
        End Try

        Try
            new_row("CommunityName") = wProperty.NFIPInfo.CommunityName
        Catch ex As Exception
            new_row("CommunityName") = "Not Provided"
        End Try

        Try
            new_row("Latitude") = wProperty.Latitude
        Catch ex As Exception
            new_row("Latitude") = "Not Provided"
        End Try

        Try
            new_row("Longitude") = wProperty.Longitude
        Catch ex As Exception
            new_row("Longitude") = "Not Provided"
        End Try

        Try
            ' Columns starting with B come from ThePropertyAddress, and those starting with O come
            ' from OwnerAddress. A missing address object turns that whole group into "Not
            ' Provided".
            new_row("BFName") = wProperty.ThePropertyAddress.FirstName
        Catch ex As Exception
            new_row("BFName") = "Not Provided"
        End Try

        Try
            new_row("BLName") = wProperty.ThePropertyAddress.LastName
        Catch ex As Exception
            new_row("BLName") = "Not Provided"
        End Try

        Try
            new_row("BAddressLine1") = wProperty.ThePropertyAddress.AddressLine1
        Catch ex As Exception
            new_row("BAddressLine1") = "Not Provided"
        End Try

        Try
            new_row("BAddressLine2") = wProperty.ThePropertyAddress.AddressLine2
        Catch ex As Exception
            new_row("BAddressLine2") = "Not Provided"
        End Try

        Try
            ' The suffix text is found from the stored ID. If the lookup throws, or returns
            ' Nothing so that reading .StreetSuffix throws, the column gets the fallback text.
            new_row("BStreetSuffix") = BELMETEC.CALMEVIO.BELMETEC.StreetSuffix.getStreetSuffix(wProperty.ThePropertyAddress.StreetSuffixID).StreetSuffix
        Catch ex As Exception
            new_row("BStreetSuffix") = "Not Provided"
        End Try

        Try
            new_row("BCity") = wProperty.ThePropertyAddress.City
        Catch ex As Exception
            new_row("BCity") = "Not Provided"
        End Try

        Try
            ' The state name is looked up from StateID in the same way as the suffix, so a failed
            ' or empty lookup ends in the Catch.
            new_row("BState") = BELMETEC.CALMEVIO.BELMETEC.State.getState(wProperty.ThePropertyAddress.StateID).State
        Catch ex As Exception
            new_row("BState") = "Not Provided"
        End Try

        Try
            new_row("BZip") = wProperty.ThePropertyAddress.Zip
        Catch ex As Exception
            new_row("BZip") = "Not Provided"
        End Try
        Try
            new_row("BPhone") = wProperty.ThePropertyAddress.AddressPhone
        Catch ex As Exception
            new_row("BPhone") = "Not Provided"
        End Try
        Try
            new_row("BCellPhone") = wProperty.ThePropertyAddress.CellPhone
        Catch ex As Exception
            new_row("BCellPhone") = "Not Provided"
        End Try

        Try
            ' The county name is looked up from CountyID, and a failed lookup falls back like the
            ' other ID-based columns.
            new_row("BCounty") = BELMETEC.CALMEVIO.BELMETEC.County.getCounty(wProperty.ThePropertyAddress.CountyID).County
        Catch ex As Exception
            new_row("BCounty") = "Not Provided"
        End Try

        Try
            ' The owner block repeats the property-address pattern column for column, plus CareOf
            ' further down.
            new_row("OFName") = wProperty.OwnerAddress.FirstName
        Catch ex As Exception
            new_row("OFName") = "Not Provided"
        End Try

        Try
            new_row("OLName") = wProperty.OwnerAddress.LastName
        Catch ex As Exception
            new_row("OLName") = "Not Provided"
        End Try

        Try
            new_row("OAddressLine1") = wProperty.OwnerAddress.AddressLine1
        Catch ex As Exception
            new_row("OAddressLine1") = "Not Provided"
        End Try

        Try
            new_row("OAddressLine2") = wProperty.OwnerAddress.AddressLine2
        Catch ex As Exception
            new_row("OAddressLine2") = "Not Provided"
        End Try

        Try
            ' This uses the owner's StreetSuffixID through the same lookup as the property suffix.
            new_row("OStreetSuffix") = BELMETEC.CALMEVIO.BELMETEC.StreetSuffix.getStreetSuffix(wProperty.OwnerAddress.StreetSuffixID).StreetSuffix
        Catch ex As Exception
            new_row("OStreetSuffix") = "Not Provided"
        End Try

        Try
            new_row("OCity") = wProperty.OwnerAddress.City
        Catch ex As Exception
            new_row("OCity") = "Not Provided"
        End Try

        Try
            new_row("OState") = BELMETEC.CALMEVIO.BELMETEC.State.getState(wProperty.OwnerAddress.StateID).State
        Catch ex As Exception
            new_row("OState") = "Not Provided"
        End Try

        Try
            new_row("OZip") = wProperty.OwnerAddress.Zip
        Catch ex As Exception
            new_row("OZip") = "Not Provided"
        End Try
        Try
            new_row("OPhone") = wProperty.OwnerAddress.AddressPhone
        Catch ex As Exception
            new_row("OPhone") = "Not Provided"
        End Try
        Try
            ' CareOf is taken only from OwnerAddress; the property-address block has no matching
            ' column.
            new_row("CareOf") = wProperty.OwnerAddress.CareOf
        Catch ex As Exception
            new_row("CareOf") = "Not Provided"
        End Try

        Try
            new_row("OCounty") = BELMETEC.CALMEVIO.BELMETEC.County.getCounty(wProperty.OwnerAddress.CountyID).County
        Catch ex As Exception
            new_row("OCounty") = "Not Provided"
        End Try

        Try
            new_row("YearOfConstruction") = wProperty.YearOfConstruction
        Catch ex As Exception
            new_row("YearOfConstruction") = "Not Provided"
        End Try

        Try
            new_row("FloodElevation") = wProperty.FloorElevation
        Catch ex As Exception
            new_row("FloodElevation") = "Not Provided"
        End Try

        Try
            ' The FIRM panel number, suffix and date are separate reads from NFIPInfo, so one of
            ' them can hold a value while another shows the fallback.
            new_row("FirmPanel") = wProperty.NFIPInfo.FirmPanelNumber
        Catch ex As Exception
            new_row("FirmPanel") = "Not Provided"
        End Try

        Try
            new_row("Suffix") = wProperty.NFIPInfo.Suffix
        Catch ex As Exception
            new_row("Suffix") = "Not Provided"
        End Try

        Try
            ' The raw date value goes into the row as is; the column type decides how it is
            ' stored, and a failed conversion ends in the fallback.
            new_row("DateOfFirmPanel") = wProperty.NFIPInfo.FirmPanelDate
        Catch ex As Exception
            new_row("DateOfFirmPanel") = "Not Provided"
        End Try

        Try
            ' The zone text is found from FirmZoneID through FirmZoneDB, and a failed lookup gives
            ' "Not Provided".
            new_row("FirmZone") = BELMETEC.CALMEVIO.BELMETEC.FirmZoneDB.getFirmZone(wProperty.NFIPInfo.FirmZoneID).FirmZone
        Catch ex As Exception
            new_row("FirmZone") = "Not Provided"
        End Try

        Try
            new_row("BFE") = wProperty.NFIPInfo.BaseFloodElevation
        Catch ex As Exception
            new_row("BFE") = "Not Provided"
        End Try

        Try
            ' The floodway description comes from FloodWayID through FloodWayTypeDB and falls back
            ' the same way.
            new_row("RegFloodway") = BELMETEC.CALMEVIO.BELMETEC.FloodWayTypeDB.getFloodWayType(wProperty.NFIPInfo.FloodWayID).FloodWay
        Catch ex As Exception
            new_row("RegFloodway") = "Not Provided"
        End Try

        Try
            ' If TheSquareFoot is Nothing, reading TotalSquareFoot throws and the column gets the
            ' fallback text.
            new_row("TotalSqFt") = wProperty.TheSquareFoot.TotalSquareFoot
        Catch ex As Exception
            new_row("TotalSqFt") = "Not Provided"
        End Try
        ' Every column touched above holds either a value or the fallback text, unless an uncaught
        ' exception has already ended the method.
        Return new_row
    End Function

End Class
