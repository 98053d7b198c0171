' Builds the one-row DataTable behind the residential detailed report for one assessment. It loads
' the assessment, its property with square footage, and its preview, then fills the shared
' overrideHash with the assessment's overrides keyed by field ID, so a non-empty override replaces
' most stored values and ID fields become display text through lookups. Money amounts are written
' as currency strings and parsed back after stripping "$", so later totals depend on columns
' filled earlier. Overridden adjustment IDs are copied onto the property before handleAdjustments
' runs, and the shared workingDamageItems list feeds the damage breakdown and is cleared before
' the row is returned.
Imports BELMETEC.CALMEVIO.Data

Partial Public Class ReportUtility
    Inherits DataAccess

#Region "Residential Detailed Report"
    ''' <summary>
    ''' returns a datatable for the Residential Detailed Report
    ''' </summary>
    Public Shared Function GetResidentialDetailedReportData(AssessmentID As String) As DataTable

        ' reset the override hash
        overrideHash.Clear()

        ' lets fetch some info
        Dim dt As New DataTable
        ' Every column name written below must be defined by CreateResidentialDetailedReportTable,
        ' since a DataRow indexer throws on an unknown column name; the empty DataTable created on
        ' the line above is simply replaced.
        dt = CreateResidentialDetailedReportTable()

        ' we'll fetch what we need from the database
        '*********************************************************************************************
        Dim theAssessment As New Assessment
        ' The assessment is loaded first because its PropertyID and AssessmentID drive the
        ' property, square footage and later lookups.
        theAssessment = Assessment.GetAssessment(AssessmentID)
        Dim currentProperty As New TheProperty
        currentProperty = ThePropertyDB.getTheProperty(theAssessment.PropertyID)
        ' Square footage is fetched by this assessment's ID with the "Assessment" argument and
        ' attached to the property object.
        currentProperty.TheSquareFoot = SquareFoot.getSquareFootForAssessment(theAssessment.AssessmentID, "Assessment")
        Dim thePreview As New AssessmentPreview
        ' The preview supplies the cause, date and duration of damage and the summary values
        ' (computed value, percent damaged, appraisal, tax, contractor and community values) used
        ' near the end.
        thePreview = AssessmentPreviewDB.getAssessmentPreview(AssessmentID)
        '*********************************************************************************************

        Dim overridecol As New AssessmentOverrideCollection

        ' overrideHash is shared, not local, which is why it is cleared at the top of the method;
        ' without that, overrides from a previous call would mix into this report. Each override
        ' is stored under its PropertyFieldID, the same integer the lookups below get by casting a
        ' CALMEVIOWindowsFields value with CInt.
        overridecol = AssessmentOverride.getAssessmentOverrides(AssessmentID)
        For Each o As AssessmentOverride In overridecol
            overrideHash.Add(o.PropertyFieldID, o.NewValue)
        Next

        ' All fields go into this single row, which is added to the table only at the very end.
        Dim newrow As DataRow = dt.NewRow

        ' lets fill in all of the blanks here
        Dim checkval As String = ""

#Region "Application Info"

        ' subdivision
        checkval = overrideHash(CInt(Windows.CALMEVIOWindowsFields.Subdivision))
        ' Pattern used for most fields below: an empty override means the stored property value is
        ' shown, while any non-empty override text is copied as written, with no check of its
        ' format.
        If checkval = "" Then
            newrow("Subdivision") = currentProperty.Subdivision
        Else
            newrow("Subdivision") = checkval
        End If

        ' parcel number
        checkval = overrideHash(CInt(Windows.CALMEVIOWindowsFields.ParcelNumber))
        If checkval = "" Then
            newrow("Parcel") = currentProperty.ParcelNumber
        Else
            newrow("Parcel") = checkval
        End If

        ' lot
        checkval = overrideHash(CInt(Windows.CALMEVIOWindowsFields.LotNumber))
        If checkval = "" Then
            newrow("Lot") = currentProperty.LotNumber
        Else
            newrow("Lot") = checkval
        End If

        ' lowest floor elevation
        checkval = overrideHash(CInt(Windows.CALMEVIOWindowsFields.FloorElevation))
        If checkval = "" Then
            newrow("LowestFloorElevation") = currentProperty.FloorElevation
        Else
            newrow("LowestFloorElevation") = checkval
        End If

        ' datum
        checkval = overrideHash(CInt(Windows.CALMEVIOWindowsFields.Datum))
        If checkval = "" Then
            newrow("Datum") = currentProperty.Datum
        Else
            newrow("Datum") = checkval
        End If

        ' community name
        checkval = overrideHash(CInt(Windows.CALMEVIOWindowsFields.NFIPCommunityName))
        If checkval = "" Then
            ' Community name comes from the property's NFIPInfo, the same object that supplies the
            ' NFIP block further down.
            newrow("CommunityName") = currentProperty.NFIPInfo.CommunityName
        Else
            newrow("CommunityName") = checkval
        End If

        ' latitude
        checkval = overrideHash(CInt(Windows.CALMEVIOWindowsFields.Latitude))
        If checkval = "" Then
            newrow("Latitude") = currentProperty.Latitude
        Else
            newrow("Latitude") = checkval
        End If

        ' longitude
        checkval = overrideHash(CInt(Windows.CALMEVIOWindowsFields.Longitude))
        If checkval = "" Then
            newrow("Longitude") = currentProperty.Longitude
        Else
            newrow("Longitude") = checkval
        End If

#End Region

#Region "Building Owner and Insured Info"

        ' owner/insured name
        checkval = overrideHash(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressLastName)) & ", " & overrideHash(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressFirstName))
        ' The two override parts are joined with ", " before testing, so the text trims to ","
        ' only when both are empty; only then is the stored name used. If just one part is
        ' overridden, the result is that part plus the separator, for example "LastName, ", with
        ' nothing filled in from the property for the other half.
        If checkval.Trim = "," Then
            newrow("BName") = currentProperty.ThePropertyAddress.LastName & ", " + currentProperty.ThePropertyAddress.FirstName
        Else
            newrow("BName") = checkval
        End If

        ' address
        Dim tempstreetaddress As String = ""
        Dim tempaddress2 As String = ""
        Dim tempsuffix As String = ""


        tempstreetaddress = overrideHash(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressAddressLine1))
        tempaddress2 = overrideHash(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressAddressLine2))
        tempsuffix = overrideHash(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressStreetSuffix))

        If tempstreetaddress = "" Then
            tempstreetaddress = currentProperty.ThePropertyAddress.AddressLine1
        End If
        If tempaddress2 = "" Then
            tempaddress2 = currentProperty.ThePropertyAddress.AddressLine2
        End If
        If tempsuffix = "" Then
            ' The suffix is kept as an ID string here and only turned into text by
            ' StreetSuffix.getStreetSuffix when the street is built.
            tempsuffix = currentProperty.ThePropertyAddress.StreetSuffixID
        End If

        newrow("BStreet") = tempstreetaddress & " " & tempaddress2 & " " & StreetSuffix.getStreetSuffix(tempsuffix).StreetSuffix

        ' city
        checkval = overrideHash(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressCity))
        If checkval = "" Then
            newrow("BCity") = currentProperty.ThePropertyAddress.City
        Else
            newrow("BCity") = checkval
        End If

        ' County
        checkval = overrideHash(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressCounty))
        If checkval = "" Then
            ' County is stored as an ID and shown by name; the override is also an ID, and CInt
            ' throws if its text isn't numeric.
            newrow("BCounty") = County.getCounty(currentProperty.ThePropertyAddress.CountyID).County
        Else
            newrow("BCounty") = County.getCounty(CInt(checkval)).County
        End If

        ' State
        checkval = overrideHash(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressState))
        If checkval = "" Then
            ' State follows the county pattern: the stored ID or the overridden ID, each shown
            ' through State.getState.
            newrow("BState") = State.getState(currentProperty.ThePropertyAddress.StateID).State
        Else
            newrow("BState") = State.getState(CInt(checkval)).State
        End If

        ' zip code
        checkval = overrideHash(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressZip))
        If checkval = "" Then
            newrow("BZip") = currentProperty.ThePropertyAddress.Zip
        Else
            newrow("BZip") = checkval
        End If

        ' phone
        checkval = overrideHash(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressPhone))
        If checkval = "" Then
            newrow("BPhone") = currentProperty.ThePropertyAddress.AddressPhone
        Else
            newrow("BPhone") = checkval
        End If

        ' mailing owner/insured name
        checkval = overrideHash(CInt(Windows.CALMEVIOWindowsFields.OwnerAddressFirstName)) & ", " & overrideHash(CInt(Windows.CALMEVIOWindowsFields.OwnerAddressLastName))
        ' Same emptiness test as the building name, but here the override parts are joined first
        ' name then last name, while the stored fallback joins last name then first name.
        If checkval.Trim = "," Then
            newrow("MName") = currentProperty.OwnerAddress.LastName & ", " + currentProperty.OwnerAddress.FirstName
        Else
            newrow("MName") = checkval
        End If

        ' mailing address
        tempstreetaddress = overrideHash(CInt(Windows.CALMEVIOWindowsFields.OwnerAddressAddressLine1))
        tempaddress2 = overrideHash(CInt(Windows.CALMEVIOWindowsFields.OwnerAddressAddressLine2))
        tempsuffix = overrideHash(CInt(Windows.CALMEVIOWindowsFields.OwnerAddressStreetSuffix))

        ' The mailing address reuses the temporary variables from the building address; all three
        ' were just reassigned from the owner overrides, so nothing carries over from the building
        ' address.
        If tempstreetaddress = "" Then
            tempstreetaddress = currentProperty.OwnerAddress.AddressLine1
        End If
        If tempaddress2 = "" Then
            tempaddress2 = currentProperty.OwnerAddress.AddressLine2
        End If
        If tempsuffix = "" Then
            tempsuffix = currentProperty.OwnerAddress.StreetSuffixID
        End If

        ' Built the same way as the building street, with single-space joins and the suffix
        ' resolved through StreetSuffix.getStreetSuffix.
        newrow("MStreet") = tempstreetaddress & " " & tempaddress2 & " " & StreetSuffix.getStreetSuffix(tempsuffix).StreetSuffix

        ' city
        checkval = overrideHash(CInt(Windows.CALMEVIOWindowsFields.OwnerAddressCity))
        If checkval = "" Then
            newrow("MCity") = currentProperty.OwnerAddress.City
        Else
            newrow("MCity") = checkval
        End If

        ' County
        checkval = overrideHash(CInt(Windows.CALMEVIOWindowsFields.OwnerAddressCounty))
        If checkval = "" Then
            newrow("MCounty") = County.getCounty(currentProperty.OwnerAddress.CountyID).County
        Else
            newrow("MCounty") = County.getCounty(CInt(checkval)).County
        End If

        ' State
        checkval = overrideHash(CInt(Windows.CALMEVIOWindowsFields.OwnerAddressState))
        If checkval = "" Then
            newrow("MState") = State.getState(currentProperty.OwnerAddress.StateID).State
        Else
            newrow("MState") = State.getState(CInt(checkval)).State
        End If

        ' zip code
        checkval = overrideHash(CInt(Windows.CALMEVIOWindowsFields.OwnerAddressZip))
        If checkval = "" Then
            newrow("MZip") = currentProperty.OwnerAddress.Zip
        Else
            newrow("MZip") = checkval
        End If

        ' phone
        checkval = overrideHash(CInt(Windows.CALMEVIOWindowsFields.OwnerAddressPhone))
        If checkval = "" Then
            newrow("MPhone") = currentProperty.OwnerAddress.AddressPhone
        Else
            newrow("MPhone") = checkval
        End If

        ' care of
        checkval = overrideHash(CInt(Windows.CALMEVIOWindowsFields.OwnerAddressCareOf))
        If checkval = "" Then
            ' Care-of exists only on the mailing address and has no building counterpart.
            newrow("CareOf") = currentProperty.OwnerAddress.CareOf
        Else
            newrow("CareOf") = checkval
        End If

#End Region

#Region "Damage Info"

        ' year of construction
        checkval = overrideHash(CInt(Windows.CALMEVIOWindowsFields.YearOfConstruction))
        If checkval = "" Then
            ' The depreciation wording further down tests the length of the stored year of
            ' construction, so an override shown here does not change that later choice.
            newrow("YearOfConstruction") = currentProperty.YearOfConstruction
        Else
            newrow("YearOfConstruction") = checkval
        End If

        ' cause of damage
        newrow("CauseOfDamage") = thePreview.CauseOfDamage

        ' date of flood damage
        newrow("DateOfDamage") = thePreview.DateOfDamage

        ' duration of flood
        newrow("DurationOfFlood") = thePreview.Duration

#End Region

#Region "Exterior Description of Principal Structure"

        ' residence information
        checkval = overrideHash(CInt(Windows.CALMEVIOWindowsFields.ResidenceInformation))
        If checkval = "" Then
            newrow("ResidenceInfo") = currentProperty.ResidenceInformation
        Else
            newrow("ResidenceInfo") = checkval
        End If

        ' type
        checkval = overrideHash(CInt(Windows.CALMEVIOWindowsFields.ResidenceType))
        If checkval = "" Then
            ' Residence type is shown through its lookup; the overridden ID is also copied onto
            ' the property later, before handleAdjustments.
            newrow("Type") = ResidenceType.getResidenceTypeInfo(currentProperty.ResidenceTypeID).ResidenceType
        Else
            newrow("Type") = ResidenceType.getResidenceTypeInfo(CInt(checkval)).ResidenceType
        End If

        ' foundation
        checkval = overrideHash(CInt(Windows.CALMEVIOWindowsFields.AdjustmentsFoundation))
        If checkval = "" Then
            ' For the six adjustment fields, stored IDs 0 and 1 both print "Not Provided" without
            ' a lookup; an override skips that test and is always looked up, so an override of "1"
            ' shows whatever text the lookup returns for ID 1.
            If currentProperty.TheAdjustments.FoundationID = 1 Or currentProperty.TheAdjustments.FoundationID = 0 Then
                newrow("Foundation") = "Not Provided"
            Else
                newrow("Foundation") = FoundationDB.GetFoundationType(currentProperty.TheAdjustments.FoundationID).FoundationType
            End If
        Else
            newrow("Foundation") = FoundationDB.GetFoundationType(CInt(checkval)).FoundationType
        End If

        ' superstructure
        checkval = overrideHash(CInt(Windows.CALMEVIOWindowsFields.AdjustmentsSuperstructure))
        If checkval = "" Then
            If currentProperty.TheAdjustments.SuperstructureID = 1 Or currentProperty.TheAdjustments.SuperstructureID = 0 Then
                newrow("Superstructure") = "Not Provided"
            Else
                newrow("Superstructure") = SuperStructureDB.GetSuperstructureType(currentProperty.TheAdjustments.SuperstructureID).SuperStructureType
            End If
        Else
            newrow("Superstructure") = SuperStructureDB.GetSuperstructureType(CInt(checkval)).SuperStructureType
        End If

        '  roof structure 
        checkval = overrideHash(CInt(Windows.CALMEVIOWindowsFields.AdjustmentsRoofing))
        If checkval = "" Then
            If currentProperty.TheAdjustments.RoofingID = 1 Or currentProperty.TheAdjustments.RoofingID = 0 Then
                newrow("RoofCovering") = "Not Provided"
            Else
                newrow("RoofCovering") = RoofingDB.GetRoofingType(currentProperty.TheAdjustments.RoofingID).RoofingType
            End If
        Else
            newrow("RoofCovering") = RoofingDB.GetRoofingType(CInt(checkval)).RoofingType
        End If

        'exterior finish
        checkval = overrideHash(CInt(Windows.CALMEVIOWindowsFields.AdjustmentsExteriorFinish))
        If checkval = "" Then
            If currentProperty.TheAdjustments.ExteriorFinishID = 1 Or currentProperty.TheAdjustments.ExteriorFinishID = 0 Then
                newrow("ExteriorFinish") = "Not Provided"
            Else
                newrow("ExteriorFinish") = ExteriorFinishDB.GetExteriorFinishType(currentProperty.TheAdjustments.ExteriorFinishID).ExteriorFinishType
            End If
        Else
            newrow("ExteriorFinish") = ExteriorFinishDB.GetExteriorFinishType(CInt(checkval)).ExteriorFinishType
        End If

        ' hvac
        checkval = overrideHash(CInt(Windows.CALMEVIOWindowsFields.AdjustmentsHVAC))
        If checkval = "" Then
            If currentProperty.TheAdjustments.HVACID = 1 Or currentProperty.TheAdjustments.HVACID = 0 Then
                newrow("HVAC") = "Not Provided"
            Else
                newrow("HVAC") = HVACDB.GetHVACType(currentProperty.TheAdjustments.HVACID).HVACType
            End If
        Else
            newrow("HVAC") = HVACDB.GetHVACType(CInt(checkval)).HVACType
        End If

        'floor or story
        checkval = overrideHash(CInt(Windows.CALMEVIOWindowsFields.AdjustmentsStory))
        If checkval = "" Then
            If currentProperty.TheAdjustments.StoryID = 1 Or currentProperty.TheAdjustments.StoryID = 0 Then
                newrow("Story") = "Not Provided"
            Else
                newrow("Story") = StoryDB.GetStoryType(currentProperty.TheAdjustments.StoryID).StoryType
            End If
        Else
            newrow("Story") = StoryDB.GetStoryType(CInt(checkval)).StoryType
        End If

        ' quality
        checkval = overrideHash(CInt(Windows.CALMEVIOWindowsFields.Quality))
        If checkval = "" Then
            ' Quality has no 0/1 shortcut: the stored ID is passed to Quality.getQuality as it is.
            newrow("Quality") = Quality.getQuality(currentProperty.QualityID).Quality
        Else
            newrow("Quality") = Quality.getQuality(CInt(checkval)).Quality
        End If


#End Region

#Region "Inspector Info"

        ' inspector name
        newrow("InspectorName") = theAssessment.TheInspector.InspectorName
        ' date of inspection
        newrow("InspectionDate") = theAssessment.DateOfAssessment
        ' inspector phone
        newrow("InspectorPhone") = theAssessment.TheInspector.InspectorPhoneNumber

        ' depth of flood above floor
        newrow("DepthAboveFloor") = theAssessment.DepthOfFloodAboveFloor

#End Region

#Region "National Flood Insurance Program (NFIP) Floodplain Management Coordination"

        ' NFIP CRS community number
        checkval = overrideHash(CInt(Windows.CALMEVIOWindowsFields.NFIPCommunityNameID))
        If checkval = "" Then
            ' NFIP values come from the property's NFIPInfo unless overridden; the number, panel,
            ' suffix, date and base flood elevation are copied as text, while zone and floodway
            ' are IDs resolved through their lookups.
            newrow("NFIPID") = currentProperty.NFIPInfo.CommunityNameID
        Else
            newrow("NFIPID") = checkval
        End If


        ' legal effective flood insurance rate map(FIRM)/panel no.
        checkval = overrideHash(CInt(Windows.CALMEVIOWindowsFields.NFIPFirmPanelNumber))
        If checkval = "" Then
            newrow("FirmPanel") = currentProperty.NFIPInfo.FirmPanelNumber
        Else
            newrow("FirmPanel") = checkval
        End If

        ' suffix
        checkval = overrideHash(CInt(Windows.CALMEVIOWindowsFields.NFIPSuffix))
        If checkval = "" Then
            newrow("Suffix") = currentProperty.NFIPInfo.Suffix
        Else
            newrow("Suffix") = checkval
        End If

        ' date
        checkval = overrideHash(CInt(Windows.CALMEVIOWindowsFields.NFIPFirmPanelDate))
        If checkval = "" Then
            newrow("DateOfFirmPanel") = currentProperty.NFIPInfo.FirmPanelDate
        Else
            newrow("DateOfFirmPanel") = checkval
        End If

        ' zone
        checkval = overrideHash(CInt(Windows.CALMEVIOWindowsFields.NFIPFirmZoneID))
        If checkval = "" Then
            newrow("FirmZone") = FirmZoneDB.getFirmZone(currentProperty.NFIPInfo.FirmZoneID).FirmZone
        Else
            ' Zone and floodway overrides go through CInt, so non-numeric override text throws
            ' here instead of being shown.
            newrow("FirmZone") = FirmZoneDB.getFirmZone(CInt(checkval)).FirmZone
        End If

        ' base flood elevation
        checkval = overrideHash(CInt(Windows.CALMEVIOWindowsFields.NFIPBaseFloodElevation))
        If checkval = "" Then
            newrow("BFE") = currentProperty.NFIPInfo.BaseFloodElevation
        Else
            newrow("BFE") = checkval
        End If

        ' regulation-flood way
        checkval = overrideHash(CInt(Windows.CALMEVIOWindowsFields.NFIPFloodwayID))
        If checkval = "" Then
            newrow("RegFloodway") = FloodWayTypeDB.getFloodWayType(currentProperty.NFIPInfo.FloodWayID).FloodWay
        Else
            newrow("RegFloodway") = FloodWayTypeDB.getFloodWayType(CInt(checkval)).FloodWay
        End If

        ' Community use comes straight from the assessment, with no override check.
        newrow("CommunityInfo") = theAssessment.CommunityUse

#End Region

#Region "Assessment Info"
        ' default image
        newrow("Image1") = "file://" & getDefaultImage(AssessmentID)
        newrow("Image2") = "file://" & getSecondImageImage(AssessmentID)

        ' total square feet
        newrow("TotalSqFt") = theAssessment.TheSquareFoot.TotalSquareFoot

        ' cost per sq ft is theoretical at this point
        If theAssessment.TheDepreciation.Explanation = "No physical damage for this structure." Then
            ' The exact Explanation text "No physical damage for this structure." works as a
            ' switch throughout the method: when it matches, cost fields show "Not Provided" or
            ' "$0.00" and the damage message can become "No Physical Damage". Any other text,
            ' including a slightly different wording, takes the normal branch.
            newrow("CostPerSqFt") = "Not Provided"
        Else
            newrow("CostPerSqFt") = String.Format("{0:C}", theAssessment.BaseCostPerSF)
        End If

        ' geographic adjustment
        If theAssessment.TheDepreciation.Explanation = "No physical damage for this structure." Then
            newrow("GeographicAdjustment") = "Not Provided"
        Else
            ' The geographic adjustment is shown as the raw multiplier, not as currency; the
            ' no-damage branch of the refinement block below writes this column twice more.
            newrow("GeographicAdjustment") = theAssessment.LocalMultiplier
        End If

        ' This would be the unit cost for this structure without any refinements
        If theAssessment.TheDepreciation.Explanation = "No physical damage for this structure." Then
            newrow("BaseCost") = "Not Provided"
        Else
            ' Base cost is total square feet times base cost per square foot times the local
            ' multiplier, for example 1,600 × $100.00 × 1.2 = $192,000.00; this currency string is
            ' parsed back later to build the total replacement cost.
            newrow("BaseCost") = String.Format("{0:C}", CDbl(theAssessment.TheSquareFoot.TotalSquareFoot) * theAssessment.BaseCostPerSF * CDbl(theAssessment.LocalMultiplier))
        End If

        Dim depreciationpercent As Double
        depreciationpercent = theAssessment.TheDepreciation.DepreciationValue

        Dim valueIn As String

        Try
            ' DepreciationValue is treated as a factor and shown as its distance from 100 percent:
            ' 0.85 gives |85 − 100| = "15.00 %". If the value can't be converted, the Catch shows
            ' "N/A".
            valueIn = Format(Math.Abs((theAssessment.TheDepreciation.DepreciationValue * 100) - 100), "0.00") & " %"

        Catch ex As Exception
            valueIn = "N/A"
        End Try

        newrow("DepreciationPercent") = valueIn


#End Region

#Region "Cost Breakdown"

        ' adjustments
        Dim refinementItem As Refinement
        Dim refinementcollection As New ArrayList
        ' Refinements fill numbered column groups in collection order starting at Adjustment1, so
        ' the table must define at least as many groups as the assessment has refinements.
        refinementcollection = Refinement.getRefinements_AssessmentID(theAssessment.AssessmentID)
        Dim iCount As Integer = 1
        Dim refinementTotal As Double = 0
        For Each refinementItem In refinementcollection
            newrow("Adjustment" & iCount & "Name") = refinementItem.Refinement
            newrow("Adjustment" & iCount & "Qty") = refinementItem.Quantity
            newrow("Adjustment" & iCount & "Unit") = refinementItem.Units
            newrow("Adjustment" & iCount & "UnitCost") = String.Format("{0:C}", refinementItem.UnitCost)
            ' Item cost is quantity times unit cost, for example 4 × $25.50 = "$102.00".
            newrow("Adjustment" & iCount & "ItemCost") = String.Format("{0:C}", refinementItem.Quantity * refinementItem.UnitCost)
            ' The running total is rebuilt from the formatted text, so it adds amounts already
            ' rounded to cents by the currency format rather than the raw products.
            refinementTotal += CDbl(newrow("Adjustment" & iCount & "ItemCost").Replace("$", ""))
            iCount += 1
        Next

        'additional adjustments
        ' 1
        newrow("AddAdj1Name") = theAssessment.TheAdditionalAdjustments.AddRefine1Name
        ' The three additional adjustments and two lump sums are always written and added, even
        ' when unused; a zero quantity or value adds $0.00 to the total.
        newrow("AddAdj1Qty") = theAssessment.TheAdditionalAdjustments.AddRefine1Qty
        newrow("AddAdj1UnitCost") = String.Format("{0:C}", theAssessment.TheAdditionalAdjustments.AddRefine1UnitCost)
        newrow("AddAdj1ItemCost") = String.Format("{0:C}", theAssessment.TheAdditionalAdjustments.AddRefine1Qty * theAssessment.TheAdditionalAdjustments.AddRefine1UnitCost)
        refinementTotal += CDbl(newrow("AddAdj1ItemCost").Replace("$", ""))
        '2
        newrow("AddAdj2Name") = theAssessment.TheAdditionalAdjustments.AddRefine2Name
        newrow("AddAdj2Qty") = theAssessment.TheAdditionalAdjustments.AddRefine2Qty
        newrow("AddAdj2UnitCost") = String.Format("{0:C}", theAssessment.TheAdditionalAdjustments.AddRefine2UnitCost)
        newrow("AddAdj2ItemCost") = String.Format("{0:C}", theAssessment.TheAdditionalAdjustments.AddRefine2Qty * theAssessment.TheAdditionalAdjustments.AddRefine2UnitCost)
        refinementTotal += CDbl(newrow("AddAdj2ItemCost").Replace("$", ""))
        ' 3
        newrow("AddAdj3Name") = theAssessment.TheAdditionalAdjustments.AddRefine3Name
        newrow("AddAdj3Qty") = theAssessment.TheAdditionalAdjustments.AddRefine3Qty
        newrow("AddAdj3UnitCost") = String.Format("{0:C}", theAssessment.TheAdditionalAdjustments.AddRefine3UnitCost)
        newrow("AddAdj3ItemCost") = String.Format("{0:C}", theAssessment.TheAdditionalAdjustments.AddRefine3Qty * theAssessment.TheAdditionalAdjustments.AddRefine3UnitCost)
        refinementTotal += CDbl(newrow("AddAdj3ItemCost").Replace("$", ""))
        ' 4
        newrow("LumpSum1Name") = theAssessment.TheAdditionalAdjustments.LumpSumRefine1Name

        ' Lump sums carry a single cost value with no quantity or unit cost.
        newrow("LumpSum1Cost") = String.Format("{0:C}", theAssessment.TheAdditionalAdjustments.LumpSumRefine1Value)
        refinementTotal += CDbl(newrow("LumpSum1Cost").Replace("$", ""))
        '5
        newrow("LumpSum2Name") = theAssessment.TheAdditionalAdjustments.LumpSumRefine2Name
        newrow("LumpSum2Cost") = String.Format("{0:C}", theAssessment.TheAdditionalAdjustments.LumpSumRefine2Value)
        refinementTotal += CDbl(newrow("LumpSum2Cost").Replace("$", ""))

        'LOCAL MULTIPLIER FOR REFINEMENTS PRIOR TO DAMAGE ITEM
        If theAssessment.TheDepreciation.Explanation = "No physical damage for this structure." Then
            ' In the no-damage case the column is briefly set to "0.00" and read back as the
            ' multiplier, so the refinement total becomes zero (for example $5,000.00 × 0 = 0),
            ' after which the column is restored to "Not Provided".
            newrow("GeographicAdjustment") = "0.00"
            refinementTotal = refinementTotal * CDbl(newrow("GeographicAdjustment"))
            newrow("GeographicAdjustment") = "Not Provided"
        Else
            ' This reads the multiplier that GeographicAdjustment shows above; a multiplier not
            ' yet entered counts as 0, as in BaseCost. Example: $10,000.00 of refinements with
            ' multiplier 1.1 gives 11,000.
            refinementTotal = refinementTotal * CDbl(theAssessment.LocalMultiplier)
        End If

        ' reference documentation
        newrow("ReferenceDoc") = theAssessment.TheDepreciation.ReferenceDocument

        ' date on reference document
        newrow("ReferenceDate") = theAssessment.TheDepreciation.PublicationDate

        ' total refinements

        newrow("TotalRefinements") = String.Format("{0:C}", refinementTotal)

        ' total replacement cost
        If theAssessment.TheDepreciation.Explanation = "No physical damage for this structure." Then
            ' With no damage both replacement figures are "$0.00", and every damage row below then
            ' parses that zero, giving zero item costs and values.
            newrow("TotalReplacementCost") = "$0.00"
            newrow("RplcCostPerSqFt") = "$0.00"

        Else
            ' Total replacement cost adds the refinement total to the base cost parsed from its
            ' currency string: $9,600.00 + $192,000.00 = $201,600.00.
            newrow("TotalReplacementCost") = String.Format("{0:C}", refinementTotal + CDbl(newrow("BaseCost").Replace("$", "")))
            ' Cost per square foot divides that total by the TotalSqFt column, for example
            ' $201,600.00 / 1,600 = "$126.00". Because the division is in Double, a zero square
            ' footage yields infinity or NaN instead of an exception.
            newrow("RplcCostPerSqFt") = String.Format("{0:C}", CDbl(newrow("TotalReplacementCost").replace("$", "")) / CDbl(newrow("TotalSqFt").Replace("$", "")))
        End If

        Dim tempstring As String = ""
        ' IDs below 3 are general choices, and ID 1 reads "Based on age of structure" only when
        ' the stored year of construction is longer than two characters, otherwise "Not Provided".
        ' IDs 3 to 8 map to condition ratings 1 to 6 and 9 to "Other"; any ID without a case, such
        ' as a negative one or 10, leaves the text empty.
        If theAssessment.TheDepreciation.DepreciationValueID < 3 Then
            If currentProperty.YearOfConstruction.Length > 2 Then
                Select Case theAssessment.TheDepreciation.DepreciationValueID
                    Case 0
                        tempstring = "Not Provided"
                    Case 1
                        tempstring = "Based on age of structure"
                    Case 2
                        tempstring = "Other"
                End Select
            Else
                Select Case theAssessment.TheDepreciation.DepreciationValueID
                    Case 0
                        tempstring = "Not Provided"
                    Case 1
                        tempstring = "Not Provided"
                    Case 2
                        tempstring = "Other"
                End Select
            End If

        Else
            Select Case theAssessment.TheDepreciation.DepreciationValueID
                Case 3
                    tempstring = "Rating 1 - Very Poor Condition"
                Case 4
                    tempstring = "Rating 2 - Requires Extensive Repairs"
                Case 5
                    tempstring = "Rating 3 - Requires Some Repairs"
                Case 6
                    tempstring = "Rating 4 - Average Condition"
                Case 7
                    tempstring = "Rating 5 - Above Average Condition"
                Case 8
                    tempstring = "Rating 6 - Excellent Condition"
                Case 9
                    tempstring = "Other"
            End Select

        End If

        newrow("DepreciationDetermination") = tempstring
        ' The explanation is shown verbatim, including the no-damage sentence used as a switch
        ' above.
        newrow("DepreciationOther") = theAssessment.TheDepreciation.Explanation
#End Region

#Region " getting the values out of the override hash for replacement cost"

        ' The adjustment and residence type overrides are written onto the property object so
        ' handleAdjustments works with the overridden IDs; appending "" turns a missing value into
        ' an empty string, and an override of "0" is ignored like an empty one, leaving the stored
        ' ID.
        If overrideHash(CInt(Windows.CALMEVIOWindowsFields.AdjustmentsFoundation)) & "" <> "" AndAlso overrideHash(CInt(Windows.CALMEVIOWindowsFields.AdjustmentsFoundation)) <> 0 Then  'foundation
            currentProperty.TheAdjustments.FoundationID = CInt(overrideHash(CInt(Windows.CALMEVIOWindowsFields.AdjustmentsFoundation)))
        End If
        If overrideHash(CInt(Windows.CALMEVIOWindowsFields.AdjustmentsRoofing)) & "" <> "" AndAlso overrideHash(CInt(Windows.CALMEVIOWindowsFields.AdjustmentsRoofing)) <> 0 Then   'roof structure
            currentProperty.TheAdjustments.RoofingID = CInt(overrideHash(CInt(Windows.CALMEVIOWindowsFields.AdjustmentsRoofing)))
        End If
        If overrideHash(CInt(Windows.CALMEVIOWindowsFields.AdjustmentsSuperstructure)) & "" <> "" AndAlso overrideHash(CInt(Windows.CALMEVIOWindowsFields.AdjustmentsSuperstructure)) <> 0 Then   'superstructure
            currentProperty.TheAdjustments.SuperstructureID = CInt(overrideHash(CInt(Windows.CALMEVIOWindowsFields.AdjustmentsSuperstructure)))
        End If
        If overrideHash(CInt(Windows.CALMEVIOWindowsFields.AdjustmentsHVAC)) & "" <> "" AndAlso overrideHash(CInt(Windows.CALMEVIOWindowsFields.AdjustmentsHVAC)) <> 0 Then   'HVAC
            currentProperty.TheAdjustments.HVACID = CInt(overrideHash(CInt(Windows.CALMEVIOWindowsFields.AdjustmentsHVAC)))
        End If
        If overrideHash(CInt(Windows.CALMEVIOWindowsFields.AdjustmentsExteriorFinish)) & "" <> "" AndAlso overrideHash(CInt(Windows.CALMEVIOWindowsFields.AdjustmentsExteriorFinish)) <> 0 Then   'ExteriorFinish
            currentProperty.TheAdjustments.ExteriorFinishID = CInt(overrideHash(CInt(Windows.CALMEVIOWindowsFields.AdjustmentsExteriorFinish)))
        End If
        If overrideHash(CInt(Windows.CALMEVIOWindowsFields.AdjustmentsStory)) & "" <> "" AndAlso overrideHash(CInt(Windows.CALMEVIOWindowsFields.AdjustmentsStory)) <> 0 Then   'storyid
            currentProperty.TheAdjustments.StoryID = CInt(overrideHash(CInt(Windows.CALMEVIOWindowsFields.AdjustmentsStory)))
        End If
        If overrideHash(CInt(Windows.CALMEVIOWindowsFields.ResidenceType)) & "" <> "" AndAlso overrideHash(CInt(Windows.CALMEVIOWindowsFields.ResidenceType)) <> 0 Then    'ResidenceTypeID
            currentProperty.ResidenceTypeID = CInt(overrideHash(CInt(Windows.CALMEVIOWindowsFields.ResidenceType)))
        End If


        ' This call must come after the ID copies above, since it receives the modified property
        ' along with the row.
        handleAdjustments(newrow, currentProperty)
#End Region

#Region "Damage Breakdown"
        ' lets load our collection with damageitems
        Dim damageitemcollection As ArrayList
        ' These stored damage items are used only to look up each row's percent damaged by
        ' matching the damage name.
        damageitemcollection = DamageItem.getDamageItems_AssessmentID(theAssessment.AssessmentID)

        ' probably want a count to help us get the info in at the right location
        iCount = 1

        Dim dblTotalEstimatedDamages As Double = 0

        ' The rows themselves come from the shared workingDamageItems list after it passes through
        ' checkForRounding, so its order and count set which numbered Damage column groups are
        ' filled.
        workingDamageItems = checkForRounding(workingDamageItems)

        ' we'll loop through the collection
        For Each damageEntry As DamageItem In workingDamageItems
            Dim damageMatch As New DamageItem
            For Each damageMatch In damageitemcollection
                ' If no name matches, the loop ends with damageMatch holding the last item
                ' enumerated, or the new empty item when the collection is empty, and that item's
                ' percent is used.
                If damageMatch.Damage = damageEntry.Damage Then Exit For
            Next
            newrow("Damage" & iCount & "Name") = damageEntry.Damage
            newrow("Damage" & iCount & "Percent") = damageMatch.percentDamaged
            ' PercentMultiplier rounded to one decimal is used as a percentage of the total
            ' replacement cost: 12.5 on $200,000.00 gives an item cost of $25,000.00.
            newrow("Damage" & iCount & "Breakdown") = Math.Round(damageEntry.PercentMultiplier, 1)
            Dim temp As Double = Math.Round(damageEntry.PercentMultiplier, 1) / 100
            newrow("Damage" & iCount & "ItemCost") = String.Format("{0:C}", CDbl(newrow("TotalReplacementCost").Replace("$", "") * temp))
            Dim temp1 As Double = damageMatch.percentDamaged / 100
            ' Value is the item cost times the matched percent damaged, so 40 on $25,000.00 gives
            ' $10,000.00; these values are summed into the total estimated damages.
            newrow("Damage" & iCount & "Value") = String.Format("{0:C}", CDbl(newrow("Damage" & iCount & "ItemCost").Replace("$", "")) * temp1)

            dblTotalEstimatedDamages += CDbl(newrow("Damage" & iCount & "Value").Replace("$", ""))
            iCount += 1
        Next
        Dim totalDamageAmount As Double
        iCount = 1
        totalDamageAmount = 0

        Dim totalRplcCost As Double = CDbl(newrow("TotalReplacementCost").Replace("$", ""))

        Dim difference As Double = 0


        ' A second pass sums the item cost columns so the rounded shares can be compared with the
        ' total replacement cost; the name match repeated here does not affect the sum.
        For Each damageEntry As DamageItem In workingDamageItems
            Dim damageMatch As New DamageItem
            For Each damageMatch In damageitemcollection
                If damageMatch.Damage = damageEntry.Damage Then Exit For
            Next
            If iCount > 0 Then
                Dim damageItemCost As Double = CDbl(newrow("Damage" & iCount & "ItemCost"))
                totalDamageAmount += damageItemCost
            End If
            iCount += 1
        Next
        ' Difference is the sum of item costs minus the replacement cost, rounded to cents: three
        ' items of $33,333.33 against $100,000.00 give −0.01.
        difference = Math.Round(totalDamageAmount - totalRplcCost, 2)

        'adjust biggest price item
        Dim dblCompareValue As Double
        Dim intBiggestAmount As Integer = 0
        Dim dblBiggestValue As Double = 0
        iCount = 1
        ' When the sum is too high, the largest item cost is lowered by the difference; when it is
        ' too low, the loop in the Else keeps the smallest item cost and raises it, so the
        ' example's −0.01 adds one cent to the smallest item and the sum meets the replacement
        ' cost. Ties keep the first item, since the comparisons are strict. The Value columns and
        ' total estimated damages computed earlier are not recalculated.
        If difference <> 0 AndAlso workingDamageItems.Count > 0 Then
            If difference > 0 Then

                For Each damageEntry As DamageItem In workingDamageItems
                    If iCount = 1 Then
                        dblBiggestValue = CDbl(newrow("Damage" & iCount & "ItemCost"))
                        intBiggestAmount = iCount
                    Else
                        dblCompareValue = CDbl(newrow("Damage" & iCount & "ItemCost"))
                        If dblBiggestValue < dblCompareValue Then
                            intBiggestAmount = iCount
                            dblBiggestValue = dblCompareValue
                        End If
                    End If
                    iCount += 1
                Next
                newrow("Damage" & intBiggestAmount & "ItemCost") = String.Format("{0:C}", CDbl(newrow("Damage" & intBiggestAmount & "ItemCost")) - difference)
            Else
                For Each damageEntry As DamageItem In workingDamageItems
                    If iCount = 1 Then
                        dblBiggestValue = CDbl(newrow("Damage" & iCount & "ItemCost"))
                        intBiggestAmount = iCount
                    Else
                        dblCompareValue = CDbl(newrow("Damage" & iCount & "ItemCost"))
                        If dblBiggestValue > dblCompareValue Then
                            intBiggestAmount = iCount
                            dblBiggestValue = dblCompareValue
                        End If
                    End If
                    iCount += 1
                Next
                newrow("Damage" & intBiggestAmount & "ItemCost") = String.Format("{0:C}", CDbl(newrow("Damage" & intBiggestAmount & "ItemCost")) - difference)
            End If

        End If

        ' The shared list is emptied after use so these rows do not carry into the next call.
        workingDamageItems.Clear()

        ' computed actual cash value
        If theAssessment.TheDepreciation.Explanation = "No physical damage for this structure." Then
            newrow("ComputedActualCashValue") = "$0.00"
        Else
            ' The computed actual cash value is taken from the preview as it is, while the
            ' no-damage case forces "$0.00".
            newrow("ComputedActualCashValue") = thePreview.ComputedValue
        End If


        ' total estimated damages
        newrow("TotalEstimatedDamages") = String.Format("{0:C}", dblTotalEstimatedDamages)

        ' fill in the rest with stuff from the card (an apparent replacement for the stuff above and below...)
        newrow("ValueOfBuilding") = thePreview.ValueDetermination
        newrow("CostOfRepair") = thePreview.CostDetermination
        ' The "0.0%" format multiplies by 100, so a stored 0.523 prints "52.3%"; the damage
        ' message below parses this text back.
        newrow("PercentDamaged") = String.Format("{0:0.0%}", thePreview.PercentDamaged)

        'PREEXISTING IMPROVEMENTS IS ALWAYS A NUMBER WITH PERCENT SIGN
        Try
            ' The improvements value is shown with " %" appended; when the value is empty the text
            ' is just " %" and is blanked, and a failure reading the summary also leaves it blank.
            newrow("PreExistingImprovements") = theAssessment.TheOutputSummary.PreExistingImprovements & " %"

            If newrow("PreExistingImprovements").ToString = " %" Then
                newrow("PreExistingImprovements") = ""
            End If

        Catch ex As Exception
            newrow("PreExistingImprovements") = ""
        End Try

        '********************************************

        If theAssessment.TheDepreciation.Explanation = "No physical damage for this structure." Then
            newrow("Appraisal") = "Not Provided"
        Else
            newrow("Appraisal") = String.Format("{0:C}", thePreview.AppraisalValue)
        End If
        ' Tax assessment is formatted as currency, while the tax factor and tax value are copied
        ' unformatted.
        newrow("TaxAssessment") = String.Format("{0:C}", theAssessment.TheOutputSummary.TaxAssessment)
        newrow("TaxFactor") = theAssessment.TheOutputSummary.FactorAdjustment
        newrow("TaxValue") = thePreview.TaxValue

        If theAssessment.TheDepreciation.Explanation = "No physical damage for this structure." Then
            newrow("ContractorValue") = "Not Provided"
            newrow("CommunityValue") = "Not Provided"
        Else
            ' Contractor and community values come from the preview unformatted and, like the
            ' appraisal, read "Not Provided" in the no-damage case.
            newrow("ContractorValue") = thePreview.ContractorValue
            newrow("CommunityValue") = thePreview.CommunityValue
        End If


        Dim doubleCalc As Double = 0
        Try
            ' Stripping "%" turns "52.3%" into 52.3, on the same 0 to 100 scale as the 50
            ' threshold; if parsing fails, the empty Catch leaves 0.
            doubleCalc = CDbl(newrow("PercentDamaged").replace("%", ""))
        Catch ex As Exception

        End Try

        ' checking for substantial damage

        If doubleCalc < 50 And doubleCalc > 0 Then
            ' A percent above 0 and below 50 is not substantial and 50 or more is substantial; 0
            ' reads "No Physical Damage" only with the no-damage explanation, and everything else,
            ' such as 0 without it, a negative value or an unparsable one, reads "Data Entry
            ' Incomplete".
            newrow("DamageMessage") = "Not Substantially Damaged"
        ElseIf doubleCalc = 0 And theAssessment.TheDepreciation.Explanation = "No physical damage for this structure." Then
            newrow("DamageMessage") = "No Physical Damage"
        ElseIf doubleCalc >= 50 Then
            newrow("DamageMessage") = "Substantially Damaged, Required to meet Current Community/State Floodplain Management Requirements"
        Else
            newrow("DamageMessage") = "Data Entry Incomplete"
        End If

        ' Repair/reconstruction uses the same percent format, so 0.25 prints "25.0%".
        newrow("RepairReconstruction") = String.Format("{0:0.0%}", theAssessment.RepairRecon)

#End Region

        'add the custom field
#Region "Custom Field Block"
        Dim cfc As New CustomFieldCollection
        cfc = CustomField.GetCustomFieldForAssessment(AssessmentID)
        Dim cf As CustomField
        Dim recordCount As Integer = cfc.Count
        If recordCount > 3 Then recordCount = 3
        ' scount is declared As Object, so the Select Case and the increment work on a boxed
        ' integer through late binding.
        Dim scount As Object
        ' The three custom field slots start as "DoNoShow", the marker left in any slot not
        ' filled; at most three fields are placed, since recordCount is capped at 3 and scount
        ' values above 2 match no case.
        newrow("CF1Name") = "DoNoShow"
        newrow("CF1Value") = "DoNoShow"
        newrow("CF2Name") = "DoNoShow"
        newrow("CF2Value") = "DoNoShow"
        newrow("CF3Name") = "DoNoShow"
        newrow("CF3Value") = "DoNoShow"
        scount = 0      'initialize the counter
        If cfc.Count > 0 Then
            For Each cf In cfc

                ' Placement depends on how many fields exist: one field goes in slot 2, two fields
                ' go in slots 1 and 3, and three or more fill slots 1, 2 and 3 in collection
                ' order.
                Select Case scount

                    Case 0
                        Select Case recordCount

                            Case 1
                                newrow("CF2Name") = cf.CustomField
                                newrow("CF2Value") = cf.theValue
                            Case 2
                                newrow("CF1Name") = cf.CustomField
                                newrow("CF1Value") = cf.theValue
                            Case 3
                                newrow("CF1Name") = cf.CustomField
                                newrow("CF1Value") = cf.theValue
                        End Select


                    Case 1
                        Select Case recordCount

                            Case 2
                                newrow("CF3Name") = cf.CustomField
                                newrow("CF3Value") = cf.theValue
                            Case 3
                                newrow("CF2Name") = cf.CustomField
                                newrow("CF2Value") = cf.theValue

                        End Select

                    Case 2
                        newrow("CF3Name") = cf.CustomField
                        newrow("CF3Value") = cf.theValue
                End Select
                scount += 1

            Next
        End If
#End Region

        ' Flood Elevation
        newrow("FloodElevation") = theAssessment.DepthOfFlood


        '*****************************************
        ' always add the last row
        dt.Rows.Add(newrow)
        ' The returned table always holds exactly this one row.
        Return dt
    End Function


#End Region

End Class
