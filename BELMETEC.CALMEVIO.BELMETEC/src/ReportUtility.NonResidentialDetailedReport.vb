' Builds the one-row DataTable behind the non-residential detailed report for a single assessment.
' It loads the assessment, its preview, the property with its square footage and the assessment's
' field overrides, then fills the row field by field, preferring an override value to the stored
' property value. Money figures are written into the row as currency text and read back by
' stripping "$", so base cost and refinements combine into a total replacement cost, which the
' damage breakdown then divides into estimated damages. The shared overrideHash is emptied on
' entry and reloaded, and the shared workingDamageItems list is read after handleAdjustmentsNon
' runs and is emptied before the method returns.
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.SqlClient
Imports System
Imports System.Web.HttpContext
Imports System.IO

Imports System.IO.Path
Imports System.Web
Imports System.Web.Hosting.HostingEnvironment

Imports System.Guid

Partial Public Class ReportUtility
    Inherits DataAccess


    ''' <summary>
    ''' Returns a table holding exactly one row. Several sections test the depreciation Explanation
    ''' against the exact text "No physical damage for this structure." and in that case write "Not
    ''' Provided" or "$0.00" in place of the computed costs.
    ''' </summary>
    Public Shared Function GetNonResidentialDetailedReportData(ByVal AssessmentID As String) As System.Data.DataTable


        ' overrideHash is shared across calls, so it is emptied first; otherwise overrides loaded
        ' for an earlier assessment would still be present when this one is read.
        overrideHash.Clear()
        Dim depreciationText As String
        Dim assessmentOverrides As New AssessmentOverrideCollection
        Dim customCount As Integer
        Dim theDepreciationText As String
        Dim assessmentOverride As AssessmentOverride
        Dim CFCollection As CustomFieldCollection
        Dim r As Object
        Dim cf As CustomField
        Dim refineCount As Integer
        Dim adjustmentsTable As DataTable = New DataTable
        ' The column set, including the numbered Adjustment, Damage and CF columns filled below,
        ' comes from CreateNonResidentialDetailedReportTable, so a new field here needs a matching
        ' column there.
        adjustmentsTable = CreateNonResidentialDetailedReportTable()
        Dim totalDamageItemCosts As Double
        Dim registeredAssessment As New Assessment
        registeredAssessment = Assessment.GetAssessment(AssessmentID)
        Dim totalBottom As Double
        Dim registeredPreview As New AssessmentPreview
        Dim CommunityPropertyInfo As New TheProperty
        CommunityPropertyInfo = ThePropertyDB.getTheProperty(registeredAssessment.PropertyID)
        ' Square footage is loaded per assessment and attached to the property object before any
        ' field is read from it.
        CommunityPropertyInfo.TheSquareFoot = SquareFoot.getSquareFootForAssessment(registeredAssessment.AssessmentID, "Assessment")

        registeredPreview = AssessmentPreviewDB.getAssessmentPreview(AssessmentID)

        assessmentOverrides = AssessmentOverride.getAssessmentOverrides(AssessmentID)

        Dim damageItemCollection As ArrayList

        For Each assessmentOverride In assessmentOverrides
            ' Each override is keyed by its PropertyFieldID, and the lookups below use the same
            ' numeric field keys to find the replacement value.
            overrideHash.Add(assessmentOverride.PropertyFieldID, assessmentOverride.NewValue)
        Next

        Dim adjRow As DataRow

        ' Every value below goes into this single row, which is added to the table only at the
        ' end.
        adjRow = adjustmentsTable.NewRow()
        Dim overrideString As String = ""

        '7
        overrideString = overrideHash(CInt(Windows.CALMEVIOWindowsFields.Subdivision))
        ' An override that is empty or absent falls back to the stored value; in VB string
        ' comparison Nothing is equal to "", so a missing key behaves the same as a blank
        ' override. The same pattern repeats for most fields below.
        If overrideString = "" Then
            adjRow("Subdivision") = CommunityPropertyInfo.Subdivision
        Else
            adjRow("Subdivision") = overrideString
        End If


        '5
        overrideString = ""
        overrideString = overrideHash(CInt(Windows.CALMEVIOWindowsFields.ParcelNumber))
        If overrideString = "" Then
            adjRow("Parcel") = CommunityPropertyInfo.ParcelNumber
        Else
            adjRow("Parcel") = overrideString
        End If

        '6
        overrideString = ""
        overrideString = overrideHash(CInt(Windows.CALMEVIOWindowsFields.LotNumber))
        If overrideString = "" Then
            adjRow("Lot") = CommunityPropertyInfo.LotNumber
        Else
            adjRow("Lot") = overrideString
        End If
        '13
        overrideString = ""
        overrideString = overrideHash(CInt(Windows.CALMEVIOWindowsFields.FloorElevation))
        If overrideString = "" Then
            adjRow("LowestFloorElevation") = CommunityPropertyInfo.FloorElevation
        Else
            adjRow("LowestFloorElevation") = overrideString
        End If

        '11
        overrideString = ""
        overrideString = overrideHash(CInt(Windows.CALMEVIOWindowsFields.Datum))
        If overrideString = "" Then
            adjRow("Datum") = CommunityPropertyInfo.Datum
        Else
            adjRow("Datum") = overrideString
        End If

        '34
        overrideString = ""
        overrideString = overrideHash(CInt(Windows.CALMEVIOWindowsFields.NFIPCommunityName))
        If overrideString = "" Then
            adjRow("CommunityName") = CommunityPropertyInfo.NFIPInfo.CommunityName
        Else
            adjRow("CommunityName") = overrideString
        End If

        '10
        overrideString = ""
        overrideString = overrideHash(CInt(Windows.CALMEVIOWindowsFields.Latitude))
        If overrideString = "" Then
            adjRow("Latitude") = CommunityPropertyInfo.Latitude
        Else
            adjRow("Latitude") = overrideString
        End If

        '9
        overrideString = ""
        overrideString = overrideHash(CInt(Windows.CALMEVIOWindowsFields.Longitude))
        If overrideString = "" Then
            adjRow("Longitude") = CommunityPropertyInfo.Longitude
        Else
            adjRow("Longitude") = overrideString
        End If

        '16, 15
        overrideString = ""
        ' Last and first name overrides are joined around ", ". When both are blank the text is ",
        ' ", which trims to "," and triggers the fallback. With only one part given, for example a
        ' last name alone, the result "Smith, " is used as it stands.
        overrideString = overrideHash(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressLastName)) & ", " & overrideHash(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressFirstName))
        If overrideString.Trim = "," Then
            adjRow("BName") = CommunityPropertyInfo.ThePropertyAddress.LastName & ", " & CommunityPropertyInfo.ThePropertyAddress.FirstName
        Else
            adjRow("BName") = overrideString
        End If


        '17, 18, 19
        Dim propertyLine1 As String = ""
        Dim propertyLine2 As String = ""
        Dim propertyStreetSuffix As String = ""
        propertyLine1 = ""
        propertyLine2 = ""
        propertyStreetSuffix = ""
        propertyLine1 = overrideHash(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressAddressLine1))
        propertyLine2 = overrideHash(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressAddressLine2))
        propertyStreetSuffix = overrideHash(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressStreetSuffix))

        If propertyLine1 = "" Then
            propertyLine1 = CommunityPropertyInfo.ThePropertyAddress.AddressLine1
        End If
        If propertyLine2 = "" Then
            propertyLine2 = CommunityPropertyInfo.ThePropertyAddress.AddressLine2
        End If
        If propertyStreetSuffix = "" Then
            propertyStreetSuffix = CommunityPropertyInfo.ThePropertyAddress.StreetSuffixID
        End If
        adjRow("BStreet") = propertyLine1 & " " & propertyLine2 & " " & StreetSuffix.getStreetSuffix(propertyStreetSuffix).StreetSuffix

        '23
        overrideString = ""
        overrideString = overrideHash(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressCity))
        If overrideString = "" Then
            adjRow("BCity") = CommunityPropertyInfo.ThePropertyAddress.City
        Else
            adjRow("BCity") = overrideString
        End If

        '20
        overrideString = ""
        overrideString = overrideHash(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressCounty))
        If overrideString = "" Then
            adjRow("BCounty") = County.getCounty(CommunityPropertyInfo.ThePropertyAddress.CountyID).County
        Else
            ' County, state and the other lookup fields store an ID in the override, and that ID
            ' is resolved to display text the same way as the stored ID.
            adjRow("BCounty") = County.getCounty(overrideString).County
        End If

        '21
        overrideString = ""
        overrideString = overrideHash(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressState))
        If overrideString = "" Then
            adjRow("BState") = State.getState(CommunityPropertyInfo.ThePropertyAddress.StateID).StateAbb
        Else
            adjRow("BState") = State.getState(overrideString).StateAbb
        End If
        '22
        overrideString = ""
        overrideString = overrideHash(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressZip))
        If overrideString = "" Then
            adjRow("BZip") = CommunityPropertyInfo.ThePropertyAddress.Zip
        Else
            adjRow("BZip") = overrideString
        End If

        '24
        overrideString = ""
        overrideString = overrideHash(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressPhone))
        If overrideString = "" Then
            adjRow("BPhone") = CommunityPropertyInfo.ThePropertyAddress.AddressPhone
        Else
            adjRow("BPhone") = overrideString
        End If

        '49, 50
        overrideString = ""
        overrideString = overrideHash(CInt(Windows.CALMEVIOWindowsFields.OwnerAddressFirstName)) & ", " & overrideHash(CInt(Windows.CALMEVIOWindowsFields.OwnerAddressLastName))
        If overrideString.Trim = "," Then
            ' The fallback always writes last name first, whatever order the override text was
            ' built in.
            adjRow("MName") = CommunityPropertyInfo.OwnerAddress.LastName & ", " & CommunityPropertyInfo.OwnerAddress.FirstName
        Else
            adjRow("MName") = overrideString
        End If

        '51, 52, 53
        Dim mailingLine1 As String = ""
        Dim mailingLine2 As String = ""
        Dim mailingStreetSuffix As String = ""
        mailingLine1 = ""
        mailingLine2 = ""
        mailingStreetSuffix = ""
        mailingLine1 = overrideHash(CInt(Windows.CALMEVIOWindowsFields.OwnerAddressAddressLine1))
        mailingLine2 = overrideHash(CInt(Windows.CALMEVIOWindowsFields.OwnerAddressAddressLine2))
        mailingStreetSuffix = overrideHash(CInt(Windows.CALMEVIOWindowsFields.OwnerAddressStreetSuffix))
        If mailingLine1 = "" Then
            mailingLine1 = CommunityPropertyInfo.OwnerAddress.AddressLine1
        End If
        If mailingLine2 = "" Then
            mailingLine2 = CommunityPropertyInfo.OwnerAddress.AddressLine2
        End If
        If mailingStreetSuffix = "" Then
            mailingStreetSuffix = CommunityPropertyInfo.OwnerAddress.StreetSuffixID
        End If
        ' The mailing street is built like BStreet: each part falls back separately and the parts
        ' are joined with single spaces.
        adjRow("MStreet") = mailingLine1 & " " & mailingLine2 & " " & StreetSuffix.getStreetSuffix(mailingStreetSuffix).StreetSuffix


        '57
        overrideString = ""
        overrideString = overrideHash(CInt(Windows.CALMEVIOWindowsFields.OwnerAddressCity))
        If overrideString = "" Then
            adjRow("MCity") = CommunityPropertyInfo.OwnerAddress.City
        Else
            adjRow("MCity") = overrideString
        End If
        '54
        overrideString = ""
        overrideString = overrideHash(CInt(Windows.CALMEVIOWindowsFields.OwnerAddressCounty))
        If overrideString = "" Then
            adjRow("MCounty") = County.getCounty(CommunityPropertyInfo.OwnerAddress.CountyID).County
        Else
            adjRow("MCounty") = County.getCounty(overrideString).County
        End If
        '55
        overrideString = ""
        overrideString = overrideHash(CInt(Windows.CALMEVIOWindowsFields.OwnerAddressState))
        If overrideString = "" Then
            adjRow("MState") = State.getState(CommunityPropertyInfo.OwnerAddress.StateID).StateAbb
        Else
            adjRow("MState") = State.getState(overrideString).StateAbb
        End If


        '56
        overrideString = ""
        overrideString = overrideHash(CInt(Windows.CALMEVIOWindowsFields.OwnerAddressZip))
        If overrideString = "" Then
            adjRow("MZip") = CommunityPropertyInfo.OwnerAddress.Zip
        Else
            adjRow("MZip") = overrideString
        End If

        '58
        overrideString = ""
        overrideString = overrideHash(CInt(Windows.CALMEVIOWindowsFields.OwnerAddressPhone))
        If overrideString = "" Then
            adjRow("MPhone") = CommunityPropertyInfo.OwnerAddress.AddressPhone
        Else
            adjRow("MPhone") = overrideString
        End If

        '60
        overrideString = ""
        overrideString = overrideHash(CInt(Windows.CALMEVIOWindowsFields.OwnerAddressCareOf))
        If overrideString = "" Then
            adjRow("CareOf") = CommunityPropertyInfo.OwnerAddress.CareOf
        Else
            adjRow("CareOf") = overrideString
        End If

        '8
        overrideString = ""
        overrideString = overrideHash(CInt(Windows.CALMEVIOWindowsFields.YearOfConstruction))
        If overrideString = "" Then
            adjRow("YearOfConstruction") = CommunityPropertyInfo.YearOfConstruction
        Else
            adjRow("YearOfConstruction") = overrideString
        End If

        ' Cause, date and duration of damage come straight from the preview, with no override
        ' lookup.
        adjRow("CauseOfDamage") = registeredPreview.CauseOfDamage
        adjRow("DateOfDamage") = registeredPreview.DateOfDamage
        adjRow("DurationOfFlood") = registeredPreview.Duration

        '14
        overrideString = ""
        overrideString = overrideHash(CInt(Windows.CALMEVIOWindowsFields.ResidenceInformation))
        If overrideString = "" Then
            adjRow("ResidenceInfo") = CommunityPropertyInfo.ResidenceInformation
        Else
            adjRow("ResidenceInfo") = overrideString
        End If

        '2
        overrideString = ""
        ' This lookup and the next three use the literal numeric keys noted in the comments above
        ' them, not the field enumeration.
        overrideString = overrideHash(2)
        If overrideString = "" Then
            adjRow("Stories") = StoriesDB.getStories(CommunityPropertyInfo.StoriesID).StoriesType
        Else
            adjRow("Stories") = StoriesDB.getStories(overrideString).StoriesType
        End If

        '3
        overrideString = ""
        overrideString = overrideHash(3)
        If overrideString = "" Then
            adjRow("StructureUse") = StructureUse.getStructureUseByID(CommunityPropertyInfo.StructureUseID).StructureUseType
        Else
            adjRow("StructureUse") = StructureUse.getStructureUseByID(overrideString).StructureUseType
        End If

        '40
        overrideString = ""
        overrideString = overrideHash(40)
        If overrideString = "" Then
            adjRow("Sprinkler") = SprinklerDB.getSprinkler(CommunityPropertyInfo.TheAdjustments.SprinklerID).SprinklerType
        Else
            adjRow("Sprinkler") = SprinklerDB.getSprinkler(overrideString).SprinklerType
        End If

        ' "Select One" is the value stored when nothing was chosen, so the report shows "Not
        ' Provided" instead.
        If adjRow("Sprinkler") = "Select One" Then
            adjRow("Sprinkler") = "Not Provided"
        End If
        '41
        overrideString = ""

        overrideString = overrideHash(41)
        If overrideString = "" Then
            adjRow("Conveyance") = ConveyanceDB.getConveyance(CommunityPropertyInfo.TheAdjustments.ConveyanceID).ConveyanceType
        Else
            adjRow("Conveyance") = ConveyanceDB.getConveyance(overrideString).ConveyanceType
        End If

        If adjRow("Conveyance") = "Select One" Then
            adjRow("Conveyance") = "Not Provided"
        End If

        '4
        overrideString = ""
        overrideString = overrideHash(CInt(Windows.CALMEVIOWindowsFields.Quality))
        If overrideString = "" Then
            adjRow("Quality") = Quality.getQuality(CommunityPropertyInfo.QualityID).Quality
        Else
            adjRow("Quality") = Quality.getQuality(overrideString).Quality
        End If
        ' Inspector details, inspection date and flood depth come from the assessment record and
        ' cannot be overridden.
        adjRow("InspectorName") = registeredAssessment.TheInspector.InspectorName
        adjRow("InspectionDate") = registeredAssessment.DateOfAssessment
        adjRow("InspectorPhone") = registeredAssessment.TheInspector.InspectorPhoneNumber
        adjRow("DepthAboveFloor") = registeredAssessment.DepthOfFloodAboveFloor
        '35
        overrideString = ""
        overrideString = overrideHash(CInt(Windows.CALMEVIOWindowsFields.NFIPCommunityNameID))
        If overrideString = "" Then
            adjRow("NFIPID") = CommunityPropertyInfo.NFIPInfo.CommunityNameID
        Else
            adjRow("NFIPID") = overrideString
        End If

        '30
        overrideString = ""
        overrideString = overrideHash(CInt(Windows.CALMEVIOWindowsFields.NFIPFirmPanelNumber))
        If overrideString = "" Then
            adjRow("FirmPanel") = CommunityPropertyInfo.NFIPInfo.FirmPanelNumber
        Else
            adjRow("FirmPanel") = overrideString
        End If

        '33
        overrideString = ""
        overrideString = overrideHash(CInt(Windows.CALMEVIOWindowsFields.NFIPSuffix))
        If overrideString = "" Then
            adjRow("Suffix") = CommunityPropertyInfo.NFIPInfo.Suffix
        Else
            adjRow("Suffix") = overrideString
        End If
        '31
        overrideString = ""
        overrideString = overrideHash(CInt(Windows.CALMEVIOWindowsFields.NFIPFirmPanelDate))
        If overrideString = "" Then
            adjRow("DateOfFirmPanel") = CommunityPropertyInfo.NFIPInfo.FirmPanelDate
        Else
            adjRow("DateOfFirmPanel") = overrideString
        End If
        '29
        overrideString = ""
        overrideString = overrideHash(CInt(Windows.CALMEVIOWindowsFields.NFIPFirmZoneID))
        If overrideString = "" Then
            adjRow("FirmZone") = FirmZoneDB.getFirmZone(CommunityPropertyInfo.NFIPInfo.FirmZoneID).FirmZone
        Else
            adjRow("FirmZone") = FirmZoneDB.getFirmZone(overrideString).FirmZone
        End If
        '32
        overrideString = ""
        overrideString = overrideHash(CInt(Windows.CALMEVIOWindowsFields.NFIPBaseFloodElevation))
        If overrideString = "" Then
            adjRow("BFE") = CommunityPropertyInfo.NFIPInfo.BaseFloodElevation
        Else
            adjRow("BFE") = overrideString
        End If
        '28
        overrideString = ""
        overrideString = overrideHash(CInt(Windows.CALMEVIOWindowsFields.NFIPFloodwayID))
        If overrideString = "" Then
            adjRow("RegFloodway") = FloodWayTypeDB.getFloodWayType(CommunityPropertyInfo.NFIPInfo.FloodWayID).FloodWay
        Else
            adjRow("RegFloodway") = FloodWayTypeDB.getFloodWayType(overrideString).FloodWay
        End If
        adjRow("CommunityInfo") = registeredAssessment.CommunityUse
        adjRow("Image1") = "file://" & getDefaultImage(AssessmentID)
        adjRow("Image2") = "file://" & getSecondImageImage(AssessmentID)

        adjRow("TotalSqFt") = registeredAssessment.TheSquareFoot.TotalSquareFoot
        ' With no physical damage the three base-cost cells become text. The replacement-cost
        ' calculation further down skips BaseCost in that case, so the text is never parsed.
        If registeredAssessment.TheDepreciation.Explanation = "No physical damage for this structure." Then
            adjRow("CostPerSqFt") = "Not Provided"
            adjRow("GeographicAdjustment") = "Not Provided"
            adjRow("BaseCost") = "Not Provided"
        Else
            adjRow("CostPerSqFt") = String.Format("{0:C}", registeredAssessment.BaseCostPerSF)
            adjRow("GeographicAdjustment") = registeredAssessment.LocalMultiplier
            ' BaseCost is square feet × cost per square foot × local multiplier, e.g. 2,000 × $100
            ' × 1.1 = "$220,000.00".
            adjRow("BaseCost") = String.Format("{0:C}", (registeredAssessment.TheSquareFoot.TotalSquareFoot * registeredAssessment.BaseCostPerSF * registeredAssessment.LocalMultiplier))
        End If

        Dim depreciationTotal As Double = registeredAssessment.TheDepreciation.DepreciationValue

        Try
            ' DepreciationValue is read as a remaining fraction, so 0.85 gives |85 − 100| = 15 and
            ' the cell shows "15 %". Any exception during this step produces "N/A".
            theDepreciationText = Math.Abs((registeredAssessment.TheDepreciation.DepreciationValue * 100) - 100) & " %"
        Catch ex As Exception
            theDepreciationText = "N/A"
        End Try
        adjRow("DepreciationPercent") = theDepreciationText

        Dim RefinementCollection As New ArrayList
        RefinementCollection = Refinement.getRefinements_AssessmentID(registeredAssessment.AssessmentID)
        refineCount = 1
        totalBottom = 0
        ' The nth refinement fills the Adjustment{n} Name, Qty, Unit, UnitCost and ItemCost
        ' columns, in the order the collection returns them.
        For Each refinement As Refinement In RefinementCollection

            adjRow("Adjustment" & CStr(refineCount) & "Name") = refinement.Refinement
            adjRow("Adjustment" & CStr(refineCount) & "Qty") = refinement.Quantity
            adjRow("Adjustment" & CStr(refineCount) & "Unit") = refinement.Units

            adjRow("Adjustment" & CStr(refineCount) & "UnitCost") = String.Format("{0:C}", refinement.UnitCost)
            ' ItemCost is quantity × unit cost, e.g. 3 × $250.50 = "$751.50".
            adjRow("Adjustment" & CStr(refineCount) & "ItemCost") = String.Format("{0:C}", (refinement.Quantity * refinement.UnitCost))


            ' The running total is built from the formatted text with "$" removed, so it adds
            ' cent-rounded amounts such as 751.5, not the unrounded product.
            totalBottom = totalBottom + adjRow("Adjustment" & CStr(refineCount) & "ItemCost").replace("$", "")

            refineCount = refineCount + 1
        Next
        ' The three additional adjustments and two lump sums are always added to totalBottom.
        ' Empty entries are expected to add zero.
        adjRow("AddAdj1Name") = registeredAssessment.TheAdditionalAdjustments.AddRefine1Name
        adjRow("AddAdj1Qty") = registeredAssessment.TheAdditionalAdjustments.AddRefine1Qty
        adjRow("AddAdj1UnitCost") = String.Format("{0:C}", registeredAssessment.TheAdditionalAdjustments.AddRefine1UnitCost)
        adjRow("AddAdj1ItemCost") = String.Format("{0:C}", (registeredAssessment.TheAdditionalAdjustments.AddRefine1Qty * registeredAssessment.TheAdditionalAdjustments.AddRefine1UnitCost))
        totalBottom = totalBottom + adjRow("AddAdj1ItemCost").Replace("$", "")

        adjRow("AddAdj2Name") = registeredAssessment.TheAdditionalAdjustments.AddRefine2Name
        adjRow("AddAdj2Qty") = registeredAssessment.TheAdditionalAdjustments.AddRefine2Qty
        adjRow("AddAdj2UnitCost") = String.Format("{0:C}", registeredAssessment.TheAdditionalAdjustments.AddRefine2UnitCost)
        adjRow("AddAdj2ItemCost") = String.Format("{0:C}", (registeredAssessment.TheAdditionalAdjustments.AddRefine2Qty * registeredAssessment.TheAdditionalAdjustments.AddRefine2UnitCost))
        totalBottom = totalBottom + adjRow("AddAdj2ItemCost").Replace("$", "")

        adjRow("AddAdj3Name") = registeredAssessment.TheAdditionalAdjustments.AddRefine3Name
        adjRow("AddAdj3Qty") = registeredAssessment.TheAdditionalAdjustments.AddRefine3Qty
        adjRow("AddAdj3UnitCost") = String.Format("{0:C}", registeredAssessment.TheAdditionalAdjustments.AddRefine3UnitCost)
        adjRow("AddAdj3ItemCost") = String.Format("{0:C}", (registeredAssessment.TheAdditionalAdjustments.AddRefine3Qty * registeredAssessment.TheAdditionalAdjustments.AddRefine3UnitCost))
        totalBottom = totalBottom + adjRow("AddAdj3ItemCost").Replace("$", "")

        adjRow("LumpSum1Name") = registeredAssessment.TheAdditionalAdjustments.LumpSumRefine1Name
        adjRow("LumpSum1Cost") = String.Format("{0:C}", registeredAssessment.TheAdditionalAdjustments.LumpSumRefine1Value)
        totalBottom = totalBottom + adjRow("LumpSum1Cost").Replace("$", "")

        adjRow("LumpSum2Name") = registeredAssessment.TheAdditionalAdjustments.LumpSumRefine2Name
        adjRow("LumpSum2Cost") = String.Format("{0:C}", registeredAssessment.TheAdditionalAdjustments.LumpSumRefine2Value)
        totalBottom = totalBottom + adjRow("LumpSum2Cost").Replace("$", "")

        ' In the no-damage case, GeographicAdjustment is set to "0.00" only so that the refinement
        ' total multiplies to zero. It is then put back to "Not Provided". Otherwise the total is
        ' scaled by the local multiplier the row shows, e.g. $10,000 × 1.1 = $11,000; one not yet
        ' entered counts as 0, as in BaseCost.
        If registeredAssessment.TheDepreciation.Explanation = "No physical damage for this structure." Then
            adjRow("GeographicAdjustment") = "0.00"
            totalBottom = totalBottom * adjRow("GeographicAdjustment")
            adjRow("GeographicAdjustment") = "Not Provided"
        Else
            totalBottom = totalBottom * registeredAssessment.LocalMultiplier
        End If

        ' After scaling, the refinement total is shown as currency, e.g. $10,000 of refinements ×
        ' 1.1 is shown as "$11,000.00".
        adjRow("TotalRefinements") = String.Format("{0:C}", totalBottom)
        If registeredAssessment.TheDepreciation.Explanation = "No physical damage for this structure." Then
            adjRow("TotalReplacementCost") = "$0.00"
            adjRow("RplcCostPerSqFt") = "$0.00"
        Else
            ' Total replacement cost is refinements plus base cost, e.g. $11,000 + $220,000 =
            ' $231,000. Dividing that by TotalSqFt gives the per-square-foot figure, e.g. $231,000
            ' / 2,000 = "$115.50".
            adjRow("TotalReplacementCost") = String.Format("{0:C}", (totalBottom + adjRow("BaseCost").Replace("$", "")))
            adjRow("RplcCostPerSqFt") = String.Format("{0:C}", adjRow("TotalReplacementCost").replace("$", "") / adjRow("TotalSqFt").Replace("$", ""))
        End If

        adjRow("ReferenceDoc") = registeredAssessment.TheDepreciation.ReferenceDocument
        adjRow("ReferenceDate") = registeredAssessment.TheDepreciation.PublicationDate
        depreciationText = ""

        ' IDs 0–2 and IDs 3–9 use different label sets. Any other ID leaves the text empty.
        If registeredAssessment.TheDepreciation.DepreciationValueID < 3 Then

            ' A YearOfConstruction longer than two characters is treated as a year that was
            ' entered; only then does ID 1 read "Based on age of structure". This check uses the
            ' stored year, not the override written to the row earlier.
            If CommunityPropertyInfo.YearOfConstruction.Length > 2 Then
                Select Case registeredAssessment.TheDepreciation.DepreciationValueID
                    Case 0
                        depreciationText = "Not Provided"
                    Case 1
                        depreciationText = "Based on age of structure"
                    Case 2
                        depreciationText = "Other"
                End Select
            Else
                Select Case registeredAssessment.TheDepreciation.DepreciationValueID
                    Case 0
                        depreciationText = "Not Provided"
                    Case 1
                        depreciationText = "Not Provided"
                    Case 2
                        depreciationText = "Other"
                End Select
            End If
        Else
            Select Case registeredAssessment.TheDepreciation.DepreciationValueID
                Case 3
                    depreciationText = "Rating 1 - Very Poor Condition"
                Case 4
                    depreciationText = "Rating 2 - Requires Extensive Repairs"
                Case 5
                    depreciationText = "Rating 3 - Requires Some Repairs"
                Case 6
                    depreciationText = "Rating 4 - Average Condition"
                Case 7
                    depreciationText = "Rating 5 - Above Average Condition"
                Case 8
                    depreciationText = "Rating 6 - Excellent Condition"
                Case 9
                    depreciationText = "Other"
            End Select
        End If
        adjRow("DepreciationDetermination") = depreciationText
        adjRow("DepreciationOther") = registeredAssessment.TheDepreciation.Explanation

        ' handleAdjustmentsNon receives the partly filled row and the property. The damage loop
        ' below then reads workingDamageItems, so this call must come before it.
        handleAdjustmentsNon(adjRow, CommunityPropertyInfo)

        ' The assessment's saved damage items are loaded so each working item can be paired with
        ' its percentDamaged by matching names.
        damageItemCollection = DamageItem.getDamageItems_AssessmentID(registeredAssessment.AssessmentID)
        refineCount = 1
        totalDamageItemCosts = 0
        For Each tempDamage As DamageItem In workingDamageItems
            Dim zDamageItem As New DamageItem
            ' The search stops at the first item whose Damage name equals the working item's name.
            ' If nothing matches, zDamageItem holds whatever the loop left in it: the last item,
            ' or the new empty one when the collection is empty.
            For Each zDamageItem In damageItemCollection
                If zDamageItem.Damage = tempDamage.Damage Then
                    Exit For
                End If
            Next

            adjRow("Damage" & CStr(refineCount) & "Name") = tempDamage.Damage
            adjRow("Damage" & CStr(refineCount) & "Percent") = zDamageItem.percentDamaged
            ' The breakdown cell shows the working item's share of the building, rounded to one
            ' decimal place.
            adjRow("Damage" & CStr(refineCount) & "Breakdown") = Math.Round(tempDamage.PercentMultiplier, 1)

            Dim theBreak As Double = Math.Round(tempDamage.PercentMultiplier, 1) / 100
            ' ItemCost is the total replacement cost × the rounded share, e.g. 12.34 rounds to
            ' 12.3, giving $231,000 × 0.123 = $28,413.00.
            adjRow("Damage" & CStr(refineCount) & "ItemCost") = String.Format("{0:C}", (adjRow("TotalReplacementCost").Replace("$", "") * theBreak))
            Dim percentDamaged As Double = zDamageItem.percentDamaged / 100
            ' Value is ItemCost × percent damaged, e.g. $28,413.00 × 0.50 = $14,206.50. Like the
            ' refinements, the total adds these formatted, cent-rounded amounts.
            adjRow("Damage" & CStr(refineCount) & "Value") = String.Format("{0:C}", (adjRow("Damage" & CStr(refineCount) & "ItemCost").Replace("$", "")) * percentDamaged)

            totalDamageItemCosts = totalDamageItemCosts + adjRow("Damage" & CStr(refineCount) & "Value").Replace("$", "")
            refineCount = refineCount + 1
        Next
        ' The shared list is cleared so the next report starts from an empty set of working damage
        ' items.
        workingDamageItems.Clear()

        If registeredAssessment.TheDepreciation.Explanation = "No physical damage for this structure." Then
            adjRow("ComputedActualCashValue") = "$0.00"
        Else
            ' In all other cases the actual cash value, value determination, repair cost and
            ' percent damaged are copied from the preview.
            adjRow("ComputedActualCashValue") = registeredPreview.ComputedValue
        End If

        adjRow("TotalEstimatedDamages") = String.Format("{0:C}", totalDamageItemCosts)
        adjRow("ValueOfBuilding") = registeredPreview.ValueDetermination


        adjRow("CostOfRepair") = registeredPreview.CostDetermination
        adjRow("PercentDamaged") = registeredPreview.PercentDamaged

        Try
            ' An empty improvements value gives " %", which is blanked here; any exception during
            ' this step also leaves the cell blank.
            adjRow("PreExistingImprovements") = registeredAssessment.TheOutputSummary.PreExistingImprovements & " %"

            If adjRow("PreExistingImprovements").ToString = " %" Then
                adjRow("PreExistingImprovements") = ""
            End If
        Catch ex As Exception
            adjRow("PreExistingImprovements") = ""
        End Try

        If registeredAssessment.TheDepreciation.Explanation = "No physical damage for this structure." Then
            adjRow("Appraisal") = "Not Provided"
        Else
            ' With no physical damage, appraisal, contractor and community values show "Not
            ' Provided"; tax values are written in every case.
            adjRow("Appraisal") = String.Format("{0:C}", registeredPreview.AppraisalValue)
        End If

        adjRow("TaxAssessment") = String.Format("{0:C}", registeredAssessment.TheOutputSummary.TaxAssessment)

        adjRow("TaxFactor") = registeredAssessment.TheOutputSummary.FactorAdjustment

        'value determination stuff

        adjRow("TaxValue") = registeredPreview.TaxValue

        If registeredAssessment.TheDepreciation.Explanation = "No physical damage for this structure." Then
            adjRow("ContractorValue") = "Not Provided"
            adjRow("CommunityValue") = "Not Provided"
        Else
            adjRow("ContractorValue") = registeredPreview.ContractorValue
            adjRow("CommunityValue") = registeredPreview.CommunityValue
        End If

        Dim percentDamagedVar As Double = 0
        Try
            ' The percent text is stripped of "%" and converted. If conversion fails, the value
            ' stays 0 and is classified by the rules below.
            percentDamagedVar = adjRow("PercentDamaged").replace("%", "")
        Catch ex As Exception
        End Try

        ' The bands are: above 0 and below 40, not substantial; 40 up to but not including 60,
        ' possible; 60 or more, substantial. For example, 45 gives "Possibly Substantially
        ' Damaged". Exactly 0 counts as no damage only when the no-damage explanation is set; any
        ' other case is "Data Entry Incomplete".
        If percentDamagedVar < 40 And percentDamagedVar > 0 Then
            adjRow("DamageMessage") = "Not Substantially Damaged"
        ElseIf percentDamagedVar >= 40 And percentDamagedVar < 60 Then
            adjRow("DamageMessage") = "Possibly Substantially Damaged"
        ElseIf percentDamagedVar >= 60 Then
            adjRow("DamageMessage") = "Substantially Damaged, Required to meet Current Community/State Floodplain Management Requirements"
        ElseIf percentDamagedVar = 0 And registeredAssessment.TheDepreciation.Explanation = "No physical damage for this structure." Then
            adjRow("DamageMessage") = "No Physical Damage"
        Else
            adjRow("DamageMessage") = "Data Entry Incomplete"
        End If


        adjRow("RepairReconstruction") = registeredAssessment.RepairRecon

        CFCollection = New CustomFieldCollection
        CFCollection = CustomField.GetCustomFieldForAssessment(AssessmentID)

        customCount = CFCollection.Count

        ' At most three custom fields are shown, and customCount is capped so that any fields
        ' beyond the third match no slot and are ignored.
        If customCount > 3 Then customCount = 3

        ' "DoNoShow" marks a slot the report should hide; any slot not filled below keeps this
        ' marker.
        adjRow("CF1Name") = "DoNoShow"
        adjRow("CF1Value") = "DoNoShow"
        adjRow("CF2Name") = "DoNoShow"
        adjRow("CF2Value") = "DoNoShow"
        adjRow("CF3Name") = "DoNoShow"
        adjRow("CF3Value") = "DoNoShow"
        r = 0
        If CFCollection.Count > 0 Then

            ' Slot placement depends on how many fields there are: one field goes to the middle
            ' slot CF2; two fields go to CF1 and CF3; three fill CF1, CF2 and CF3 in order. r
            ' counts the fields already placed.
            For Each cf In CFCollection
                Select Case r
                    Case 0

                        Select Case customCount
                            Case 1
                                adjRow("CF2Name") = cf.CustomField
                                adjRow("CF2Value") = cf.theValue

                            Case 2
                                adjRow("CF1Name") = cf.CustomField
                                adjRow("CF1Value") = cf.theValue

                            Case 3
                                adjRow("CF1Name") = cf.CustomField
                                adjRow("CF1Value") = cf.theValue

                        End Select

                    Case 1
                        Select Case customCount
                            Case 2
                                adjRow("CF3Name") = cf.CustomField
                                adjRow("CF3Value") = cf.theValue

                            Case 3
                                adjRow("CF2Name") = cf.CustomField
                                adjRow("CF2Value") = cf.theValue

                        End Select
                    Case 2
                        adjRow("CF3Name") = cf.CustomField
                        adjRow("CF3Value") = cf.theValue
                End Select
                r = r + 1
            Next
        End If
        adjRow("FloodElevation") = registeredAssessment.DepthOfFlood

        ' The single filled row is added only after every column has been set, and the table is
        ' returned holding just that row.
        adjustmentsTable.Rows.Add(adjRow)

        Return adjustmentsTable
    End Function


End Class
