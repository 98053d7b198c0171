Imports System
Imports System.Collections
Imports System.Data.SqlClient

Imports BELMETEC.CALMEVIO.BELMETEC

Imports Infragistics
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Shared
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Documents.Excel


Partial Public Class frmMasterQC
    Inherits System.Windows.Forms.Form

#Region "Functions - Load Property Into Output Row"

    ''' <summary>
    ''' Builds one output row for the given property and assessment and queues the recalculated
    ''' figures as SQL updates. A failure is thrown on to the caller, and the queued updates are
    ''' then not sent.
    ''' </summary>
    Public Function loadPropertyAndAssessment(ByVal wProperty As BELMETEC.CALMEVIO.BELMETEC.TheProperty, ByVal theAssessment As BELMETEC.CALMEVIO.BELMETEC.Assessment) As DataRow

        ' These summary values are captured before anything is recalculated. They serve as the
        ' comparison baseline for the cash value and as the inputs to GetPercentDamagedOther.
        Dim tblAssessmentPreview_ComputedCashValue As String = theAssessment.TheOutputSummary.ComputedActualCashValue
        ' The tax assessment, professional appraisal, contractor estimate and community estimate
        ' captured here are passed unchanged to GetPercentDamagedOther near the end. The row's
        ' TaxAssessment column and the method-2 tax value read theAssessment.TheOutputSummary
        ' again instead of these copies.
        Dim tblOutputSummary_taxAssessment As String = theAssessment.TheOutputSummary.TaxAssessment
        Dim tblOutputSummary_professionalAppraisal As String = theAssessment.TheOutputSummary.ProfessionalAppraisal
        Dim tblAssessmentPreview_ComputedDamages As String = theAssessment.TheOutputSummary.ComputedDamages
        Dim tblOutputSummary_ContractorEstimate As String = theAssessment.TheOutputSummary.ContractorEstimate
        Dim tblOutputSummary_communityEstimate As String = theAssessment.TheOutputSummary.CommunityEstimate
        ' ValueOfBuildingID works together with CostOFRepairsID. When both are 1,
        ' GetPercentDamaged is called with the row's own figures. Any other pair, for example 1
        ' and 2, sends the captured summary values through GetPercentDamagedOther. That same pair
        ' also decides which gpd_ field fills PercentDamaged and which percentage the database
        ' updates receive.
        Dim tblOutputSummary_ValueOfBuildingID As Integer = theAssessment.TheOutputSummary.ValueOfBuildingID
        Dim tblOutputSummary_CostOFRepairsID As Integer = theAssessment.TheOutputSummary.CostOFRepairsID

        ' These two loads run before the Try. If either throws, the exception goes straight to the
        ' caller and the Finally that empties workingDamageItems does not run. Both results are
        ' stored on wProperty, where the owner fields and TotalSqFt below read them.
        wProperty.OwnerAddress = BELMETEC.CALMEVIO.BELMETEC.OwnerAddress.getOwnerAddress_PropertyID(wProperty.ThePropertyID)
        ' The square footage is fetched by assessment ID with the "Assessment" tag. Its
        ' TotalSquareFoot becomes TotalSqFt, which drives both BaseCost and the replacement cost
        ' per square foot.
        wProperty.TheSquareFoot = BELMETEC.CALMEVIO.BELMETEC.SquareFoot.getSquareFootForAssessment(theAssessment.AssessmentID, "Assessment")

        Dim theAppraisalData As New BELMETEC.CALMEVIO.BELMETEC.AssessmentPreview
        ' This lookup replaces the object created on the line above. The appraisal data supplies
        ' the default Appraisal, TaxValue, ContractorValue and CommunityValue columns, and also
        ' ValueOfBuilding, CostOfRepair and PercentDamaged.
        theAppraisalData = BELMETEC.CALMEVIO.BELMETEC.AssessmentPreviewDB.getAssessmentPreview(theAssessment.AssessmentID)
        ' Starts as Nothing. Because any failure inside the Try is rethrown, a caller that
        ' receives a value always gets a row made by NewRow. This method never adds that row to
        ' theData's table.
        Dim thePropertyRow As DataRow = Nothing

        Try
            ' Overrides are keyed by PropertyFieldID. A duplicate ID makes Add throw before the
            ' row exists.
            Dim assesmentOverrideHash As New Hashtable
            ' A placeholder holding one empty string. It is replaced by the queued statements just
            ' before they are sent.
            Dim tosave As Object() = {""}
            ' Holds SQL statement text in the order it is queued. The ComputedDamage update comes
            ' first when the damage loop succeeds, then the cash value update when that value
            ' changed, then the three percent and repair updates.
            Dim arrayupdates As New ArrayList
            ' Single quotes are doubled so the ID can sit inside the quoted SQL literals built
            ' below.
            Dim safeAssessmentID As String = Replace(theAssessment.AssessmentID, "'", "''")

            Dim theItems As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideCollection
            ' Replaces the empty collection created above with the overrides stored for this
            ' assessment.
            theItems = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrides(theAssessment.AssessmentID)
            For Each arowOverride As BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride In theItems
                ' Each entry maps a PropertyFieldID to its override text. The lookups below use
                ' Integer literals such as 7 or 13, and a Hashtable matches keys with Equals. An
                ' override is therefore found only when the stored key is a boxed Integer with
                ' that value.
                assesmentOverrideHash.Add(arowOverride.PropertyFieldID, arowOverride.NewValue)
            Next

            ' The property's adjustments supply the foundation, roofing, superstructure, exterior
            ' finish, HVAC, story, sprinkler and conveyance IDs that are resolved to text further
            ' down.
            wProperty.TheAdjustments = BELMETEC.CALMEVIO.BELMETEC.Adjustments.getAllAdjustmentsByPropertyID(wProperty.ThePropertyID)

            Dim thisNFIPInfo As New BELMETEC.CALMEVIO.BELMETEC.NFIPInfo
            ' Replaces the new NFIPInfo with the stored one. If the lookup yields Nothing, each
            ' NFIP read below throws inside its own Try, and that column falls back to "Not
            ' Provided".
            thisNFIPInfo = BELMETEC.CALMEVIO.BELMETEC.NFIPInfo.getNFIPInfoByPropertyID(wProperty.ThePropertyID)
            wProperty.NFIPInfo = thisNFIPInfo

            ' One working variable serves every override-backed field. Each block sets it to ""
            ' and then straight to the override, so no value carries over from the previous field.
            Dim avalue As String = ""

            ' The row takes its columns from the form's first table. Every column name written
            ' below must exist there.
            thePropertyRow = theData.Tables(0).NewRow

            Try
                ' If this read fails the column holds "Not Provided", which matches neither
                ' "Residential" nor "NonResidential". Every residential and non-residential detail
                ' then becomes "N/A", neither adjustment handler runs, and the threshold blocks
                ' set no DamageMessage.
                thePropertyRow("StructureType") = wProperty.StructureType
            Catch ex As Exception
                thePropertyRow("StructureType") = "Not Provided"
            End Try

            ' Each field follows the same rule: a non-empty override wins, otherwise the property
            ' value is used. A missing key returns Nothing from the Hashtable, which compares
            ' equal to "". A failing property read gives "Not Provided".
            avalue = assesmentOverrideHash(7)
            If avalue = "" Then
                Try
                    avalue = wProperty.Subdivision
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            End If
            thePropertyRow("Subdivision") = avalue


            avalue = ""

            ' The override keys are fixed Integer literals, with 5 for Parcel and 6 for Lot. A
            ' PropertyFieldID stored under any other number never reaches its column.
            avalue = assesmentOverrideHash(5)

            If avalue = "" Then


                Try
                    avalue = wProperty.ParcelNumber
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            End If
            thePropertyRow("Parcel") = avalue

            avalue = ""
            avalue = assesmentOverrideHash(6)
            If avalue = "" Then
                Try
                    avalue = wProperty.LotNumber
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            End If
            thePropertyRow("Lot") = avalue

            avalue = ""
            ' Key 13 is read twice: here for LowestFloorElevation and again for FloodElevation.
            ' One override therefore changes both columns, unless DepthOfFlood later replaces
            ' FloodElevation.
            avalue = assesmentOverrideHash(13)
            If avalue = "" Then
                Try
                    avalue = wProperty.FloorElevation
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            End If
            ' CDbl fails on "Not Provided" or on non-numeric text. The column is then left unset
            ' instead of holding the text.
            Try
                thePropertyRow("LowestFloorElevation") = CDbl(avalue)
            Catch ex As Exception

            End Try

            avalue = ""
            avalue = assesmentOverrideHash(11)
            If avalue = "" Then
                Try
                    avalue = wProperty.Datum
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            End If
            ' Datum is written as text with no numeric check, unlike the elevation columns.
            thePropertyRow("Datum") = avalue

            avalue = ""
            avalue = assesmentOverrideHash(35)
            If avalue = "" Then
                Try
                    ' NFIPID receives CommunityNameID, not a name. CommunityName comes from
                    ' override key 34 just below.
                    avalue = wProperty.NFIPInfo.CommunityNameID
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            End If
            thePropertyRow("NFIPID") = avalue

            avalue = ""
            avalue = assesmentOverrideHash(34)
            If avalue = "" Then
                Try
                    avalue = wProperty.NFIPInfo.CommunityName
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            End If
            thePropertyRow("CommunityName") = avalue

            avalue = ""
            avalue = assesmentOverrideHash(10)
            If avalue = "" Then
                Try
                    avalue = wProperty.Latitude
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            End If
            ' Latitude and Longitude are stored as raw text. An override such as "abc" reaches the
            ' row unchanged, because no numeric conversion is applied to these two columns.
            thePropertyRow("Latitude") = avalue

            avalue = ""
            avalue = assesmentOverrideHash(9)
            If avalue = "" Then
                Try
                    avalue = wProperty.Longitude
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            End If
            thePropertyRow("Longitude") = avalue


            avalue = ""
            avalue = assesmentOverrideHash(15)
            If avalue = "" Then
                Try
                    ' ThePropertyAddress is not loaded by this method. These fields read whatever
                    ' the caller attached to wProperty, and a Nothing address makes each read fall
                    ' back to "Not Provided".
                    avalue = wProperty.ThePropertyAddress.FirstName
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            End If
            thePropertyRow("BFName") = avalue

            avalue = ""
            avalue = assesmentOverrideHash(16)
            If avalue = "" Then
                Try
                    avalue = wProperty.ThePropertyAddress.LastName
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            End If
            thePropertyRow("BLName") = avalue

            avalue = ""
            avalue = assesmentOverrideHash(17)
            If avalue = "" Then
                Try
                    avalue = wProperty.ThePropertyAddress.AddressLine1
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            End If
            Try
                ' Only this assignment is wrapped, so a value the column rejects leaves
                ' BAddressLine1 unset instead of ending the row. The second address line below has
                ' no such guard.
                thePropertyRow("BAddressLine1") = avalue
            Catch ex As Exception

            End Try


            avalue = ""
            avalue = assesmentOverrideHash(18)
            If avalue = "" Then
                Try
                    avalue = wProperty.ThePropertyAddress.AddressLine2
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            End If
            thePropertyRow("BAddressLine2") = avalue

            avalue = ""
            avalue = assesmentOverrideHash(19)
            If avalue = "" Then
                Try
                    ' Without an override, the address's StreetSuffixID is resolved to its text.
                    ' With an override, the override is passed to getStreetSuffix as the lookup
                    ' key, so override key 19 stores an ID, not display text. For example, an
                    ' override of "3" shows the suffix found for 3. An exception from either
                    ' lookup gives "Not Provided".
                    avalue = BELMETEC.CALMEVIO.BELMETEC.StreetSuffix.getStreetSuffix(wProperty.ThePropertyAddress.StreetSuffixID).StreetSuffix
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            Else
                Try
                    avalue = BELMETEC.CALMEVIO.BELMETEC.StreetSuffix.getStreetSuffix(avalue).StreetSuffix
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            End If
            thePropertyRow("BStreetSuffix") = avalue

            avalue = ""
            avalue = assesmentOverrideHash(23)
            If avalue = "" Then
                Try
                    avalue = wProperty.ThePropertyAddress.City
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            End If
            thePropertyRow("BCity") = avalue

            avalue = ""
            avalue = assesmentOverrideHash(21)
            If avalue = "" Then
                Try
                    ' State follows the same ID-or-override pattern as the street suffix. Override
                    ' key 21 holds a state ID that getState resolves.
                    avalue = BELMETEC.CALMEVIO.BELMETEC.State.getState(wProperty.ThePropertyAddress.StateID).State
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            Else
                Try
                    avalue = BELMETEC.CALMEVIO.BELMETEC.State.getState(avalue).State
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            End If
            thePropertyRow("BState") = avalue

            avalue = ""
            avalue = assesmentOverrideHash(22)
            If avalue = "" Then
                Try
                    avalue = wProperty.ThePropertyAddress.Zip
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            End If
            thePropertyRow("BZip") = avalue

            avalue = ""
            avalue = assesmentOverrideHash(24)
            If avalue = "" Then
                Try
                    avalue = wProperty.ThePropertyAddress.AddressPhone
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            End If
            thePropertyRow("BPhone") = avalue

            avalue = ""
            avalue = assesmentOverrideHash(25)
            If avalue = "" Then
                Try
                    avalue = wProperty.ThePropertyAddress.CellPhone
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            End If
            thePropertyRow("BCellPhone") = avalue

            avalue = ""
            avalue = assesmentOverrideHash(20)
            If avalue = "" Then
                Try
                    ' County follows the same pattern with override key 20.
                    avalue = BELMETEC.CALMEVIO.BELMETEC.County.getCounty(wProperty.ThePropertyAddress.CountyID).County
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            Else
                Try
                    avalue = BELMETEC.CALMEVIO.BELMETEC.County.getCounty(avalue).County
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            End If
            thePropertyRow("BCounty") = avalue

            avalue = ""
            avalue = assesmentOverrideHash(49)
            If avalue = "" Then
                Try
                    ' The owner fields read the OwnerAddress loaded at the start of the method and
                    ' use override keys from 49 to 60. The property address uses keys from 15 to
                    ' 25.
                    avalue = wProperty.OwnerAddress.FirstName
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            End If
            thePropertyRow("OFName") = avalue

            avalue = ""
            avalue = assesmentOverrideHash(50)
            If avalue = "" Then
                Try
                    avalue = wProperty.OwnerAddress.LastName
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            End If
            thePropertyRow("OLName") = avalue

            avalue = ""
            avalue = assesmentOverrideHash(51)
            If avalue = "" Then
                Try
                    avalue = wProperty.OwnerAddress.AddressLine1
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            End If
            Try
                ' Guarded the same way as the property's first address line: a rejected value
                ' leaves OAddressLine1 unset.
                thePropertyRow("OAddressLine1") = avalue
            Catch ex As Exception

            End Try

            avalue = ""
            avalue = assesmentOverrideHash(52)
            If avalue = "" Then
                Try
                    avalue = wProperty.OwnerAddress.AddressLine2
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            End If
            thePropertyRow("OAddressLine2") = avalue

            avalue = ""
            avalue = assesmentOverrideHash(53)
            If avalue = "" Then
                Try
                    avalue = BELMETEC.CALMEVIO.BELMETEC.StreetSuffix.getStreetSuffix(wProperty.OwnerAddress.StreetSuffixID).StreetSuffix
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            Else
                Try
                    avalue = BELMETEC.CALMEVIO.BELMETEC.StreetSuffix.getStreetSuffix(avalue).StreetSuffix
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            End If
            thePropertyRow("OStreetSuffix") = avalue

            avalue = ""
            avalue = assesmentOverrideHash(57)
            If avalue = "" Then
                Try
                    avalue = wProperty.OwnerAddress.City
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            End If
            thePropertyRow("OCity") = avalue

            avalue = ""
            avalue = assesmentOverrideHash(55)
            If avalue = "" Then
                Try
                    avalue = BELMETEC.CALMEVIO.BELMETEC.State.getState(wProperty.OwnerAddress.StateID).State
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            Else
                Try
                    avalue = BELMETEC.CALMEVIO.BELMETEC.State.getState(avalue).State
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            End If
            thePropertyRow("OState") = avalue

            avalue = ""
            avalue = assesmentOverrideHash(56)
            If avalue = "" Then
                Try
                    avalue = wProperty.OwnerAddress.Zip
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            End If
            thePropertyRow("OZip") = avalue

            avalue = ""
            avalue = assesmentOverrideHash(58)
            If avalue = "" Then
                Try
                    avalue = wProperty.OwnerAddress.AddressPhone
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            End If
            thePropertyRow("OPhone") = avalue

            avalue = ""
            avalue = assesmentOverrideHash(60)
            If avalue = "" Then
                Try
                    avalue = wProperty.OwnerAddress.CareOf
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            End If
            thePropertyRow("CareOf") = avalue

            avalue = ""
            avalue = assesmentOverrideHash(54)
            If avalue = "" Then
                Try
                    avalue = BELMETEC.CALMEVIO.BELMETEC.County.getCounty(wProperty.OwnerAddress.CountyID).County
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            Else
                Try
                    avalue = BELMETEC.CALMEVIO.BELMETEC.County.getCounty(avalue).County
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            End If
            thePropertyRow("OCounty") = avalue


            avalue = ""
            avalue = assesmentOverrideHash(8)
            If avalue = "" Then
                Try
                    ' The row shows the key-8 override when one exists. The depreciation status
                    ' further down tests wProperty.YearOfConstruction directly, so this override
                    ' does not change which depreciation text is chosen.
                    avalue = wProperty.YearOfConstruction
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            End If
            thePropertyRow("YearOfConstruction") = avalue

            avalue = ""
            ' FloodElevation is set from the floor elevation first. It is overwritten further down
            ' by DepthOfFlood whenever that converts to a number.
            avalue = assesmentOverrideHash(13)
            If avalue = "" Then
                Try
                    avalue = wProperty.FloorElevation
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            End If
            Try
                thePropertyRow("FloodElevation") = CDbl(avalue)
            Catch ex As Exception

            End Try

            avalue = ""
            avalue = assesmentOverrideHash(30)
            If avalue = "" Then
                Try
                    avalue = wProperty.NFIPInfo.FirmPanelNumber
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            End If
            thePropertyRow("FirmPanel") = avalue

            avalue = ""
            avalue = assesmentOverrideHash(33)
            If avalue = "" Then
                Try
                    avalue = wProperty.NFIPInfo.Suffix
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            End If
            thePropertyRow("Suffix") = avalue

            avalue = ""
            avalue = assesmentOverrideHash(31)
            If avalue = "" Then

                Try
                    ' The panel date is stored as returned, with no date conversion or formatting.
                    avalue = wProperty.NFIPInfo.FirmPanelDate
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            End If

            thePropertyRow("DateOfFirmPanel") = avalue


            avalue = ""
            avalue = assesmentOverrideHash(29)
            If avalue = "" Then
                Try
                    ' Firm zone and floodway both accept an override ID, which goes through the
                    ' same lookup as the stored ID.
                    avalue = BELMETEC.CALMEVIO.BELMETEC.FirmZoneDB.getFirmZone(wProperty.NFIPInfo.FirmZoneID).FirmZone
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            Else
                Try
                    avalue = BELMETEC.CALMEVIO.BELMETEC.FirmZoneDB.getFirmZone(avalue).FirmZone
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            End If
            thePropertyRow("FirmZone") = avalue

            avalue = ""
            avalue = assesmentOverrideHash(32)
            If avalue = "" Then
                Try
                    avalue = wProperty.NFIPInfo.BaseFloodElevation
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            End If

            Try
                ' Like the elevations, BFE goes through CDbl. "Not Provided" or other text fails
                ' the conversion, and the column stays unset.
                thePropertyRow("BFE") = CDbl(avalue)
            Catch ex As Exception

            End Try

            avalue = ""
            avalue = assesmentOverrideHash(28)
            If avalue = "" Then
                Try
                    avalue = BELMETEC.CALMEVIO.BELMETEC.FloodWayTypeDB.getFloodWayType(wProperty.NFIPInfo.FloodWayID).FloodWay
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            Else
                Try
                    avalue = BELMETEC.CALMEVIO.BELMETEC.FloodWayTypeDB.getFloodWayType(avalue).FloodWay
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            End If
            thePropertyRow("RegFloodway") = avalue


            ' TotalSqFt is assigned again with the same value further down, after the inspection
            ' fields.
            Try
                ' A failed read stores "" here. BaseCost then cannot convert and becomes "". The
                ' replacement-cost total below calls CDbl on that "", which throws into the outer
                ' Catch and is rethrown, so no row comes back when this read fails.
                thePropertyRow("TotalSqFt") = wProperty.TheSquareFoot.TotalSquareFoot

            Catch ex As Exception
                thePropertyRow("TotalSqFt") = ""
            End Try


            ' These construction details apply only to residential buildings; every other
            ' structure type gets "N/A".
            If thePropertyRow("StructureType") = "Residential" Then
                avalue = ""
                avalue = assesmentOverrideHash(1)
                If avalue = "" Then
                    Try
                        ' Override key 1 is resolved as a residence type ID.
                        avalue = BELMETEC.CALMEVIO.BELMETEC.ResidenceType.getResidenceTypeInfo(wProperty.ResidenceTypeID).ResidenceType
                    Catch ex As Exception
                        avalue = "Not Provided"
                    End Try
                Else
                    Try
                        avalue = BELMETEC.CALMEVIO.BELMETEC.ResidenceType.getResidenceTypeInfo(avalue).ResidenceType
                    Catch ex As Exception
                        avalue = "Not Provided"
                    End Try
                End If
                thePropertyRow("Type") = avalue
            Else
                thePropertyRow("Type") = "N/A"
            End If

            If thePropertyRow("StructureType") = "Residential" Then
                avalue = ""
                avalue = assesmentOverrideHash(36)
                If avalue = "" Then
                    Try
                        avalue = BELMETEC.CALMEVIO.BELMETEC.FoundationDB.GetFoundationType(wProperty.TheAdjustments.FoundationID).FoundationType
                    Catch ex As Exception
                        avalue = "Not Provided"
                    End Try
                Else
                    ' Unlike the lookup above, this override lookup has no Try of its own, so an
                    ' exception here reaches the outer Catch and is rethrown. The roofing,
                    ' superstructure, exterior finish, HVAC and story overrides below behave the
                    ' same way.
                    avalue = BELMETEC.CALMEVIO.BELMETEC.FoundationDB.GetFoundationType(avalue).FoundationType
                End If
                thePropertyRow("Foundation") = avalue
            Else
                thePropertyRow("Foundation") = "N/A"
            End If

            If thePropertyRow("StructureType") = "Residential" Then
                avalue = ""
                avalue = assesmentOverrideHash(37)
                If avalue = "" Then
                    Try
                        avalue = BELMETEC.CALMEVIO.BELMETEC.RoofingDB.GetRoofingType(wProperty.TheAdjustments.RoofingID).RoofingType
                    Catch ex As Exception
                        avalue = "Not Provided"
                    End Try
                Else
                    avalue = BELMETEC.CALMEVIO.BELMETEC.RoofingDB.GetRoofingType(avalue).RoofingType
                End If
                thePropertyRow("RoofCovering") = avalue
            Else
                thePropertyRow("RoofCovering") = "N/A"
            End If
            If thePropertyRow("StructureType") = "Residential" Then
                avalue = ""
                avalue = assesmentOverrideHash(38)
                If avalue = "" Then
                    Try
                        avalue = BELMETEC.CALMEVIO.BELMETEC.SuperStructureDB.GetSuperstructureType(wProperty.TheAdjustments.SuperstructureID).SuperStructureType
                    Catch ex As Exception
                        avalue = "Not Provided"
                    End Try
                Else
                    avalue = BELMETEC.CALMEVIO.BELMETEC.SuperStructureDB.GetSuperstructureType(avalue).SuperStructureType
                End If
                thePropertyRow("Superstructure") = avalue
            Else
                thePropertyRow("Superstructure") = "N/A"
            End If

            If thePropertyRow("StructureType") = "Residential" Then
                avalue = ""
                avalue = assesmentOverrideHash(42)
                If avalue = "" Then
                    Try
                        avalue = BELMETEC.CALMEVIO.BELMETEC.ExteriorFinishDB.GetExteriorFinishType(wProperty.TheAdjustments.ExteriorFinishID).ExteriorFinishType
                    Catch ex As Exception
                        avalue = "Not Provided"
                    End Try
                Else
                    avalue = BELMETEC.CALMEVIO.BELMETEC.ExteriorFinishDB.GetExteriorFinishType(avalue).ExteriorFinishType
                End If
                thePropertyRow("ExteriorFinish") = avalue
            Else
                thePropertyRow("ExteriorFinish") = "N/A"
            End If

            If thePropertyRow("StructureType") = "Residential" Then
                avalue = ""
                avalue = assesmentOverrideHash(39)
                If avalue = "" Then
                    Try
                        avalue = BELMETEC.CALMEVIO.BELMETEC.HVACDB.GetHVACType(wProperty.TheAdjustments.HVACID).HVACType
                    Catch ex As Exception
                        avalue = "Not Provided"
                    End Try
                Else
                    avalue = BELMETEC.CALMEVIO.BELMETEC.HVACDB.GetHVACType(avalue).HVACType
                End If
                thePropertyRow("HVAC") = avalue
            Else
                thePropertyRow("HVAC") = "N/A"
            End If

            If thePropertyRow("StructureType") = "Residential" Then
                avalue = ""
                avalue = assesmentOverrideHash(43)
                If avalue = "" Then
                    Try
                        avalue = BELMETEC.CALMEVIO.BELMETEC.StoryDB.GetStoryType(wProperty.TheAdjustments.StoryID).StoryType
                    Catch ex As Exception
                        avalue = "Not Provided"
                    End Try
                Else
                    avalue = BELMETEC.CALMEVIO.BELMETEC.StoryDB.GetStoryType(avalue).StoryType
                End If
                thePropertyRow("Story") = avalue
            Else
                thePropertyRow("Story") = "N/A"
            End If

            ' These details apply only to non-residential buildings.
            If thePropertyRow("StructureType") = "NonResidential" Then
                avalue = ""
                avalue = assesmentOverrideHash(2)
                If avalue = "" Then
                    Try
                        ' Each non-residential lookup guards both of its branches. An override ID
                        ' that makes the lookup throw therefore gives "Not Provided" instead of
                        ' ending the method.
                        avalue = BELMETEC.CALMEVIO.BELMETEC.StoriesDB.getStories(wProperty.StoriesID).StoriesType
                    Catch ex As Exception
                        avalue = "Not Provided"
                    End Try
                Else
                    Try
                        avalue = BELMETEC.CALMEVIO.BELMETEC.StoriesDB.getStories(avalue).StoriesType
                    Catch ex As Exception
                        avalue = "Not Provided"
                    End Try
                End If

                thePropertyRow("Stories") = avalue
            Else
                thePropertyRow("Stories") = "N/A"
            End If

            If thePropertyRow("StructureType") = "NonResidential" Then
                avalue = ""
                avalue = assesmentOverrideHash(3)
                If avalue = "" Then
                    Try
                        avalue = BELMETEC.CALMEVIO.BELMETEC.StructureUse.getStructureUseByID(wProperty.StructureUseID).StructureUseType
                    Catch ex As Exception
                        avalue = "Not Provided"
                    End Try
                Else
                    Try
                        avalue = BELMETEC.CALMEVIO.BELMETEC.StructureUse.getStructureUseByID(avalue).StructureUseType
                    Catch ex As Exception
                        avalue = "Not Provided"
                    End Try
                End If
                thePropertyRow("StructureUse") = avalue
            Else
                thePropertyRow("StructureUse") = "N/A"
            End If

            If thePropertyRow("StructureType") = "NonResidential" Then
                avalue = ""
                avalue = assesmentOverrideHash(40)
                If avalue = "" Then
                    Try
                        avalue = BELMETEC.CALMEVIO.BELMETEC.SprinklerDB.getSprinkler(wProperty.TheAdjustments.SprinklerID).SprinklerType
                    Catch ex As Exception
                        avalue = "Not Provided"
                    End Try

                Else
                    Try
                        avalue = BELMETEC.CALMEVIO.BELMETEC.SprinklerDB.getSprinkler(avalue).SprinklerType
                    Catch ex As Exception
                        avalue = "Not Provided"
                    End Try
                End If
                thePropertyRow("Sprinkler") = avalue
            Else
                thePropertyRow("Sprinkler") = "N/A"
            End If

            ' "Select One" is the empty choice of the lookup and is shown as "N/A".
            If thePropertyRow("Sprinkler") = "Select One" Then
                thePropertyRow("Sprinkler") = "N/A"
            End If

            If thePropertyRow("StructureType") = "NonResidential" Then
                avalue = ""
                avalue = assesmentOverrideHash(41)
                If avalue = "" Then
                    Try
                        avalue = BELMETEC.CALMEVIO.BELMETEC.ConveyanceDB.getConveyance(wProperty.TheAdjustments.ConveyanceID).ConveyanceType
                    Catch ex As Exception
                        avalue = "Not Provided"
                    End Try
                Else
                    Try
                        avalue = BELMETEC.CALMEVIO.BELMETEC.ConveyanceDB.getConveyance(avalue).ConveyanceType
                    Catch ex As Exception
                        avalue = "Not Provided"
                    End Try
                End If
                thePropertyRow("Conveyance") = avalue
            Else
                thePropertyRow("Conveyance") = "N/A"
            End If

            If thePropertyRow("Conveyance") = "Select One" Then
                thePropertyRow("Conveyance") = "N/A"
            End If

            avalue = ""
            avalue = assesmentOverrideHash(4)
            If avalue = "" Then
                Try
                    ' Quality is filled for every structure type, and override key 4 is read as a
                    ' quality ID.
                    avalue = BELMETEC.CALMEVIO.BELMETEC.Quality.getQuality(wProperty.QualityID).Quality
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            Else
                Try
                    avalue = BELMETEC.CALMEVIO.BELMETEC.Quality.getQuality(avalue).Quality
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try
            End If
            thePropertyRow("Quality") = avalue

            avalue = ""
            avalue = assesmentOverrideHash(14)
            If avalue = "" Then
                Try
                    avalue = wProperty.ResidenceInformation
                Catch ex As Exception
                    avalue = "Not Provided"
                End Try

            End If
            thePropertyRow("ResidenceInfo") = avalue

            Try
                ' From here on, the assessment-level fields ignore the override table and read
                ' theAssessment directly. The text columns fall back to "Not Provided" on failure,
                ' while the two depth columns are left unset.
                thePropertyRow("CauseOfDamage") = BELMETEC.CALMEVIO.BELMETEC.DamageType.getDamageType(theAssessment.DamageTypeID).DamageType

            Catch ex As Exception
                thePropertyRow("CauseOfDamage") = "Not Provided"
            End Try

            Try
                thePropertyRow("DateOfDamage") = theAssessment.DateOfDamage
            Catch ex As Exception
                thePropertyRow("DateOfDamage") = "Not Provided"
            End Try

            Try
                thePropertyRow("DurationOfFlood") = theAssessment.DurationOfFlood
            Catch ex As Exception
                thePropertyRow("DurationOfFlood") = "Not Provided"
            End Try

            Try
                thePropertyRow("DurationOfFloodMeasure") = theAssessment.UnitMeasureOfTime
            Catch ex As Exception
                thePropertyRow("DurationOfFloodMeasure") = "Not Provided"
            End Try

            Try
                thePropertyRow("FloodElevation") = CDbl(theAssessment.DepthOfFlood)
            Catch ex As Exception

            End Try

            Try
                ' DepthAboveFloor is numeric, so a failed conversion leaves it unset.
                thePropertyRow("DepthAboveFloor") = CDbl(theAssessment.DepthOfFloodAboveFloor)
            Catch ex As Exception

            End Try

            Try
                thePropertyRow("OtherCause") = theAssessment.OtherDamage
            Catch ex As Exception
                thePropertyRow("OtherCause") = "Not Provided"
            End Try

            Dim inspector As New BELMETEC.CALMEVIO.BELMETEC.Inspector

            ' The lookup replaces the new Inspector created above. If it yields Nothing, both
            ' inspector reads throw inside their own Try and show "Not Provided".
            inspector = BELMETEC.CALMEVIO.BELMETEC.Inspector.getInspector_AssessmentID(theAssessment.AssessmentID)
            Try
                thePropertyRow("InspectorName") = inspector.InspectorName
            Catch ex As Exception
                thePropertyRow("InspectorName") = "Not Provided"
            End Try

            Try
                ' InspectionDate comes from the assessment's DateOfAssessment, not from the
                ' inspector record.
                thePropertyRow("InspectionDate") = theAssessment.DateOfAssessment
            Catch ex As Exception
                thePropertyRow("InspectionDate") = "Not Provided"
            End Try

            Try
                thePropertyRow("InspectorPhone") = inspector.InspectorPhoneNumber
            Catch ex As Exception
                thePropertyRow("InspectorPhone") = "Not Provided"
            End Try


            ' CommunityInfo takes the assessment's CommunityUse value as it is.
            Try
                thePropertyRow("CommunityInfo") = theAssessment.CommunityUse
            Catch ex As Exception
                thePropertyRow("CommunityInfo") = "Not Provided"
            End Try

            Try
                thePropertyRow("TotalSqFt") = wProperty.TheSquareFoot.TotalSquareFoot
            Catch ex As Exception
                thePropertyRow("TotalSqFt") = ""
            End Try

            Try
                ' CostPerSqFt is display text only. BaseCost below multiplies
                ' theAssessment.BaseCostPerSF itself, not this formatted value.
                thePropertyRow("CostPerSqFt") = String.Format("{0:C}", theAssessment.BaseCostPerSF)
            Catch ex As Exception
                thePropertyRow("CostPerSqFt") = ""
            End Try

            Try
                thePropertyRow("GeographicAdjustment") = theAssessment.LocalMultiplier
            Catch ex As Exception
                thePropertyRow("GeographicAdjustment") = ""
            End Try

            ' A blank multiplier is normalised to "" so the scaling step for refinements is
            ' skipped instead of failing on CDbl.
            If thePropertyRow("GeographicAdjustment").ToString.Trim.Length < 1 Then
                thePropertyRow("GeographicAdjustment") = ""
            End If

            Try
                ' BaseCost = TotalSqFt × BaseCostPerSF × LocalMultiplier, for example 1,500 × $80
                ' × 1.1 = $132,000. If any part fails to convert, BaseCost stays "".
                thePropertyRow("BaseCost") = String.Format("{0:C}", CDbl(thePropertyRow("TotalSqFt")) * theAssessment.BaseCostPerSF * theAssessment.LocalMultiplier)
            Catch ex As Exception
                thePropertyRow("BaseCost") = ""
            End Try

            Dim workingRefinements As New ArrayList
            ' The stored refinements replace the empty list created above. Their order decides
            ' which AdjustmentN group each one fills.
            workingRefinements = BELMETEC.CALMEVIO.BELMETEC.Refinement.getRefinements_AssessmentID(theAssessment.AssessmentID)

            ' Column index for the numbered refinement groups.
            Dim base As Integer = 1
            Dim totalAdjustmentCost As Double = 0

            For Each arow As BELMETEC.CALMEVIO.BELMETEC.Refinement In workingRefinements
                ' Refinements fill numbered columns starting at Adjustment1. The table needs an
                ' AdjustmentN group for every refinement returned; a missing column throws into
                ' the outer Catch.
                thePropertyRow("Adjustment" & base & "Name") = arow.Refinement
                ' Quantity and units are stored as returned, and the quantity is reused
                ' unformatted in the item cost.
                thePropertyRow("Adjustment" & base & "Qty") = arow.Quantity
                thePropertyRow("Adjustment" & base & "Unit") = arow.Units
                ' The unit cost is shown as currency. For example, 250.5 appears as "$250.50"
                ' under a US-style culture.
                thePropertyRow("Adjustment" & base & "UnitCost") = String.Format("{0:C}", arow.UnitCost)
                ' ItemCost is Quantity × UnitCost, for example 3 × $250.50 = $751.50. The
                ' formatted text, not the raw product, feeds the running total.
                thePropertyRow("Adjustment" & base & "ItemCost") = String.Format("{0:C}", arow.Quantity * arow.UnitCost)

                ' Totals are rebuilt by parsing the "{0:C}" text with the "$" stripped. They
                ' therefore sum item costs already rounded to cents, and they rely on the current
                ' culture's currency format using "$".
                totalAdjustmentCost += CDbl(thePropertyRow("Adjustment" & base & "ItemCost").replace("$", ""))

                base = base + 1
            Next

            ' The three additional adjustments are written on every row, even when their names are
            ' empty. Each ItemCost is Qty × UnitCost, so a zero quantity gives "$0.00" and adds
            ' nothing to the total.
            thePropertyRow("AddAdj1Name") = theAssessment.TheAdditionalAdjustments.AddRefine1Name
            thePropertyRow("AddAdj1Qty") = theAssessment.TheAdditionalAdjustments.AddRefine1Qty
            thePropertyRow("AddAdj1UnitCost") = String.Format("{0:C}", theAssessment.TheAdditionalAdjustments.AddRefine1UnitCost)
            thePropertyRow("AddAdj1ItemCost") = String.Format("{0:C}", theAssessment.TheAdditionalAdjustments.AddRefine1Qty * theAssessment.TheAdditionalAdjustments.AddRefine1UnitCost)
            totalAdjustmentCost += CDbl(thePropertyRow("AddAdj1ItemCost").Replace("$", ""))

            thePropertyRow("AddAdj2Name") = theAssessment.TheAdditionalAdjustments.AddRefine2Name
            thePropertyRow("AddAdj2Qty") = theAssessment.TheAdditionalAdjustments.AddRefine2Qty
            thePropertyRow("AddAdj2UnitCost") = String.Format("{0:C}", theAssessment.TheAdditionalAdjustments.AddRefine2UnitCost)
            thePropertyRow("AddAdj2ItemCost") = String.Format("{0:C}", theAssessment.TheAdditionalAdjustments.AddRefine2Qty * theAssessment.TheAdditionalAdjustments.AddRefine2UnitCost)
            totalAdjustmentCost += CDbl(thePropertyRow("AddAdj2ItemCost").Replace("$", ""))

            thePropertyRow("AddAdj3Name") = theAssessment.TheAdditionalAdjustments.AddRefine3Name
            thePropertyRow("AddAdj3Qty") = theAssessment.TheAdditionalAdjustments.AddRefine3Qty
            thePropertyRow("AddAdj3UnitCost") = String.Format("{0:C}", theAssessment.TheAdditionalAdjustments.AddRefine3UnitCost)
            thePropertyRow("AddAdj3ItemCost") = String.Format("{0:C}", theAssessment.TheAdditionalAdjustments.AddRefine3Qty * theAssessment.TheAdditionalAdjustments.AddRefine3UnitCost)
            totalAdjustmentCost += CDbl(thePropertyRow("AddAdj3ItemCost").Replace("$", ""))

            thePropertyRow("LumpSum1Name") = theAssessment.TheAdditionalAdjustments.LumpSumRefine1Name
            ' A lump sum is a single value with no quantity, and its formatted cost is added to
            ' the total as is.
            thePropertyRow("LumpSum1Cost") = String.Format("{0:C}", theAssessment.TheAdditionalAdjustments.LumpSumRefine1Value)
            totalAdjustmentCost += CDbl(thePropertyRow("LumpSum1Cost").Replace("$", ""))

            thePropertyRow("LumpSum2Name") = theAssessment.TheAdditionalAdjustments.LumpSumRefine2Name
            thePropertyRow("LumpSum2Cost") = String.Format("{0:C}", theAssessment.TheAdditionalAdjustments.LumpSumRefine2Value)
            totalAdjustmentCost += CDbl(thePropertyRow("LumpSum2Cost").Replace("$", ""))

            ' Only the refinements total is scaled here; BaseCost already includes the multiplier.
            ' Example: $10,000 of refinements × 1.1 = $11,000, and with a $132,000 base the total
            ' replacement cost is $143,000.
            If thePropertyRow("GeographicAdjustment") <> "" Then
                totalAdjustmentCost = totalAdjustmentCost * CDbl(thePropertyRow("GeographicAdjustment"))
            End If
            ' TotalRefinements shows the scaled total. For example, $9,500 of refinements with a
            ' multiplier of 1.05 shows "$9,975.00".
            thePropertyRow("TotalRefinements") = String.Format("{0:C}", totalAdjustmentCost)

            thePropertyRow("TotalReplacementCost") = String.Format("{0:C}", totalAdjustmentCost + CDbl(thePropertyRow("BaseCost").Replace("$", "")))

            ' Example: $143,000 / 1,500 sq ft = $95.33 per sq ft. A blank TotalSqFt makes CDbl
            ' throw, which ends the method through the outer Catch.
            thePropertyRow("RplcCostPerSqFt") = String.Format("{0:C}", CDbl(thePropertyRow("TotalReplacementCost").replace("$", "")) / CDbl(thePropertyRow("TotalSqFt").Replace("$", "")))

            ' The reference document and publication date are copied as is from the assessment's
            ' depreciation record.
            thePropertyRow("ReferenceDoc") = theAssessment.TheDepreciation.ReferenceDocument

            thePropertyRow("ReferenceDate") = theAssessment.TheDepreciation.PublicationDate

            ' The status depends on both DepreciationValueID and the length of YearOfConstruction.
            ' ID 1 with a year of "1978" shows "Based on age of structure", while ID 1 with ""
            ' shows "Not Provided".
            Dim depriciationStatus As String = ""
            ' The starting "Percentage" text is always replaced, either by the computed percentage
            ' or by "Not Provided".
            Dim depriciationPercent As String = "Percentage"

            ' Age-based depreciation is reported only when YearOfConstruction has more than two
            ' characters. Otherwise ID 1 is shown as "Not Provided". Any ID other than 0, 1 or 2
            ' leaves the status empty.
            If wProperty.YearOfConstruction.Length > 2 Then
                Select Case theAssessment.TheDepreciation.DepreciationValueID
                    Case 0 : depriciationStatus = "Not Provided"
                    Case 1 : depriciationStatus = "Based on age of structure"
                    Case 2 : depriciationStatus = "Other"
                End Select
            Else
                Select Case theAssessment.TheDepreciation.DepreciationValueID
                    Case 0 : depriciationStatus = "Not Provided"
                    Case 1 : depriciationStatus = "Not Provided"
                    Case 2 : depriciationStatus = "Other"
                End Select
            End If

            Try
                ' DepreciationValue is read as the fraction of value retained, and the text shows
                ' the amount lost. Example: 0.75 gives |75 - 100| = "25 %".
                depriciationPercent = Math.Abs((theAssessment.TheDepreciation.DepreciationValue * 100) - 100) & " %"
            Catch ex As Exception
                depriciationPercent = "Not Provided"
            End Try

            ' theDamages is not declared in this method. This assignment replaces its contents
            ' with this assessment's damage items, which the damage loop searches by name for each
            ' percent damaged.
            theDamages = BELMETEC.CALMEVIO.BELMETEC.DamageItem.getDamageItems_AssessmentID(theAssessment.AssessmentID)

            thePropertyRow("DepreciationDetermination") = depriciationStatus
            thePropertyRow("DepreciationPercent") = depriciationPercent

            ' Types other than "Residential" and "NonResidential" get neither set of adjustments.
            If thePropertyRow("StructureType") = "Residential" Then
                ' The row and the property go to the matching handler after the depreciation
                ' columns are filled and before the damage loop runs.
                handleAdjustments(thePropertyRow, wProperty)
            ElseIf thePropertyRow("StructureType") = "NonResidential" Then
                handleAdjustmentsNon(thePropertyRow, wProperty)
            End If

            ' Column index for the numbered damage groups, reset to 1 on each recalculation pass.
            Dim base2 As Integer = 1
            ' totalToCheck collects the damage values after each is rounded to cents. It becomes
            ' TotalEstimatedDamages and the ComputedDamage update, and it is passed as a number to
            ' GetPercentDamagedOther.
            Dim totalToCheck As Double = 0
            ' Repeats until the breakdown shares of all damage items add up to 100 after rounding
            ' to two decimals. On a miss it calls checkRoundingPercent and rebuilds the Damage
            ' columns from index 1. Leaving the loop therefore depends on checkRoundingPercent
            ' bringing the sum to 100. With no damage items the loop exits at once: totalToCheck
            ' stays 0 and no ComputedDamage update is queued.
            While recalculate = True

                ' Both sums restart on every pass, so a failed pass's partial totals never add to
                ' the next one.
                checkTotal = 0
                totalToCheck = 0

                ' If theDamages is Nothing, this Count check throws and the outer Catch rethrows
                ' the exception.
                If theDamages.Count = 0 Then Exit While

                ' An exception inside this pass stops filling the Damage columns for the rest of
                ' the pass. checkTotal then holds only part of the sum, which sends the loop back
                ' through checkRoundingPercent.
                Try
                    ' workingDamageItems is a form-level list that is read here and cleared after
                    ' the loop. Whatever fills it must run before this loop, and each call starts
                    ' from whatever it holds.
                    For Each arowWorkingDamage As BELMETEC.CALMEVIO.BELMETEC.DamageItem In workingDamageItems

                        Dim decimalPercent As Double
                        Dim decimalValue As Double
                        ' The New object here is discarded. The inner For Each below uses this
                        ' variable as its control, so after that loop it holds the matching item,
                        ' or the last item of theDamages when no Damage name matches.
                        Dim workingDamage As New BELMETEC.CALMEVIO.BELMETEC.DamageItem

                        ' The percent damaged comes from the theDamages entry whose Damage name
                        ' matches the working item. The breakdown share and the name come from the
                        ' working item itself.
                        For Each workingDamage In theDamages
                            If workingDamage.Damage = arowWorkingDamage.Damage Then
                                Exit For
                            End If
                        Next

                        ' The name and the breakdown come from the working item. A working item
                        ' with no name match therefore still fills a Damage group, but its percent
                        ' damaged is taken from the last damage item.
                        thePropertyRow("Damage" & base2 & "Name") = arowWorkingDamage.Damage

                        Try
                            thePropertyRow("Damage" & base2 & "Percent") = CDbl(workingDamage.percentDamaged)
                        Catch ex As Exception
                            ' A percent that fails CDbl is shown as 0. The value step below
                            ' divides workingDamage.percentDamaged itself, so the same input would
                            ' fail there too and end the pass through the Catch.
                            thePropertyRow("Damage" & base2 & "Percent") = 0
                        End Try

                        thePropertyRow("Damage" & base2 & "Breakdown") = Math.Round(arowWorkingDamage.PercentMultiplier, 1)

                        checkTotal += arowWorkingDamage.PercentMultiplier

                        ' The item cost uses the breakdown rounded to one decimal, while
                        ' checkTotal sums the unrounded breakdown. Example: breakdown 12.34 gives
                        ' 12.3 / 100 = 0.123; with a $143,000 replacement cost the item cost is
                        ' $17,589.00. At 40 percent damaged the value is $17,589.00 × 0.4 =
                        ' $7,035.60.
                        decimalPercent = Math.Round(arowWorkingDamage.PercentMultiplier, 1) / 100
                        thePropertyRow("Damage" & base2 & "ItemCost") = String.Format("{0:C}", CDbl(thePropertyRow("TotalReplacementCost").Replace("$", "") * decimalPercent))

                        ' The percent damaged becomes a fraction, so 40 becomes 0.4. It is read
                        ' from the matched damage item, not from the row's converted Percent
                        ' column.
                        decimalValue = workingDamage.percentDamaged / 100

                        thePropertyRow("Damage" & base2 & "Value") = String.Format("{0:C}", CDbl(thePropertyRow("Damage" & base2 & "ItemCost").Replace("$", "") * decimalValue))

                        ' Each Value is parsed back from its currency text, so the total adds
                        ' amounts that are already rounded to cents.
                        totalToCheck += CDbl(thePropertyRow("Damage" & base2 & "Value").Replace("$", ""))

                        base2 = base2 + 1

                    Next
                Catch ex As Exception

                End Try

                ' The sum is compared after rounding to two decimals. Shares of 33.333, 33.333 and
                ' 33.334 total 100.000 and end the loop. Three shares of 33.33 total 99.99 and
                ' trigger checkRoundingPercent.
                If Math.Round(checkTotal, 2) <> 100.0 Then
                    checkTotal = 0
                    base2 = 1
                    ' Only checkTotal and base2 are reset before the next pass. Damage columns
                    ' written in the failed pass remain until the next pass overwrites the same
                    ' indices.
                    checkRoundingPercent()
                Else
                    ' A successful pass leaves the loop here, and the ComputedDamage update is
                    ' queued only on this path.
                    recalculate = False
                    ' ComputedDamage is stored as currency-formatted text, not as a number.
                    arrayupdates.Add("Update tblAssessmentPreview Set ComputedDamage = '" & String.Format("{0:C}", totalToCheck) & "'  Where AssessmentId = '" & safeAssessmentID & "';")
                End If

            End While

            ' recalculate is form-level. Setting it back to True makes the next call enter the
            ' damage loop again.
            recalculate = True

            ' Cleared so the damage items of this assessment do not carry over into the next
            ' property's row.
            workingDamageItems.Clear()
            ' Holds the recalculated cash value, which is compared below with the value captured
            ' at the start of the method.
            Dim tblAssessmentPreview_ComputedCashValue_workingvalue As String = ""
            Dim tblOutputSummary_taxAssessmentvalue As String = ""

            ' This turns the displayed depreciation back into a retained fraction: "25 %" gives
            ' (100 - 25) / 100 = 0.75. CInt rounds to a whole number. If depriciationPercent is
            ' "Not Provided", CInt throws and the outer Catch ends the method, so none of the
            ' updates below are sent.
            DepreciationValue = (100 - CInt(depriciationPercent.Replace("%", ""))) / 100

            ' DepreciationValue is set just before this call. The returned text is shown as
            ' ComputedActualCashValue, compared as text with the starting value, and parsed after
            ' stripping "$" when an update is queued.
            tblAssessmentPreview_ComputedCashValue_workingvalue = calculateComputedCashValue(thePropertyRow("TotalReplacementCost"))

            thePropertyRow("Appraisal") = theAppraisalData.AppraisalValue
            ' TaxAssessment is formatted as currency here, while building-value method 2 passes
            ' the raw value to HandleTaxValue.
            thePropertyRow("TaxAssessment") = String.Format("{0:C}", theAssessment.TheOutputSummary.TaxAssessment)
            thePropertyRow("TaxFactor") = theAssessment.TheOutputSummary.FactorAdjustment
            thePropertyRow("TaxValue") = theAppraisalData.TaxValue
            thePropertyRow("ContractorValue") = theAppraisalData.ContractorValue
            thePropertyRow("CommunityValue") = theAppraisalData.CommunityValue

            thePropertyRow("ComputedActualCashValue") = tblAssessmentPreview_ComputedCashValue_workingvalue

            ' The recalculated cash value is compared as text with the value read before
            ' recalculation. Only a difference queues an update, and the update stores the number
            ' without the "$".
            If tblAssessmentPreview_ComputedCashValue_workingvalue <> tblAssessmentPreview_ComputedCashValue Then
                ' A working value of "$120,000.00" becomes CDbl("120,000.00") = 120000, so the
                ' statement sets the column to '120000'. Because the comparison is textual, any
                ' difference in formatting between the stored value and the new text also counts
                ' as a change.
                arrayupdates.Add("Update tblOutputSummary Set ComputedActualCashValue = '" & CDbl(tblAssessmentPreview_ComputedCashValue_workingvalue.Replace("$", "")) & "'  Where AssessmentId = '" & safeAssessmentID & "';")
            End If

            ' Method 2 replaces TaxValue with HandleTaxValue applied to the tax assessment and
            ' factor. Method 3 shows the stored professional appraisal.
            Select Case tblOutputSummary_ValueOfBuildingID
                Case 2
                    ' HandleTaxValue receives the raw tax assessment and the factor adjustment.
                    ' Its result replaces the appraisal data's TaxValue for this row only.
                    tblOutputSummary_taxAssessmentvalue = HandleTaxValue(theAssessment.TheOutputSummary.TaxAssessment, theAssessment.TheOutputSummary.FactorAdjustment)
                    thePropertyRow("TaxValue") = tblOutputSummary_taxAssessmentvalue
                Case 3
                    ' Method 3 copies ProfessionalAppraisal as stored, with no currency
                    ' formatting, unlike TaxAssessment above.
                    thePropertyRow("Appraisal") = theAssessment.TheOutputSummary.ProfessionalAppraisal
            End Select

            ' Method 2 shows the stored contractor estimate and method 3 the stored community
            ' estimate. Any other method keeps the appraisal data values.
            Select Case tblOutputSummary_CostOFRepairsID
                Case 2
                    thePropertyRow("ContractorValue") = theAssessment.TheOutputSummary.ContractorEstimate
                Case 3
                    thePropertyRow("CommunityValue") = theAssessment.TheOutputSummary.CommunityEstimate
            End Select

            ' With no damage items the loop sums nothing, and this column shows "$0.00".
            thePropertyRow("TotalEstimatedDamages") = String.Format("{0:C}", totalToCheck)

            ' These three columns come straight from the appraisal data. PercentDamaged is
            ' replaced later when the percent-damaged helper leaves a non-empty
            ' gpd_repairReconstruction.
            thePropertyRow("ValueOfBuilding") = theAppraisalData.ValueDetermination

            thePropertyRow("CostOfRepair") = theAppraisalData.CostDetermination

            thePropertyRow("PercentDamaged") = theAppraisalData.PercentDamaged

            Try
                ' For example, a stored 10 becomes "10 %".
                thePropertyRow("PreExistingImprovements") = theAssessment.TheOutputSummary.PreExistingImprovements & " %"
                ' An empty value would otherwise leave just " %" in the column.
                If thePropertyRow("PreExistingImprovements").ToString = " %" Then
                    ' Clearing the column here keeps a bare " %" out of the exported row.
                    thePropertyRow("PreExistingImprovements") = ""
                End If
            Catch ex As Exception
                thePropertyRow("PreExistingImprovements") = ""
            End Try

            Dim repair As Double = 0

            ' Residential: 50 percent or more is substantially damaged. Non-residential: below 40
            ' is not substantially damaged, 40 up to 60 is possibly substantially damaged, and 60
            ' or more is substantially damaged. A value that cannot be parsed leaves repair at 0,
            ' which reads as "No Physical Damage".
            If thePropertyRow("StructureType") = "Residential" Then
                Try
                    ' "45.5%" parses to 45.5. A residential row then gets "Not Substantially
                    ' Damaged", and a non-residential row gets "Possibly Substantially Damaged".
                    ' The same thresholds run again after the percent-damaged helpers return.
                    repair = CDbl(thePropertyRow("PercentDamaged").replace("%", ""))
                Catch ex As Exception

                End Try

                ' Both comparisons test the same zero, so a zero percent, or one that could not be
                ' parsed, lands on "No Physical Damage".
                If repair = 0.0 Or repair = 0 Then
                    thePropertyRow("DamageMessage") = "No Physical Damage"
                Else
                    If repair < 50 Then
                        thePropertyRow("DamageMessage") = "Not Substantially Damaged"
                    Else
                        thePropertyRow("DamageMessage") = "Substantially Damaged, Required to meet Current Community/State Floodplain Management Requirements"
                    End If
                End If
            ElseIf thePropertyRow("StructureType") = "NonResidential" Then
                Try
                    repair = CDbl(thePropertyRow("PercentDamaged").replace("%", ""))
                Catch ex As Exception

                End Try

                If repair = 0.0 Or repair = 0 Then
                    thePropertyRow("DamageMessage") = "No Physical Damage"
                Else
                    If repair < 40 Then
                        thePropertyRow("DamageMessage") = "Not Substantially Damaged"
                    ElseIf repair >= 40 And repair < 60 Then
                        ' For example, 40 and 59.9 both give this message, and 60 moves to the
                        ' substantial message below.
                        thePropertyRow("DamageMessage") = "Possibly Substantially Damaged"
                    Else
                        thePropertyRow("DamageMessage") = "Substantially Damaged, Required to meet Current Community/State Floodplain Management Requirements"
                    End If
                End If
            End If

            ' This value is replaced later by gpd_repairReconstruction whenever that field is
            ' non-empty.
            thePropertyRow("RepairReconstruction") = theAssessment.RepairRecon

            Dim theCustomFields As New BELMETEC.CALMEVIO.BELMETEC.CustomFieldCollection
            theCustomFields = BELMETEC.CALMEVIO.BELMETEC.CustomField.GetCustomFieldForAssessment(theAssessment.AssessmentID)
            For Each akey As BELMETEC.CALMEVIO.BELMETEC.CustomField In theCustomFields
                ' Each custom field name is used directly as a column name. A name with no
                ' matching column throws, and the outer Catch then skips every later step,
                ' including the database updates.
                thePropertyRow(akey.CustomField) = akey.theValue
            Next

            ' Column names here must match the first table of theData exactly as written,
            ' including "DepreciationExpalnation".
            thePropertyRow("DepreciationExpalnation") = theAssessment.TheDepreciation.Explanation

            thePropertyRow("PropertyID") = wProperty.ThePropertyID
            thePropertyRow("AssessmentID") = theAssessment.AssessmentID

            ' When both the building value and the repair cost use method 1, the row's own
            ' computed figures feed GetPercentDamaged. Any other combination passes the stored
            ' summary values to GetPercentDamagedOther. Both return their results through the gpd_
            ' form fields read below.
            If tblOutputSummary_ValueOfBuildingID = 1 And tblOutputSummary_CostOFRepairsID = 1 Then
                ' Everything passed on this path is row text already formatted for display, such
                ' as TotalEstimatedDamages as "$7,035.60". GetPercentDamagedOther instead receives
                ' totalToCheck as a number.
                GetPercentDamaged(thePropertyRow("DamageMessage"), thePropertyRow("TotalEstimatedDamages"), thePropertyRow("ValueOfBuilding"), thePropertyRow("ComputedActualCashValue"), thePropertyRow("DepreciationPercent"), thePropertyRow("DepreciationDetermination"))
                Try
                    ' A gpd_repairReconstruction of "52.3%" gives 52.3 for filtering. An empty or
                    ' non-numeric value leaves percentageForFilter unset.
                    thePropertyRow("percentageForFilter") = CDbl(Replace(gpd_repairReconstruction, "%", ""))
                Catch ex As Exception

                End Try
            Else
                ' The gpd_ fields are read after the call and are not reset in this method.
                ' Whatever values they hold when the helper returns are the ones used below.
                GetPercentDamagedOther(thePropertyRow("DamageMessage"), tblOutputSummary_CostOFRepairsID, totalToCheck, tblOutputSummary_ContractorEstimate, tblOutputSummary_communityEstimate, tblOutputSummary_ValueOfBuildingID, tblAssessmentPreview_ComputedCashValue_workingvalue, tblOutputSummary_taxAssessment, tblOutputSummary_professionalAppraisal, thePropertyRow("DepreciationPercent"), thePropertyRow("DepreciationDetermination"), theAssessment.TheOutputSummary.FactorAdjustment)
                Try
                    ' On this path the filter percentage comes from gpd_PercentDamagedText, so
                    ' "38%" gives 38.
                    thePropertyRow("percentageForFilter") = CDbl(Replace(gpd_PercentDamagedText, "%", ""))
                Catch ex As Exception

                End Try
            End If

            ' The row's percentage and repair text, and the damage message, are replaced only when
            ' gpd_repairReconstruction is non-empty. The message is then recomputed from the
            ' returned percentage, using the same thresholds as above.
            If gpd_repairReconstruction.Length > 0 Then
                If tblOutputSummary_ValueOfBuildingID = 1 And tblOutputSummary_CostOFRepairsID = 1 Then
                    thePropertyRow("PercentDamaged") = gpd_repairReconstruction
                Else
                    thePropertyRow("PercentDamaged") = gpd_PercentDamagedText
                End If

                thePropertyRow("RepairReconstruction") = gpd_repairReconstruction

                ' The message recomputed here overrides the one set earlier from the appraisal
                ' data's percentage.
                If thePropertyRow("StructureType") = "Residential" Then
                    If tblOutputSummary_ValueOfBuildingID = 1 And tblOutputSummary_CostOFRepairsID = 1 Then
                        Try
                            ' A failed parse here leaves repair at the value computed from the
                            ' appraisal data, so the message falls back to that earlier
                            ' percentage.
                            repair = CDbl(gpd_repairReconstruction.Replace("%", ""))
                        Catch ex As Exception

                        End Try
                    Else
                        Try
                            repair = CDbl(gpd_PercentDamagedText.Replace("%", ""))
                        Catch ex As Exception

                        End Try
                    End If
                    If repair = 0.0 Or repair = 0 Then
                        thePropertyRow("DamageMessage") = "No Physical Damage"
                    Else
                        If repair < 50 Then
                            thePropertyRow("DamageMessage") = "Not Substantially Damaged"
                        Else
                            thePropertyRow("DamageMessage") = "Substantially Damaged, Required to meet Current Community/State Floodplain Management Requirements"
                        End If
                    End If
                ElseIf thePropertyRow("StructureType") = "NonResidential" Then
                    If tblOutputSummary_ValueOfBuildingID = 1 And tblOutputSummary_CostOFRepairsID = 1 Then
                        Try
                            repair = CDbl(gpd_repairReconstruction.Replace("%", ""))
                        Catch ex As Exception

                        End Try
                    Else
                        Try
                            ' This branch reads gpd_percentDamaged, a separate field from
                            ' gpd_PercentDamagedText, which the row's PercentDamaged and the
                            ' residential branch use.
                            repair = CDbl(gpd_percentDamaged.Replace("%", ""))
                        Catch ex As Exception

                        End Try
                    End If
                    If repair = 0.0 Or repair = 0 Then
                        thePropertyRow("DamageMessage") = "No Physical Damage"
                    Else
                        If repair < 40 Then
                            thePropertyRow("DamageMessage") = "Not Substantially Damaged"
                        ElseIf repair >= 40 And repair < 60 Then
                            thePropertyRow("DamageMessage") = "Possibly Substantially Damaged"
                        Else
                            thePropertyRow("DamageMessage") = "Substantially Damaged, Required to meet Current Community/State Floodplain Management Requirements"
                        End If
                    End If
                End If
            End If
            ' These updates are queued whether or not the block above ran, so an empty gpd_ value
            ' is written as an empty string. Single quotes are doubled because the values are
            ' placed inside quoted SQL literals.
            If tblOutputSummary_ValueOfBuildingID = 1 And tblOutputSummary_CostOFRepairsID = 1 Then
                ' On the method-1 path all three columns receive gpd_repairReconstruction. These
                ' statements use the column name RepairRecontstruction exactly as written here.
                arrayupdates.Add("Update tblAssessmentPreview Set PercentDamaged = '" & Replace(gpd_repairReconstruction, "'", "''") & "'  Where AssessmentId = '" & safeAssessmentID & "';")
                arrayupdates.Add("Update tblAssessmentPreview Set RepairRecontstruction = '" & Replace(gpd_repairReconstruction, "'", "''") & "'  Where AssessmentId = '" & safeAssessmentID & "';")
                arrayupdates.Add("Update tblAssessment Set RepairRecon = '" & Replace(gpd_repairReconstruction, "'", "''") & "'  Where AssessmentId = '" & safeAssessmentID & "';")
            Else
                ' On every other path PercentDamaged is written from gpd_PercentDamagedText, while
                ' the two repair columns still take gpd_repairReconstruction.
                arrayupdates.Add("Update tblAssessmentPreview Set PercentDamaged = '" & Replace(gpd_PercentDamagedText, "'", "''") & "'  Where AssessmentId = '" & safeAssessmentID & "';")
                arrayupdates.Add("Update tblAssessmentPreview Set RepairRecontstruction = '" & Replace(gpd_repairReconstruction, "'", "''") & "'  Where AssessmentId = '" & safeAssessmentID & "';")
                arrayupdates.Add("Update tblAssessment Set RepairRecon = '" & Replace(gpd_repairReconstruction, "'", "''") & "'  Where AssessmentId = '" & safeAssessmentID & "';")
            End If

            ' At least three statements are always queued by this point. They are sent together as
            ' one array, and a failure is swallowed, so the row is still returned.
            If arrayupdates.Count <> 0 Then
                ' ToArray yields an Object array in queue order, so the ComputedDamage statement,
                ' when it was queued, comes first.
                tosave = arrayupdates.ToArray

                Try
                    ' Any exception from sending the statements is discarded. The row is still
                    ' returned with the recomputed values even when the database was not updated.
                    BELMETEC.CALMEVIO.BELMETEC.Utilities.preformMasterQCUpdateForCell(tosave)
                Catch ex As Exception

                End Try
            End If

        Catch ex As Exception
            ' Throw with no operand rethrows the same exception with its original stack trace. The
            ' caller receives the exception instead of a partly filled row.
            Throw
        Finally
            ' Runs on both success and failure, so a failure anywhere inside the Try still empties
            ' the shared list before the next call.
            workingDamageItems.Clear()
        End Try

        ' Reached only when the Try completed. The row is still detached, because NewRow does not
        ' add it to any table.
        Return thePropertyRow

    End Function

#End Region

End Class
