Imports Microsoft.ApplicationBlocks.ExceptionManagement
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports Infragistics.Excel
Imports System.IO
Partial Public Class frmExcelExport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one export row for an assessment. Override values from the assessment take priority
    ''' over stored property data. The row comes from NewRow and is not added to the table, so the
    ''' caller must add it.
    ''' </summary>
    Public Function loadPropertyAndAssessment(ByVal wProperty As BELMETEC.CALMEVIO.BELMETEC.TheProperty, ByVal theAssessment As BELMETEC.CALMEVIO.BELMETEC.Assessment) As System.Data.DataRow
        ' These assignments replace members on the caller's property object, so their effect
        ' outlives this call.
        wProperty.OwnerAddress = BELMETEC.CALMEVIO.BELMETEC.OwnerAddress.getOwnerAddress_PropertyID(wProperty.ThePropertyID)

        ' Square footage is looked up by this assessment's ID, not the property's. TotalSqFt and
        ' every cost derived from it therefore follow this assessment.
        wProperty.TheSquareFoot = BELMETEC.CALMEVIO.BELMETEC.SquareFoot.getSquareFootForAssessment(theAssessment.AssessmentID, "Assessment")

        Dim theass As New BELMETEC.CALMEVIO.BELMETEC.AssessmentPreview

        ' theass holds the stored preview for this assessment. It is read only near the end, where
        ' ComputedValue, ValueDetermination, CostDetermination, PercentDamaged and the appraisal,
        ' tax, contractor and community values are copied into the summary columns.
        theass = BELMETEC.CALMEVIO.BELMETEC.AssessmentPreviewDB.getAssessmentPreview(theAssessment.AssessmentID)

        ' tempPreview maps each override's PropertyFieldID to its NewValue. The lookups below pass
        ' Integer literals such as 7, so an override is found only when its PropertyFieldID is
        ' stored as an equal boxed key.
        Dim tempPreview As New Hashtable
        ' theUpdates collects update statement text. The only addition is a single statement made
        ' when the damage breakdown settles at 100.
        Dim theUpdates As New ArrayList


        Dim wOverrides As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideCollection
        ' Overrides are read once, before any column is filled, so every field below sees the same
        ' override set.
        wOverrides = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrides(theAssessment.AssessmentID)

        ' Hashtable.Add throws on a duplicate key, so each PropertyFieldID may have at most one
        ' override per assessment.
        For Each wOverride As BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride In wOverrides
            tempPreview.Add(wOverride.PropertyFieldID, wOverride.NewValue)
        Next

        ' Loaded before the structure-specific blocks, which read FoundationID, RoofingID,
        ' SuperstructureID, ExteriorFinishID, HVACID, StoryID, SprinklerID and ConveyanceID from
        ' it.
        wProperty.TheAdjustments = BELMETEC.CALMEVIO.BELMETEC.Adjustments.getAllAdjustmentsByPropertyID(wProperty.ThePropertyID)


        Dim wNFIPInfoID As BELMETEC.CALMEVIO.BELMETEC.NFIPInfo
        wNFIPInfoID = New BELMETEC.CALMEVIO.BELMETEC.NFIPInfo
        wNFIPInfoID = BELMETEC.CALMEVIO.BELMETEC.NFIPInfo.getNFIPInfoByPropertyID(wProperty.ThePropertyID)
        ' NFIPInfo feeds the NFIPID, CommunityName, FirmPanel, Suffix, DateOfFirmPanel, FirmZone,
        ' BFE and RegFloodway columns. Each of those reads sits in a Try, so if this is Nothing
        ' every one becomes "Not Provided".
        wProperty.NFIPInfo = wNFIPInfoID

        ' str is the scratch value that every field block below reuses. Each block clears it,
        ' reads its override and then falls back to the property.
        Dim str As String = ""

        ' NewRow gives the row the table's schema. Every column name written below must exist in
        ' theData.Tables(0).
        Dim theRow As System.Data.DataRow = theData.Tables(0).NewRow

        Try
            ' Later blocks compare this column against the exact strings "Residential" and
            ' "NonResidential". Any other value, including "Not Provided", gets N/A in every
            ' structure-specific column and skips both adjustment handlers.
            theRow("StructureType") = wProperty.StructureType
        Catch ex As Exception
            ' If StructureType cannot be read, the row shows "Not Provided" and no
            ' structure-specific branch below applies.
            theRow("StructureType") = "Not Provided"
        End Try

        ' Each field follows the same pattern: the user override for this field ID, else the
        ' property value, else "Not Provided" if reading the value throws. A missing key returns
        ' Nothing, which compares equal to "", so it falls back to the property.
        str = tempPreview(7)
        ' An override stored as an empty string cannot be told apart from no override, so the
        ' property value is used in that case too.
        If str = "" Then
            Try
                ' The assignment to a String variable converts non-string property values to text.
                ' When the property yields Nothing, str compares equal to "" but is written as is.
                str = wProperty.Subdivision
            Catch ex As Exception
                str = "Not Provided"
            End Try
        End If

        ' Override key 7 maps to Subdivision, 5 to Parcel and 6 to Lot. The keys are not in column
        ' order, so a new field needs its own key checked against the override data.
        theRow("Subdivision") = str

        str = ""
        str = tempPreview(5)
        If str = "" Then
            Try
                str = wProperty.ParcelNumber
            Catch ex As Exception
                str = "Not Provided"
            End Try
        End If

        theRow("Parcel") = str
        str = ""
        str = tempPreview(6)
        If str = "" Then
            Try
                str = wProperty.LotNumber
            Catch ex As Exception
                str = "Not Provided"
            End Try
        End If

        theRow("Lot") = str
        str = ""
        ' Override 13 feeds both LowestFloorElevation and FloodElevation.
        str = tempPreview(13)
        If str = "" Then
            Try
                ' FloorElevation is converted to text here. The same source and key fill
                ' FloodElevation again further down.
                str = wProperty.FloorElevation
            Catch ex As Exception
                str = "Not Provided"
            End Try
        End If

        theRow("LowestFloorElevation") = str

        str = ""
        str = tempPreview(11)
        If str = "" Then
            Try
                ' Datum takes override key 11.
                str = wProperty.Datum
            Catch ex As Exception
                str = "Not Provided"
            End Try
        End If

        theRow("Datum") = str

        str = ""
        str = tempPreview(35)
        If str = "" Then
            Try
                ' The NFIPID column takes the community name ID, override key 35. The
                ' CommunityName column takes key 34.
                str = wProperty.NFIPInfo.CommunityNameID
            Catch ex As Exception
                str = "Not Provided"
            End Try
        End If

        theRow("NFIPID") = str

        str = ""
        str = tempPreview(34)
        If str = "" Then
            Try
                str = wProperty.NFIPInfo.CommunityName
            Catch ex As Exception
                str = "Not Provided"
            End Try
        End If

        theRow("CommunityName") = str

        str = ""
        str = tempPreview(10)
        If str = "" Then
            Try
                ' Latitude uses key 10 and Longitude uses key 9, the reverse of their column
                ' order.
                str = wProperty.Latitude
            Catch ex As Exception
                str = "Not Provided"
            End Try
        End If

        theRow("Latitude") = str

        str = ""
        str = tempPreview(9)
        If str = "" Then
            Try
                str = wProperty.Longitude
            Catch ex As Exception
                str = "Not Provided"
            End Try
        End If

        theRow("Longitude") = str

        'bAddress
        str = ""
        ' The B-prefixed columns come from ThePropertyAddress with override keys 15 through 25.
        ' City is 23, State 21, Zip 22 and County 20.
        str = tempPreview(15)
        If str = "" Then
            Try
                ' If ThePropertyAddress is Nothing, this read and every other property-address
                ' read throws inside its Try and gives "Not Provided".
                str = wProperty.ThePropertyAddress.FirstName
            Catch ex As Exception
                str = "Not Provided"
            End Try
        End If

        theRow("BFName") = str

        str = ""
        str = tempPreview(16)
        If str = "" Then
            Try
                str = wProperty.ThePropertyAddress.LastName
            Catch ex As Exception
                str = "Not Provided"
            End Try
        End If

        theRow("BLName") = str

        str = ""
        str = tempPreview(17)
        If str = "" Then
            Try
                str = wProperty.ThePropertyAddress.AddressLine1
            Catch ex As Exception
                str = "Not Provided"
            End Try
        End If

        theRow("BAddressLine1") = str

        str = ""
        str = tempPreview(18)
        If str = "" Then
            Try
                str = wProperty.ThePropertyAddress.AddressLine2
            Catch ex As Exception
                str = "Not Provided"
            End Try
        End If

        theRow("BAddressLine2") = str

        str = ""
        str = tempPreview(19)
        If str = "" Then
            Try
                ' Without an override, the stored StreetSuffixID is resolved to display text. A
                ' failed lookup, or a result that is Nothing, lands in the Catch.
                str = BELMETEC.CALMEVIO.BELMETEC.StreetSuffix.getStreetSuffix(wProperty.ThePropertyAddress.StreetSuffixID).StreetSuffix

            Catch ex As Exception
                str = "Not Provided"
            End Try
        Else
            Try
                ' Lookup-field overrides hold an ID. CInt converts it before it is resolved to
                ' display text, and a non-numeric override falls into the Catch.
                str = BELMETEC.CALMEVIO.BELMETEC.StreetSuffix.getStreetSuffix(CInt(str)).StreetSuffix
            Catch ex As Exception
                str = "Not Provided"
            End Try
        End If

        theRow("BStreetSuffix") = str

        str = ""
        str = tempPreview(23)
        If str = "" Then
            Try
                str = wProperty.ThePropertyAddress.City

            Catch ex As Exception
                str = "Not Provided"
            End Try
        End If

        theRow("BCity") = str

        str = ""
        str = tempPreview(21)
        If str = "" Then
            Try
                ' Same lookup pattern as the street suffix: the stored StateID is resolved to its
                ' name, with "Not Provided" on failure.
                str = BELMETEC.CALMEVIO.BELMETEC.State.getState(wProperty.ThePropertyAddress.StateID).State

            Catch ex As Exception
                str = "Not Provided"
            End Try
        Else
            Try
                ' A numeric override is treated as a State ID. For example, "12" is looked up as
                ' ID 12, while "abc" makes CInt throw and gives "Not Provided".
                str = BELMETEC.CALMEVIO.BELMETEC.State.getState(CInt(str)).State

            Catch ex As Exception
                str = "Not Provided"
            End Try
        End If

        theRow("BState") = str

        str = ""
        str = tempPreview(22)
        If str = "" Then
            Try
                str = wProperty.ThePropertyAddress.Zip

            Catch ex As Exception
                str = "Not Provided"
            End Try
        End If

        theRow("BZip") = str


        str = ""
        str = tempPreview(24)
        If str = "" Then
            Try
                str = wProperty.ThePropertyAddress.AddressPhone

            Catch ex As Exception
                str = "Not Provided"
            End Try
        End If

        theRow("BPhone") = str

        str = ""
        str = tempPreview(25)
        If str = "" Then
            Try
                str = wProperty.ThePropertyAddress.CellPhone

            Catch ex As Exception
                str = "Not Provided"
            End Try
        End If

        theRow("BCellPhone") = str

        str = ""
        str = tempPreview(20)
        If str = "" Then
            Try
                ' County follows the same ID-to-name pattern. It is wrapped in a Try on both the
                ' stored and the override path.
                str = BELMETEC.CALMEVIO.BELMETEC.County.getCounty(wProperty.ThePropertyAddress.CountyID).County

            Catch ex As Exception
                str = "Not Provided"
            End Try
        Else
            Try
                str = BELMETEC.CALMEVIO.BELMETEC.County.getCounty(CInt(str)).County
            Catch ex As Exception
                str = "Not Provided"
            End Try
        End If

        theRow("BCounty") = str

        'oAddress
        str = ""
        ' The O-prefixed columns read OwnerAddress, set at the top of this method, with override
        ' keys 49 through 60. City is 57, State 55, Zip 56, County 54 and CareOf 60.
        str = tempPreview(49)
        If str = "" Then
            Try
                ' If the owner address lookup returned Nothing, each of these reads throws and the
                ' column shows "Not Provided".
                str = wProperty.OwnerAddress.FirstName

            Catch ex As Exception
                str = "Not Provided"
            End Try
        End If

        theRow("OFName") = str

        str = ""
        str = tempPreview(50)
        If str = "" Then
            Try
                str = wProperty.OwnerAddress.LastName

            Catch ex As Exception
                str = "Not Provided"
            End Try
        End If

        theRow("OLName") = str

        str = ""
        str = tempPreview(51)
        If str = "" Then
            Try
                str = wProperty.OwnerAddress.AddressLine1

            Catch ex As Exception
                str = "Not Provided"
            End Try
        End If

        theRow("OAddressLine1") = str

        str = ""
        str = tempPreview(52)
        If str = "" Then
            Try
                str = wProperty.OwnerAddress.AddressLine2

            Catch ex As Exception
                str = "Not Provided"
            End Try
        End If

        theRow("OAddressLine2") = str

        str = ""
        str = tempPreview(53)
        If str = "" Then

            Try
                str = BELMETEC.CALMEVIO.BELMETEC.StreetSuffix.getStreetSuffix(wProperty.OwnerAddress.StreetSuffixID).StreetSuffix

            Catch ex As Exception
                str = "Not Provided"
            End Try
        Else
            Try
                ' An owner street suffix override is an ID, resolved the same way as the property
                ' address suffix.
                str = BELMETEC.CALMEVIO.BELMETEC.StreetSuffix.getStreetSuffix(CInt(str)).StreetSuffix

            Catch ex As Exception
                str = "Not Provided"
            End Try
        End If

        theRow("OStreetSuffix") = str

        str = ""
        str = tempPreview(57)
        If str = "" Then
            Try
                str = wProperty.OwnerAddress.City

            Catch ex As Exception
                str = "Not Provided"
            End Try
        End If

        theRow("OCity") = str

        str = ""
        str = tempPreview(55)
        If str = "" Then
            Try
                str = BELMETEC.CALMEVIO.BELMETEC.State.getState(wProperty.OwnerAddress.StateID).State

            Catch ex As Exception
                str = "Not Provided"
            End Try
        Else
            Try
                str = BELMETEC.CALMEVIO.BELMETEC.State.getState(CInt(str)).State

            Catch ex As Exception
                str = "Not Provided"
            End Try
        End If

        theRow("OState") = str

        str = ""
        str = tempPreview(56)
        If str = "" Then
            Try
                str = wProperty.OwnerAddress.Zip

            Catch ex As Exception
                str = "Not Provided"
            End Try
        End If

        theRow("OZip") = str

        str = ""
        str = tempPreview(58)
        If str = "" Then
            Try
                str = wProperty.OwnerAddress.AddressPhone

            Catch ex As Exception
                str = "Not Provided"
            End Try
        End If

        theRow("OPhone") = str

        str = ""
        str = tempPreview(60)
        If str = "" Then
            Try
                ' CareOf exists only on the owner side, with no matching property-address column.
                str = wProperty.OwnerAddress.CareOf

            Catch ex As Exception
                str = "Not Provided"
            End Try
        End If

        theRow("CareOf") = str

        str = ""
        str = tempPreview(54)
        If str = "" Then
            Try
                ' The owner county uses the owner's own CountyID, independent of the property
                ' address county.
                str = BELMETEC.CALMEVIO.BELMETEC.County.getCounty(wProperty.OwnerAddress.CountyID).County
            Catch ex As Exception
                str = "Not Provided"
            End Try
        Else
            Try
                str = BELMETEC.CALMEVIO.BELMETEC.County.getCounty(CInt(str)).County

            Catch ex As Exception
                str = "Not Provided"
            End Try
        End If

        theRow("OCounty") = str

        str = ""
        str = tempPreview(8)
        If str = "" Then
            Try
                ' YearOfConstruction takes key 8. The depreciation wording near the end also reads
                ' this property directly, outside any Try.
                str = wProperty.YearOfConstruction

            Catch ex As Exception
                str = "Not Provided"
            End Try
        End If

        theRow("YearOfConstruction") = str
        str = ""
        str = tempPreview(13)
        If str = "" Then
            Try
                ' This fills FloodElevation from the floor elevation with the same key 13 used for
                ' LowestFloorElevation.
                str = wProperty.FloorElevation

            Catch ex As Exception
                str = "Not Provided"
            End Try
        End If

        theRow("FloodElevation") = str

        str = ""
        str = tempPreview(30)
        If str = "" Then
            Try
                ' The FIRM panel fields use keys 30 (panel number), 33 (suffix) and 31 (panel
                ' date).
                str = wProperty.NFIPInfo.FirmPanelNumber

            Catch ex As Exception
                str = "Not Provided"
            End Try
        End If

        theRow("FirmPanel") = str

        str = ""
        str = tempPreview(33)
        If str = "" Then
            Try
                str = wProperty.NFIPInfo.Suffix

            Catch ex As Exception
                str = "Not Provided"
            End Try
        End If

        theRow("Suffix") = str

        str = ""
        str = tempPreview(31)
        If str = "" Then
            Try
                ' The panel date is converted to text by the assignment, so its format follows the
                ' current culture.
                str = wProperty.NFIPInfo.FirmPanelDate

            Catch ex As Exception
                str = "Not Provided"
            End Try
        End If

        theRow("DateOfFirmPanel") = str

        str = ""
        str = tempPreview(29)
        If str = "" Then
            Try
                ' The FIRM zone ID is resolved to its name. An override on key 29 is treated as a
                ' zone ID.
                str = BELMETEC.CALMEVIO.BELMETEC.FirmZoneDB.getFirmZone(wProperty.NFIPInfo.FirmZoneID).FirmZone

            Catch ex As Exception
                str = "Not Provided"
            End Try
        Else
            Try
                str = BELMETEC.CALMEVIO.BELMETEC.FirmZoneDB.getFirmZone(CInt(str)).FirmZone

            Catch ex As Exception
                str = "Not Provided"
            End Try
        End If

        theRow("FirmZone") = str

        str = ""
        str = tempPreview(32)
        If str = "" Then
            Try
                ' Base flood elevation takes key 32 and is copied as text, without a lookup.
                str = wProperty.NFIPInfo.BaseFloodElevation

            Catch ex As Exception
                str = "Not Provided"
            End Try
        End If

        theRow("BFE") = str

        str = ""
        str = tempPreview(28)
        If str = "" Then
            Try
                ' The floodway type is resolved from FloodWayID. An override on key 28 is treated
                ' as a floodway type ID.
                str = BELMETEC.CALMEVIO.BELMETEC.FloodWayTypeDB.getFloodWayType(wProperty.NFIPInfo.FloodWayID).FloodWay

            Catch ex As Exception
                str = "Not Provided"
            End Try
        Else
            Try
                str = BELMETEC.CALMEVIO.BELMETEC.FloodWayTypeDB.getFloodWayType(CInt(str)).FloodWay

            Catch ex As Exception
                str = "Not Provided"
            End Try
        End If

        theRow("RegFloodway") = str

        Try
            ' TotalSqFt is written here and again later, from the same source, just before the
            ' cost calculations read it.
            theRow("TotalSqFt") = wProperty.TheSquareFoot.TotalSquareFoot
        Catch ex As Exception
            ' A blank square footage here makes the base cost blank too.
            theRow("TotalSqFt") = ""
        End Try

        'StructureSpecifics

        If theRow("StructureType") = "Residential" Then
            str = ""
            str = tempPreview(1)
            If str = "" Then
                Try
                    ' Only residential structures look up a residence type, from ResidenceTypeID
                    ' or an override on key 1.
                    str = BELMETEC.CALMEVIO.BELMETEC.ResidenceType.getResidenceTypeInfo(wProperty.ResidenceTypeID).ResidenceType

                Catch ex As Exception
                    str = "Not Provided"
                End Try
            Else
                Try
                    str = BELMETEC.CALMEVIO.BELMETEC.ResidenceType.getResidenceTypeInfo(CInt(str)).ResidenceType

                Catch ex As Exception
                    str = "Not Provided"
                End Try
            End If

            theRow("Type") = str
        Else
            theRow("Type") = "N/A"
        End If


        If theRow("StructureType") = "Residential" Then
            str = ""
            str = tempPreview(36)
            If str = "" Then
                Try
                    ' Residential details come from TheAdjustments. Override keys run 36
                    ' Foundation, 37 Roofing, 38 Superstructure, 42 Exterior finish, 39 HVAC and
                    ' 43 Story.
                    str = BELMETEC.CALMEVIO.BELMETEC.FoundationDB.GetFoundationType(wProperty.TheAdjustments.FoundationID).FoundationType

                Catch ex As Exception
                    str = "Not Provided"
                End Try
            Else
                ' This branch is outside a Try, so a non-numeric override or a failed lookup
                ' propagates to the caller.
                str = BELMETEC.CALMEVIO.BELMETEC.FoundationDB.GetFoundationType(CInt(str)).FoundationType
            End If

            theRow("Foundation") = str
        Else
            theRow("Foundation") = "N/A"
        End If


        If theRow("StructureType") = "Residential" Then
            str = ""
            str = tempPreview(37)
            If str = "" Then
                Try
                    str = BELMETEC.CALMEVIO.BELMETEC.RoofingDB.GetRoofingType(wProperty.TheAdjustments.RoofingID).RoofingType

                Catch ex As Exception
                    str = "Not Provided"
                End Try
            Else
                ' As with Foundation, the override path here has no Try, so a bad override ID ends
                ' the whole method with an exception.
                str = BELMETEC.CALMEVIO.BELMETEC.RoofingDB.GetRoofingType(CInt(str)).RoofingType
            End If

            theRow("RoofCovering") = str
        Else
            theRow("RoofCovering") = "N/A"
        End If


        If theRow("StructureType") = "Residential" Then
            str = ""
            str = tempPreview(38)
            If str = "" Then
                Try
                    str = BELMETEC.CALMEVIO.BELMETEC.SuperStructureDB.GetSuperstructureType(wProperty.TheAdjustments.SuperstructureID).SuperStructureType

                Catch ex As Exception
                    str = "Not Provided"
                End Try
            Else
                ' The superstructure override is also resolved outside a Try.
                str = BELMETEC.CALMEVIO.BELMETEC.SuperStructureDB.GetSuperstructureType(CInt(str)).SuperStructureType
            End If

            theRow("Superstructure") = str
        Else
            theRow("Superstructure") = "N/A"
        End If


        If theRow("StructureType") = "Residential" Then
            str = ""
            str = tempPreview(42)
            If str = "" Then
                Try
                    str = BELMETEC.CALMEVIO.BELMETEC.ExteriorFinishDB.GetExteriorFinishType(wProperty.TheAdjustments.ExteriorFinishID).ExteriorFinishType

                Catch ex As Exception
                    str = "Not Provided"
                End Try
            Else
                ' The exterior finish override is likewise resolved outside a Try.
                str = BELMETEC.CALMEVIO.BELMETEC.ExteriorFinishDB.GetExteriorFinishType(CInt(str)).ExteriorFinishType
            End If

            theRow("ExteriorFinish") = str
        Else
            theRow("ExteriorFinish") = "N/A"
        End If

        If theRow("StructureType") = "Residential" Then
            str = ""
            str = tempPreview(39)
            If str = "" Then
                Try
                    str = BELMETEC.CALMEVIO.BELMETEC.HVACDB.GetHVACType(wProperty.TheAdjustments.HVACID).HVACType

                Catch ex As Exception
                    str = "Not Provided"
                End Try
            Else
                ' The HVAC override is resolved outside a Try as well.
                str = BELMETEC.CALMEVIO.BELMETEC.HVACDB.GetHVACType(CInt(str)).HVACType
            End If

            theRow("HVAC") = str
        Else
            theRow("HVAC") = "N/A"
        End If


        If theRow("StructureType") = "Residential" Then
            str = ""
            str = tempPreview(43)
            If str = "" Then
                Try
                    str = BELMETEC.CALMEVIO.BELMETEC.StoryDB.GetStoryType(wProperty.TheAdjustments.StoryID).StoryType

                Catch ex As Exception
                    str = "Not Provided"
                End Try
            Else
                ' The story override is resolved outside a Try, like the other residential
                ' overrides.
                str = BELMETEC.CALMEVIO.BELMETEC.StoryDB.GetStoryType(CInt(str)).StoryType
            End If

            theRow("Story") = str
        Else
            theRow("Story") = "N/A"
        End If


        If theRow("StructureType") = "NonResidential" Then
            str = ""
            str = tempPreview(2)
            If str = "" Then
                Try
                    ' Non-residential stories come from wProperty.StoriesID with override key 2,
                    ' not from TheAdjustments.
                    str = BELMETEC.CALMEVIO.BELMETEC.StoriesDB.getStories(wProperty.StoriesID).StoriesType

                Catch ex As Exception
                    str = "Not Provided"
                End Try
            Else
                str = BELMETEC.CALMEVIO.BELMETEC.StoriesDB.getStories(CInt(str)).StoriesType
            End If

            theRow("Stories") = str
        Else
            theRow("Stories") = "N/A"
        End If

        If theRow("StructureType") = "NonResidential" Then
            str = ""
            str = tempPreview(3)
            If str = "" Then
                Try
                    ' Structure use takes key 3 and applies only to non-residential structures.
                    str = BELMETEC.CALMEVIO.BELMETEC.StructureUse.getStructureUseByID(wProperty.StructureUseID).StructureUseType

                Catch ex As Exception
                    str = "Not Provided"
                End Try
            Else
                str = BELMETEC.CALMEVIO.BELMETEC.StructureUse.getStructureUseByID(CInt(str)).StructureUseType
            End If

            theRow("StructureUse") = str
        Else
            theRow("StructureUse") = "N/A"
        End If


        If theRow("StructureType") = "NonResidential" Then
            str = ""
            str = tempPreview(40)
            If str = "" Then
                Try
                    ' Sprinkler (key 40) and Conveyance (key 41) read TheAdjustments. Their
                    ' override paths also have no Try.
                    str = BELMETEC.CALMEVIO.BELMETEC.SprinklerDB.getSprinkler(wProperty.TheAdjustments.SprinklerID).SprinklerType

                Catch ex As Exception
                    str = "Not Provided"
                End Try
            Else
                str = BELMETEC.CALMEVIO.BELMETEC.SprinklerDB.getSprinkler(CInt(str)).SprinklerType
            End If

            theRow("Sprinkler") = str
        Else
            theRow("Sprinkler") = "N/A"
        End If
        ' "Select One" is the unselected list entry, so it is exported as N/A.
        If theRow("Sprinkler") = "Select One" Then
            theRow("Sprinkler") = "N/A"
        End If


        If theRow("StructureType") = "NonResidential" Then
            str = ""

            str = tempPreview(41)
            If str = "" Then
                Try
                    str = BELMETEC.CALMEVIO.BELMETEC.ConveyanceDB.getConveyance(wProperty.TheAdjustments.ConveyanceID).ConveyanceType

                Catch ex As Exception
                    str = "Not Provided"
                End Try
            Else
                str = BELMETEC.CALMEVIO.BELMETEC.ConveyanceDB.getConveyance(CInt(str)).ConveyanceType
            End If

            theRow("Conveyance") = str
        Else
            theRow("Conveyance") = "N/A"
        End If

        ' The Select One rule from Sprinkler applies here too. It runs after both branches, so an
        ' override that resolves to that text is also cleared.
        If theRow("Conveyance") = "Select One" Then
            theRow("Conveyance") = "N/A"
        End If

        ' Quality (key 4) and ResidenceInfo (key 14) are filled for every structure type, outside
        ' the Residential and NonResidential branches.
        str = ""
        str = tempPreview(4)
        If str = "" Then
            Try
                str = BELMETEC.CALMEVIO.BELMETEC.Quality.getQuality(wProperty.QualityID).Quality

            Catch ex As Exception
                str = "Not Provided"
            End Try
        Else
            Try
                str = BELMETEC.CALMEVIO.BELMETEC.Quality.getQuality(CInt(str)).Quality

            Catch ex As Exception
                str = "Not Provided"
            End Try
        End If

        theRow("Quality") = str

        str = ""
        str = tempPreview(14)
        If str = "" Then
            Try
                str = wProperty.ResidenceInformation

            Catch ex As Exception
                str = "Not Provided"
            End Try
        End If

        theRow("ResidenceInfo") = str
        'Assessment Page
        Try
            ' The assessment-page fields come straight from theAssessment and have no override
            ' keys. Only the cause of damage needs a lookup, from DamageTypeID.
            theRow("CauseOfDamage") = BELMETEC.CALMEVIO.BELMETEC.DamageType.getDamageType(theAssessment.DamageTypeID).DamageType
        Catch ex As Exception
            theRow("CauseOfDamage") = "Not Provided"
        End Try

        Try
            theRow("DateOfDamage") = theAssessment.DateOfDamage
        Catch ex As Exception
            theRow("DateOfDamage") = "Not Provided"
        End Try

        Try
            ' The flood duration and its unit go into separate columns and are not combined.
            theRow("DurationOfFlood") = theAssessment.DurationOfFlood
        Catch ex As Exception
            theRow("DurationOfFlood") = "Not Provided"
        End Try

        Try
            theRow("DurationOfFloodMeasure") = theAssessment.UnitMeasureOfTime
        Catch ex As Exception
            theRow("DurationOfFloodMeasure") = "Not Provided"
        End Try


        Try
            ' Replaces the FloodElevation value filled from the floor elevation earlier, so the
            ' row keeps the assessment's flood depth.
            theRow("FloodElevation") = theAssessment.DepthOfFlood
        Catch ex As Exception
            theRow("FloodElevation") = "Not Provided"
        End Try

        Try
            ' Depth above floor is copied as is. It does not depend on the FloodElevation value
            ' written just above.
            theRow("DepthAboveFloor") = theAssessment.DepthOfFloodAboveFloor
        Catch ex As Exception
            theRow("DepthAboveFloor") = "Not Provided"
        End Try

        Try
            theRow("OtherCause") = theAssessment.OtherDamage
        Catch ex As Exception
            theRow("OtherCause") = "Not Provided"
        End Try

        Dim wInspector As New BELMETEC.CALMEVIO.BELMETEC.Inspector

        ' The inspector is found by assessment ID. If the result is Nothing, both the name and the
        ' phone columns become "Not Provided".
        wInspector = BELMETEC.CALMEVIO.BELMETEC.Inspector.getInspector_AssessmentID(theAssessment.AssessmentID)

        Try
            theRow("InspectorName") = wInspector.InspectorName
        Catch ex As Exception
            theRow("InspectorName") = "Not Provided"
        End Try
        Try
            ' The inspection date is the assessment date, not a value from the inspector record.
            theRow("InspectionDate") = theAssessment.DateOfAssessment
        Catch ex As Exception
            theRow("InspectionDate") = "Not Provided"
        End Try
        Try
            theRow("InspectorPhone") = wInspector.InspectorPhoneNumber
        Catch ex As Exception
            theRow("InspectorPhone") = "Not Provided"
        End Try

        Try
            ' CommunityInfo copies the assessment's CommunityUse text.
            theRow("CommunityInfo") = theAssessment.CommunityUse
        Catch ex As Exception
            theRow("CommunityInfo") = "Not Provided"
        End Try
        Try
            ' Refreshed from the same source before BaseCost and RplcCostPerSqFt parse it.
            theRow("TotalSqFt") = wProperty.TheSquareFoot.TotalSquareFoot
        Catch ex As Exception
            theRow("TotalSqFt") = ""
        End Try

        Try
            ' The C format follows the current culture. The later parsing strips only "$", so
            ' these round trips rely on a culture that writes currency with a dollar sign.
            theRow("CostPerSqFt") = String.Format("{0:C}", theAssessment.BaseCostPerSF)
        Catch ex As Exception
            theRow("CostPerSqFt") = ""
        End Try
        Try
            ' GeographicAdjustment holds the raw multiplier. It scales both BaseCost and the
            ' refinements total.
            theRow("GeographicAdjustment") = theAssessment.LocalMultiplier
        Catch ex As Exception
            theRow("GeographicAdjustment") = ""
        End Try

        ' Normalizes a blank multiplier to "", so the check before scaling refinements treats it
        ' as absent.
        If theRow("GeographicAdjustment").ToString.Trim.Length < 1 Then
            theRow("GeographicAdjustment") = ""
        End If

        Try
            ' BaseCost = TotalSqFt × BaseCostPerSF × LocalMultiplier. For example, 1,500 × $100 ×
            ' 1.1 gives $165,000. A blank TotalSqFt makes CDbl throw, so BaseCost becomes "".
            theRow("BaseCost") = String.Format("{0:C}", (CDbl(theRow("TotalSqFt")) * theAssessment.BaseCostPerSF * theAssessment.LocalMultiplier()))
        Catch ex As Exception
            theRow("BaseCost") = ""
        End Try

        Dim theRefinements As New ArrayList
        ' Each refinement fills one numbered group of Adjustment columns, in the order this call
        ' returns them.
        theRefinements = BELMETEC.CALMEVIO.BELMETEC.Refinement.getRefinements_AssessmentID(theAssessment.AssessmentID)
        Dim counter2 As Integer = 1
        ' totalRefine adds the listed refinements, three additional adjustments and two lump sums,
        ' and is then scaled by the geographic multiplier.
        Dim totalRefine As Double = 0

        For Each afinement As BELMETEC.CALMEVIO.BELMETEC.Refinement In theRefinements
            ' Columns are numbered from 1 per refinement. The table must define Adjustment{n}
            ' columns for every refinement returned, or the indexer throws.
            theRow("Adjustment" & counter2 & "Name") = afinement.Refinement
            theRow("Adjustment" & counter2 & "Qty") = afinement.Quantity
            theRow("Adjustment" & counter2 & "Unit") = afinement.Units
            theRow("Adjustment" & counter2 & "UnitCost") = String.Format("{0:C}", afinement.UnitCost)
            ' ItemCost = Quantity × UnitCost. For example, 3 × $20.00 gives $60.00.
            theRow("Adjustment" & counter2 & "ItemCost") = String.Format("{0:C}", afinement.Quantity * afinement.UnitCost)
            ' Each item cost is formatted as currency and then parsed back after stripping "$".
            ' The running total therefore adds values already rounded to cents. For example, 10 ×
            ' $4.50 adds 45.
            totalRefine += CDbl(theRow("Adjustment" & counter2 & "ItemCost").replace("$", ""))
            counter2 = counter2 + 1
        Next

        ' The three additional-adjustment slots and two lump sums are always written, even when
        ' empty, and their costs are always added. These reads sit outside any Try, so a
        ' TheAdditionalAdjustments of Nothing ends the method with an exception.
        theRow("AddAdj1Name") = theAssessment.TheAdditionalAdjustments.AddRefine1Name
        theRow("AddAdj1Qty") = theAssessment.TheAdditionalAdjustments.AddRefine1Qty
        theRow("AddAdj1UnitCost") = String.Format("{0:C}", theAssessment.TheAdditionalAdjustments.AddRefine1UnitCost)
        ' For example, 2 × $150.00 gives $300.00, and that parsed value is added to totalRefine.
        theRow("AddAdj1ItemCost") = String.Format("{0:C}", theAssessment.TheAdditionalAdjustments.AddRefine1Qty * theAssessment.TheAdditionalAdjustments.AddRefine1UnitCost)
        totalRefine += CDbl(theRow("AddAdj1ItemCost").Replace("$", ""))

        theRow("AddAdj2Name") = theAssessment.TheAdditionalAdjustments.AddRefine2Name
        theRow("AddAdj2Qty") = theAssessment.TheAdditionalAdjustments.AddRefine2Qty
        theRow("AddAdj2UnitCost") = String.Format("{0:C}", theAssessment.TheAdditionalAdjustments.AddRefine2UnitCost)
        ' The second slot follows the same quantity-times-unit-cost rule.
        theRow("AddAdj2ItemCost") = String.Format("{0:C}", theAssessment.TheAdditionalAdjustments.AddRefine2Qty * theAssessment.TheAdditionalAdjustments.AddRefine2UnitCost)
        totalRefine += CDbl(theRow("AddAdj2ItemCost").Replace("$", ""))

        theRow("AddAdj3Name") = theAssessment.TheAdditionalAdjustments.AddRefine3Name
        theRow("AddAdj3Qty") = theAssessment.TheAdditionalAdjustments.AddRefine3Qty
        theRow("AddAdj3UnitCost") = String.Format("{0:C}", theAssessment.TheAdditionalAdjustments.AddRefine3UnitCost)
        ' The third slot also uses quantity times unit cost.
        theRow("AddAdj3ItemCost") = String.Format("{0:C}", theAssessment.TheAdditionalAdjustments.AddRefine3Qty * theAssessment.TheAdditionalAdjustments.AddRefine3UnitCost)
        totalRefine += CDbl(theRow("AddAdj3ItemCost").Replace("$", ""))

        theRow("LumpSum1Name") = theAssessment.TheAdditionalAdjustments.LumpSumRefine1Name
        theRow("LumpSum1Cost") = String.Format("{0:C}", theAssessment.TheAdditionalAdjustments.LumpSumRefine1Value)
        ' A lump sum has no quantity, so its value is added as is. For example, a $500.00 lump sum
        ' adds 500.
        totalRefine += CDbl(theRow("LumpSum1Cost").Replace("$", ""))

        theRow("LumpSum2Name") = theAssessment.TheAdditionalAdjustments.LumpSumRefine2Name
        theRow("LumpSum2Cost") = String.Format("{0:C}", theAssessment.TheAdditionalAdjustments.LumpSumRefine2Value)
        totalRefine += CDbl(theRow("LumpSum2Cost").Replace("$", ""))

        If theRow("GeographicAdjustment") <> "" Then
            ' Refinements get the same geographic multiplier as the base cost. For example,
            ' $10,000 of refinements at 1.1 becomes $11,000. A blank multiplier leaves the total
            ' unscaled.
            totalRefine = totalRefine * CDbl(theRow("GeographicAdjustment"))
        End If

        ' The refinements total already includes the geographic scaling when GeographicAdjustment
        ' was not blank.
        theRow("TotalRefinements") = String.Format("{0:C}", totalRefine)
        ' A blank BaseCost (no square footage) counts as $0, so the total is the refinements alone.
        theRow("TotalReplacementCost") = String.Format("{0:C}", totalRefine + If(theRow("BaseCost") = "", 0, CDbl(theRow("BaseCost").Replace("$", ""))))
        ' Replacement cost per square foot. For example, $165,000 / 1,500 gives $110.00. With
        ' Double division, a square footage of 0 gives Infinity or NaN rather than an exception;
        ' a blank square footage leaves it "".
        Try
            theRow("RplcCostPerSqFt") = String.Format("{0:C}", CDbl(theRow("TotalReplacementCost").replace("$", "")) / CDbl(theRow("TotalSqFt").Replace("$", "")))
        Catch ex As Exception
            theRow("RplcCostPerSqFt") = ""
        End Try

        ' TheDepreciation is read outside a Try here, so it must not be Nothing.
        theRow("ReferenceDoc") = theAssessment.TheDepreciation.ReferenceDocument
        theRow("ReferenceDate") = theAssessment.TheDepreciation.PublicationDate


        str = ""
        Dim str2 As String = "Percentage"
        ' A construction year longer than 2 characters counts as known. Without one, the age-based
        ' method (ID 1) is shown as Not Provided. IDs other than 0, 1 and 2 leave the column
        ' empty.
        If wProperty.YearOfConstruction.Length > 2 Then
            ' The method is chosen from DepreciationValueID. For example, ID 1 with a four-digit
            ' year shows "Based on age of structure".
            Select Case theAssessment.TheDepreciation.DepreciationValueID

                Case 0
                    str = "Not Provided"
                Case 1
                    str = "Based on age of structure"
                Case 2
                    str = "Other"
            End Select
        Else
            ' With no usable construction year, an age-based ID cannot be described, so IDs 0 and
            ' 1 both show "Not Provided".
            Select Case theAssessment.TheDepreciation.DepreciationValueID

                Case 0
                    str = "Not Provided"
                Case 1
                    str = "Not Provided"
                Case 2
                    str = "Other"
            End Select
        End If

        Try
            ' DepreciationValue is the remaining fraction of value, and the percent shown is its
            ' distance from 100. For example, 0.75 shows as 25 % and 1.2 shows as 20 %.
            str2 = Math.Abs((theAssessment.TheDepreciation.DepreciationValue * 100) - 100) & " %"
        Catch exe As Exception
            str2 = "Not Provided"
        End Try

        ' str and str2 are written as separate columns, the method text and the percent.
        theRow("DepreciationDetermination") = str
        theRow("DepreciationPercent") = str2

        ' Adjustment columns are filled by structure type, and any other type gets neither set.
        If theRow("StructureType") = "Residential" Then
            ' Both handlers receive the row being built and fill their adjustment columns in
            ' place. They run only after the cost and depreciation columns are set.
            handleAdjustments(theRow, wProperty)
        ElseIf theRow("StructureType") = "NonResidential" Then
            handleAdjustmentsNon(theRow, wProperty)
        End If

        ' theDamages is assigned here, not declared, so this replaces state held outside the
        ' method on each call. It supplies the percent damaged for each item.
        theDamages = BELMETEC.CALMEVIO.BELMETEC.DamageItem.getDamageItems_AssessmentID(theAssessment.AssessmentID)
        ' counter numbers the Damage{n} columns and continues across items within one pass.
        Dim counter As Integer = 1
        Dim TotalDamageValue As Double = 0

        ' Repeats until the damage breakdown percentages, rounded to 2 places, sum to exactly 100.
        ' recalculate, checkTotal and workingDamageItems are class fields shared with
        ' checkRoundingPercent, so this method depends on their state when it is entered. If there
        ' are no damage items, the loop exits at once with a total of 0.
        While recalculate = True
            ' Both totals are reset at the start of each pass, so a repeated pass does not add to
            ' the last one.
            checkTotal = 0
            TotalDamageValue = 0
            If theDamages.Count = 0 Then Exit While
            ' An exception inside the pass is swallowed. The sums stop where it occurred, and the
            ' rounding check below decides whether another pass runs.
            Try


                ' workingDamageItems supplies the names and breakdown multipliers, while
                ' theDamages supplies the percent damaged. The two lists are linked only by the
                ' Damage name.
                For Each temitem As BELMETEC.CALMEVIO.BELMETEC.DamageItem In workingDamageItems
                    Dim tempItem As New BELMETEC.CALMEVIO.BELMETEC.DamageItem
                    ' Matches by Damage name to find the percent damaged. If no name matches,
                    ' tempItem is left as the last item in theDamages.
                    For Each tempDamage As BELMETEC.CALMEVIO.BELMETEC.DamageItem In theDamages
                        tempItem = tempDamage
                        If tempDamage.Damage = temitem.Damage Then Exit For
                    Next
                    theRow("Damage" & counter & "Name") = temitem.Damage
                    theRow("Damage" & counter & "Percent") = tempItem.percentDamaged
                    ' The displayed breakdown is rounded to one decimal, for example 12.46 shows
                    ' as 12.5. The rounded figure is also used for the item cost.
                    theRow("Damage" & counter & "Breakdown") = Math.Round(temitem.PercentMultiplier, 1)

                    ' Sums the unrounded multipliers. Only the total is rounded, when it is
                    ' checked against 100.
                    checkTotal += temitem.PercentMultiplier

                    ' Turns the rounded breakdown into a fraction, for example 12.5 becomes 0.125.
                    Dim percentBreakDown As Double = Math.Round(temitem.PercentMultiplier, 1) / 100


                    ' ItemCost = TotalReplacementCost × rounded breakdown / 100. For example,
                    ' $200,000 with a 12.5 breakdown gives $25,000. Value = ItemCost ×
                    ' percentDamaged / 100, so 40 % damaged gives $10,000.
                    theRow("Damage" & counter & "ItemCost") = String.Format("{0:C}", CDbl(theRow("TotalReplacementCost").Replace("$", "") * percentBreakDown))
                    ' percentDamaged is a 0–100 value turned into a fraction, for example 40
                    ' becomes 0.4.
                    Dim percent As Double = tempItem.percentDamaged / 100
                    theRow("Damage" & counter & "Value") = String.Format("{0:C}", CDbl(theRow("Damage" & counter & "ItemCost").Replace("$", "")) * percent)

                    ' The total adds each item's cent-rounded Value text after parsing it back, so
                    ' it matches the displayed values.
                    TotalDamageValue += CDbl(theRow("Damage" & counter & "Value").Replace("$", ""))

                    counter = counter + 1
                Next
            Catch ex As Exception
            End Try
            ' For example, multipliers summing to 99.996 round to 100.00 and end the loop, while
            ' 99.9 starts another pass.
            If Math.Round(checkTotal, 2) <> 100 Then
                checkTotal = 0
                ' Resetting counter makes the next pass overwrite the same Damage1..n columns
                ' instead of adding new ones after them.
                counter = 1


                ' The loop ends only if this call changes workingDamageItems or the multipliers,
                ' because each pass reads nothing else that varies.
                checkRoundingPercent()

            Else
                recalculate = False
                ' The settled damage total, formatted as currency, is stored as statement text
                ' keyed by this AssessmentID.
                theUpdates.Add("Update tblAssessmentPreview Set ComputedDamage = '" & String.Format("{0:C}", TotalDamageValue) & "' Where AssessmentId = '" & theAssessment.AssessmentID & "';")

            End If
        End While
        ' Resets the shared state so the next call to this method starts a fresh damage loop.
        recalculate = True
        workingDamageItems.Clear()
        ' These values come from the stored assessment preview and are not recomputed from the
        ' damage loop above. The verdict below is driven by PercentDamaged.
        theRow("ComputedActualCashValue") = theass.ComputedValue
        ' Unlike the neighbouring columns, this is the total from the damage loop above, not a
        ' stored preview value.
        theRow("TotalEstimatedDamages") = String.Format("{0:C}", TotalDamageValue)
        theRow("ValueOfBuilding") = theass.ValueDetermination
        theRow("CostOfRepair") = theass.CostDetermination
        theRow("PercentDamaged") = theass.PercentDamaged

        Try
            ' The pre-existing improvements value is shown as a percent by appending " %". For
            ' example, 15 shows as "15 %".
            theRow("PreExistingImprovements") = (theAssessment.TheOutputSummary.PreExistingImprovements & " %")
            ' An empty PreExistingImprovements value leaves just " %", which is cleared.
            If theRow("PreExistingImprovements").ToString = " %" Then
                theRow("PreExistingImprovements") = ""
            End If
        Catch ex As Exception
            theRow("PreExistingImprovements") = ""

        End Try

        theRow("Appraisal") = theass.AppraisalValue
        ' The tax assessment is formatted as currency, while the factor beside it is copied
        ' unformatted.
        theRow("TaxAssessment") = String.Format("{0:C}", theAssessment.TheOutputSummary.TaxAssessment)

        theRow("TaxFactor") = theAssessment.TheOutputSummary.FactorAdjustment
        theRow("TaxValue") = theass.TaxValue
        theRow("ContractorValue") = theass.ContractorValue
        theRow("CommunityValue") = theass.CommunityValue


        ' PD is the percent damaged as a number, used only to choose the damage message.
        Dim PD As Double = 0

        If theRow("StructureType") = "Residential" Then
            Try
                ' Strips "%" and converts implicitly. If conversion fails, PD stays 0 and the
                ' verdict becomes No Physical Damage.
                PD = theRow("PercentDamaged").replace("%", "")
            Catch ex As Exception
            End Try
            ' Residential threshold is 50. For example, 49.9 gives Not Substantially Damaged, and
            ' 50 or more gives the substantially damaged message.
            If PD = 0 Or PD = 0 Then
                theRow("DamageMessage") = "No Physical Damage"
            ElseIf PD < 50 Then
                theRow("DamageMessage") = "Not Substantially Damaged"
            Else
                theRow("DamageMessage") = "Substantially Damaged, Required to meet Current Community/State Floodplain Management Requirements"
            End If
        ElseIf theRow("StructureType") = "NonResidential" Then
            Try
                PD = theRow("PercentDamaged").replace("%", "")
            Catch ex As Exception
            End Try
            ' Non-residential uses a middle band. For example, 35 gives Not Substantially Damaged,
            ' 45 gives Possibly Substantially Damaged, and 60 or more gives the substantially
            ' damaged message.
            If PD = 0 Or PD = 0 Then
                theRow("DamageMessage") = "No Physical Damage"
            ElseIf PD < 40 Then
                theRow("DamageMessage") = "Not Substantially Damaged"
            ElseIf PD >= 40 And PD < 60 Then
                theRow("DamageMessage") = "Possibly Substantially Damaged"
            Else
                theRow("DamageMessage") = "Substantially Damaged, Required to meet Current Community/State Floodplain Management Requirements"
            End If

        End If

        ' This copied value is parsed as a number at the end to fill percentageForFilter.
        theRow("RepairReconstruction") = theAssessment.RepairRecon

        Dim wCustomFields As New BELMETEC.CALMEVIO.BELMETEC.CustomFieldCollection
        ' Custom fields are fetched per assessment, and each one fills the column named after it.
        wCustomFields = BELMETEC.CALMEVIO.BELMETEC.CustomField.GetCustomFieldForAssessment(theAssessment.AssessmentID)

        For Each wCustomField As BELMETEC.CALMEVIO.BELMETEC.CustomField In wCustomFields
            ' The column name is the custom field's own name. The table must contain a column with
            ' that name, or the indexer throws.
            theRow(wCustomField.CustomField) = wCustomField.theValue
        Next

        Dim counter3 As Integer = 1
        Dim tempPhotoOps As New BELMETEC.CALMEVIO.BELMETEC.PhotoOperationCollection
        ' Attachments are fetched per assessment and numbered in the order returned.
        tempPhotoOps = BELMETEC.CALMEVIO.BELMETEC.PhotoOperation.getAttachments(theAssessment.AssessmentID)

        Dim PhotoPath As String
        Dim PhotoName As String
        Dim tempint As Integer

        For Each tempPhotoOp As BELMETEC.CALMEVIO.BELMETEC.PhotoOperation In tempPhotoOps
            PhotoPath = tempPhotoOp.Path
            ' If the path has no backslash, LastIndexOf returns -1 and Substring(0) keeps the
            ' whole path as the name.
            tempint = PhotoPath.LastIndexOf("\")
            ' For example, the path "dir\house.jpg" gives the name "house.jpg".
            PhotoName = PhotoPath.Substring(tempint + 1)

            ' Attachment columns are numbered from 1. The table needs
            ' AttachmentName/Path/Description{n} for every attachment.
            theRow("AttachmentName" & counter3) = PhotoName
            theRow("AttachmentPath" & counter3) = tempPhotoOp.Path
            theRow("AttachmentDescription" & counter3) = tempPhotoOp.Description

            counter3 = counter3 + 1
        Next

        theRow("AssessmentID") = theAssessment.AssessmentID
        ' The two IDs are written last, after every lookup and calculation has succeeded.
        theRow("PropertyID") = wProperty.ThePropertyID
        ' RepairReconstruction must convert to a number once "%" is removed. Otherwise the
        ' exception leaves the method.
        theRow("percentageForFilter") = CDbl(theRow("RepairReconstruction").replace("%", ""))


        ' The returned row is detached from theData.Tables(0), and the caller adds it.
        Return theRow

    End Function
End Class
