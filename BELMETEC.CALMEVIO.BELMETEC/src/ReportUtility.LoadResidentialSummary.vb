' Builds one report row summarizing a residential flood-damage assessment by loading the
' assessment, its preview figures, depreciation, inspector, property and output summary for a
' single assessment ID. Most property fields come from an integer-keyed overrideHash lookup first,
' and the stored property value is used only when the override is the empty string. Coded IDs such
' as county, state, zone and residence type are turned into display text through their lookup
' classes, using the override as the key when one is present. The damage section then derives
' value, cost and substantial-damage status from the preview and depreciation records. Any
' exception stops filling and the partly filled row is returned.
Imports System.Data.SqlClient
Imports System.IO
Imports ICSharpCode.SharpZipLib
Partial Public Class ReportUtility
    Inherits DataAccess


#Region "Fill Residential Summary"


   
    ''' <summary>
    ''' Column positions are fixed by ResidentialSummaryDataTable's schema, so every row(n) index
    ''' below must match that table; columns 51 to 53 are written out of numeric order but are still
    ''' part of the same row.
    ''' </summary>
    Public Shared Function loadResidentialSummaryData(ByVal AssessmentID As String) As DataRow
        Dim row As DataRow = ResidentialSummaryDataTable.NewRow()

        ' This outer Try has an empty Catch, so a failure in any lookup leaves every later column
        ' at the table's default and the caller still receives the row.
        Try
            ' Declared as Object, so members such as PropertyID and DateOfAssessment are resolved
            ' late at run time. The instance built here is replaced at once by the record
            ' GetAssessment returns.
            Dim theAssessment As Object = New Assessment()
            theAssessment = Assessment.GetAssessment(AssessmentID)
            Dim assessmentPreview As AssessmentPreview = New AssessmentPreview()
            assessmentPreview = AssessmentPreviewDB.getAssessmentPreview(AssessmentID)
            Dim depreciation As Depreciation = New Depreciation()
            depreciation = Depreciation.getDepreciation_AssessmentID(AssessmentID)
            Dim inspector As Inspector = New Inspector()
            inspector = Inspector.getInspector_AssessmentID(AssessmentID)
            Dim theProperty As TheProperty = New TheProperty()
            ' The property is found through the assessment's PropertyID, so the assessment has to
            ' be loaded before this line.
            theProperty = TheProperty.getTheProperty(theAssessment.PropertyID)
            Dim outputSummary As OutputSummary = New OutputSummary()
            outputSummary = OutputSummary.getOutputSummary_AssessmentID(AssessmentID)
            ' Column 0 is always set to 0; the descriptive data starts at column 1.
            row(0) = 0

            Dim ov As String
            'subdivision 7
            ov = ""
            ' Override pattern used for most fields: a non-empty override wins, and an empty
            ' string falls through to the stored property value.
            ov = overrideHash(CInt(Windows.CALMEVIOWindowsFields.Subdivision))
            If ov = "" Then
                ov = theProperty.Subdivision
            End If

            row(1) = ov

            'parcel 5
            ov = ""
            ov = overrideHash(CInt(Windows.CALMEVIOWindowsFields.ParcelNumber))
            If ov = "" Then
                ov = theProperty.ParcelNumber
            End If

            row(2) = ov

            'lot 6
            ov = ""
            ov = overrideHash(CInt(Windows.CALMEVIOWindowsFields.LotNumber))
            If ov = "" Then
                ov = theProperty.LotNumber
            End If
            row(3) = ov

            'floor elevation 13
            ov = ""
            ov = overrideHash(CInt(Windows.CALMEVIOWindowsFields.FloorElevation))
            If ov = "" Then
                ov = theProperty.FloorElevation
            End If
            row(4) = ov

            'datum 11
            ov = ""
            ov = overrideHash(CInt(Windows.CALMEVIOWindowsFields.Datum))
            If ov = "" Then
                ov = theProperty.Datum
            End If
            row(5) = ov

            'community name 34
            ov = ""
            ov = overrideHash(CInt(Windows.CALMEVIOWindowsFields.NFIPCommunityName))
            If ov = "" Then
                ov = theProperty.NFIPInfo.CommunityName
            End If
            row(6) = ov

            'latitude 10
            ov = ""
            ov = overrideHash(CInt(Windows.CALMEVIOWindowsFields.Latitude))
            If ov = "" Then
                ov = theProperty.Latitude
            End If
            row(7) = ov

            'longitude 9
            ov = ""
            ov = overrideHash(CInt(Windows.CALMEVIOWindowsFields.Longitude))
            If ov = "" Then
                ov = theProperty.Longitude
            End If
            row(8) = ov

            'ownername 16, first 15
            ov = ""
            ' Both name overrides are joined before testing, so with neither present the text is
            ' ", ", which trims to "," and triggers the fallback. If only one part is overridden,
            ' the other is left blank rather than filled from the property.
            ov = overrideHash(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressLastName)) & ", " & overrideHash(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressFirstName))
            If ov.Trim = "," Then
                ov = theProperty.ThePropertyAddress.LastName & ", " & theProperty.ThePropertyAddress.FirstName
            End If

            row(9) = ov

            'full address 17,18,19
            Dim ov1 As String = ""
            Dim ov2 As String = ""
            Dim ov3 As String = ""
            ov1 = overrideHash(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressAddressLine1))
            ov2 = overrideHash(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressAddressLine2))
            ov3 = overrideHash(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressStreetSuffix))
            If ov1 = "" Then
                ov1 = theProperty.ThePropertyAddress.AddressLine1
            End If
            If ov2 = "" Then
                ov2 = theProperty.ThePropertyAddress.AddressLine2
            End If
            If ov3 = "" Then
                ov3 = theProperty.ThePropertyAddress.StreetSuffixID
            End If

            row(10) = ov1 & " " & ov2 & " " & StreetSuffix.getStreetSuffix(ov3).StreetSuffix


            'rcity 23
            ov = ""
            ov = overrideHash(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressCity))
            If ov = "" Then
                ov = theProperty.ThePropertyAddress.City
            End If
            row(11) = ov

            'rcounty 20
            ov = ""
            ov = overrideHash(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressCounty))
            If ov = "" Then
                ' Overrides for county, state, residence type, quality, firm zone and floodway
                ' hold keys rather than display text, so both branches go through the same lookup
                ' and differ only in the key they pass.
                row(12) = County.getCounty(theProperty.ThePropertyAddress.CountyID).County
            Else
                row(12) = County.getCounty(ov).County
            End If

            'rstate 21
            ov = ""
            ov = overrideHash(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressState))
            If ov = "" Then
                row(13) = State.getState(theProperty.ThePropertyAddress.StateID).State
            Else
                row(13) = State.getState(ov).State
            End If

            'rzip 22
            ov = ""
            ov = overrideHash(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressZip))
            If ov = "" Then
                ov = theProperty.ThePropertyAddress.Zip
            End If
            row(14) = ov

            'rphonenumber 24
            ov = ""
            ov = overrideHash(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressPhone))
            If ov = "" Then
                ov = theProperty.ThePropertyAddress.AddressPhone
            End If
            row(15) = ov


            'residentialimagepath


            row(16) = "file://" + getDefaultImage(AssessmentID)

            'yearbuilt 8
            ov = ""
            ov = overrideHash(CInt(Windows.CALMEVIOWindowsFields.YearOfConstruction))
            If ov = "" Then
                ov = theProperty.YearOfConstruction
            End If
            row(17) = ov

            'imagedate image datetaken not in db

            'residencetype 1
            ov = ""
            ' With no override, the residence type comes from the property's ResidenceTypeID; an
            ' override value is passed to the same lookup as its key.
            ov = overrideHash(CInt(Windows.CALMEVIOWindowsFields.ResidenceType))
            If ov = "" Then
                row(18) = ResidenceType.getResidenceTypeInfo(theProperty.ResidenceTypeID).ResidenceType
            Else
                row(18) = ResidenceType.getResidenceTypeInfo(ov).ResidenceType
            End If

            'qualifier 4
            ov = ""
            ov = overrideHash(CInt(Windows.CALMEVIOWindowsFields.Quality))
            If ov = "" Then
                row(19) = Quality.getQuality(theProperty.QualityID).Quality
            Else
                row(19) = Quality.getQuality(ov).Quality
            End If

            'dateassess
            row(20) = theAssessment.DateOfAssessment

            'surveyor
            row(21) = inspector.InspectorName

            'surveyingphonenumber
            row(22) = inspector.InspectorPhoneNumber

            'flooddate
            row(23) = theAssessment.DateOfDamage

            'floodtype
            row(24) = DamageType.getDamageType(theAssessment.DamageTypeID).DamageType

            'durationofflood
            Dim j As String = theAssessment.UnitMeasureOfTime
            ' "Select One" is a placeholder for an unchosen unit, so it is blanked and the
            ' duration prints alone, for example "3 " instead of "3 Select One".
            If j = "Select One" Then
                j = ""
            End If
            row(25) = theAssessment.DurationOfFlood & " " & j

            'depthofflood
            row(26) = theAssessment.DepthOfFloodAboveFloor

            'historic 14
            ov = ""
            ov = overrideHash(CInt(Windows.CALMEVIOWindowsFields.ResidenceInformation))
            If ov = "" Then
                ov = theProperty.ResidenceInformation
            End If
            row(27) = ov

            'communityid 35
            ov = ""
            ov = overrideHash(CInt(Windows.CALMEVIOWindowsFields.NFIPCommunityNameID))
            If ov = "" Then
                ov = theProperty.NFIPInfo.CommunityNameID
            End If
            row(28) = ov

            'firmpanel 30
            ov = ""
            ov = overrideHash(CInt(Windows.CALMEVIOWindowsFields.NFIPFirmPanelNumber))
            If ov = "" Then
                ' Firm panel number, suffix and base flood elevation are copied as plain text,
                ' with no lookup, whichever branch supplies them.
                row(29) = theProperty.NFIPInfo.FirmPanelNumber
            Else
                row(29) = ov
            End If

            'suffix 33
            ov = ""
            ov = overrideHash(CInt(Windows.CALMEVIOWindowsFields.NFIPSuffix))
            If ov = "" Then
                row(30) = theProperty.NFIPInfo.Suffix
            Else
                row(30) = ov
            End If

            'firmpaneldate 31
            ov = ""
            ov = overrideHash(CInt(Windows.CALMEVIOWindowsFields.NFIPFirmPanelDate))
            If ov = "" Then
                ov = theProperty.NFIPInfo.FirmPanelDate
            End If
            row(31) = ov

            'firmzone 29
            ov = ""
            ov = overrideHash(CInt(Windows.CALMEVIOWindowsFields.NFIPFirmZoneID))
            If ov = "" Then
                row(32) = FirmZoneDB.getFirmZone(theProperty.NFIPInfo.FirmZoneID).FirmZone
            Else
                row(32) = FirmZoneDB.getFirmZone(ov).FirmZone
            End If

            'bfe 32
            ov = ""
            ov = overrideHash(CInt(Windows.CALMEVIOWindowsFields.NFIPBaseFloodElevation))
            If ov = "" Then
                row(33) = theProperty.NFIPInfo.BaseFloodElevation
            Else
                row(33) = ov
            End If

            'floodway 28
            ov = ""
            ov = overrideHash(CInt(Windows.CALMEVIOWindowsFields.NFIPFloodwayID))
            If ov = "" Then
                row(34) = FloodWayTypeDB.getFloodWayType(theProperty.NFIPInfo.FloodWayID).FloodWay
            Else
                row(34) = FloodWayTypeDB.getFloodWayType(ov).FloodWay
            End If


            ' vd keeps "0.00" when ValueDetermination matches none of the three cases. When the
            ' depreciation explanation states there is no physical damage, each case gives "Not
            ' Provided" in place of the figure.
            Dim vd As String = "0.00"
            Select Case assessmentPreview.ValueDetermination
                Case "Adjusted Tax Assessed Value"
                    If depreciation.Explanation = "No physical damage for this structure." Then
                        vd = "Not Provided"
                    Else
                        vd = assessmentPreview.TaxValue
                    End If

                Case "Computed Actual Cash Value"
                    If depreciation.Explanation = "No physical damage for this structure." Then
                        vd = "Not Provided"
                    Else
                        vd = assessmentPreview.ComputedValue
                    End If
                Case "Professional Appraisal"
                    If depreciation.Explanation = "No physical damage for this structure." Then
                        vd = "Not Provided"
                    Else
                        vd = assessmentPreview.AppraisalValue
                    End If
            End Select
            ' The method name is stored alongside the value so the report can show how the figure
            ' in column 35 was determined.
            row(51) = assessmentPreview.ValueDetermination
            'determinedvaluebydep damageexplain
            If depreciation.Explanation = "No physical damage for this structure." Then
                row(35) = vd
            Else
                ' vd is a String, so the {0:C} specifier does not reformat it and the text is
                ' written as assessmentPreview holds it.
                row(35) = String.Format("{0:C}", vd)
            End If

            'percentdamaged
            row(36) = assessmentPreview.PercentDamaged

            'costvaluebydep damageexplain
            vd = "0.00"
            ' The two text markers cannot be parsed as numbers, so they map to 0. Otherwise the
            ' percent sign is stripped, so "62.5%" becomes 62.5 in column 53.
            If assessmentPreview.PercentDamaged = "Data Entry Incomplete" Or assessmentPreview.PercentDamaged = "No Physical Damage" Then
                row(53) = 0
            Else

                row(53) = CDbl(Replace(assessmentPreview.PercentDamaged, "%", ""))
            End If

            ' Damage cost follows the same pattern as the value above: the chosen estimate source
            ' picks the figure, "$0.00" is used for the no-damage explanation, and "0.00" remains
            ' if no case matches.
            Select Case assessmentPreview.CostDetermination
                Case "Contractor's Estimate"
                    If depreciation.Explanation = "No physical damage for this structure." Then
                        vd = "$0.00"
                    Else
                        vd = assessmentPreview.ContractorValue
                    End If

                Case "Computed Damages"
                    If depreciation.Explanation = "No physical damage for this structure." Then
                        vd = "$0.00"
                    Else
                        vd = assessmentPreview.ComputedDamage
                    End If

                Case "Community's Estimate"
                    If depreciation.Explanation = "No physical damage for this structure." Then
                        vd = "$0.00"
                    Else
                        vd = assessmentPreview.CommunityValue
                    End If
            End Select
            row(52) = assessmentPreview.CostDetermination
            row(37) = String.Format("{0:C}", vd)

            '"Substantially Damaged": If percentdamage >50% print this
            'or depreciationvalue = 1 and explanation= damage 
            '"No Physical Damage": if percent damaged = 0
            '"Not Substantially Damaged: if 0<%damaged<50

            Try
                'Substantial Damage
                If row(36) Is Nothing Or row(36).ToString.Length = 0 Then
                    ' Column 38 is derived from the percent text already placed in column 36, so
                    ' it has to run after that column is filled.
                    row(38) = "Data Entry Incomplete"
                ElseIf row(36).ToString = "Data Entry Incomplete" Then
                    row(38) = "Data Entry Incomplete"
                ElseIf row(36).ToString = "No Physical Damage" Then
                    row(38) = "No Physical Damage"
                Else
                    ' The string is converted implicitly to Double; text that will not parse
                    ' throws and is caught below, giving "Data Entry Incomplete".
                    Dim damagepercent As Double = row(36).ToString.Replace("%", "")

                    ' The 50 percent boundary is inclusive: "50%" gives Substantially Damaged,
                    ' while "49.9%" falls through to the later tests.
                    If damagepercent >= 50.0 Then
                        row(38) = "Substantially Damaged"
                    ElseIf (depreciation.DepreciationValue = 1) And (depreciation.Explanation = "No physical damage for this structure.") Then
                        row(38) = "No Physical Damage"

                    ElseIf (damagepercent > 0.0) And (damagepercent < 50.0) Then
                        row(38) = "Not Substantially Damaged"
                    Else
                        ' Reached for exactly 0 or a negative percent that the earlier tests did
                        ' not claim.
                        row(38) = "Data Entry Incomplete"
                    End If
                End If

            Catch ex As Exception
                ' Any failure while classifying, including a parse error, is reported as
                ' incomplete data instead of leaving column 38 empty.
                row(38) = "Data Entry Incomplete"
            End Try

            'replacement cost = new construction cost
            '''After all of these calculations you would report the full replacement cost and cost to fix the damage in the 2nd half if the worksheet
            If depreciation.Explanation = "No physical damage for this structure." Then
                ' Replacement cost is shown as "$0.00" when the explanation states there is no
                ' physical damage; otherwise the preview's ReplacementCost is copied.
                row(39) = "$0.00"
            Else
                row(39) = assessmentPreview.ReplacementCost
            End If

            'calculateddepreciation
            Try
                ' Converts a depreciation factor into a percent lost: a factor of 0.8 gives |80 -
                ' 100| = 20, shown as "20 %". Any exception here, such as a missing depreciation
                ' record, yields "N/A".
                j = Math.Abs(theAssessment.TheDepreciation.DepreciationValue * 100 - 100) & " %"
            Catch ex As Exception
                j = "N/A"
            End Try


            ' The no-damage branch keeps the depreciation percent, pre-existing improvements,
            ' repair/reconstruction and factor adjustment, but replaces every value and estimate
            ' column with "Not Provided" or "$0.00".
            If depreciation.Explanation = "No physical damage for this structure." Then
                row(40) = j
                row(41) = "Not Provided"
                row(42) = String.Format("{0:C}", "$0.00")
                row(43) = outputSummary.PreExistingImprovements & " %"
                row(44) = assessmentPreview.RepairRecontstruction
                row(45) = String.Format("{0:C}", "$0.00")
                row(46) = String.Format("{0:C}", "$0.00")
                row(47) = outputSummary.FactorAdjustment
                row(48) = "Not Provided"
                row(49) = "Not Provided"
                row(50) = "Not Provided"

            Else
                row(40) = j
                ' Otherwise the computed, appraisal, tax and estimate figures are copied from the
                ' preview. Only the tax assessment in column 46 is passed through the currency
                ' format.
                row(41) = assessmentPreview.ComputedValue
                row(42) = assessmentPreview.ComputedDamage
                row(43) = outputSummary.PreExistingImprovements & " %"
                row(44) = assessmentPreview.RepairRecontstruction

                row(45) = assessmentPreview.AppraisalValue
                row(46) = String.Format("{0:C}", outputSummary.TaxAssessment)
                row(47) = outputSummary.FactorAdjustment
                row(48) = assessmentPreview.TaxValue
                row(49) = assessmentPreview.ContractorValue
                row(50) = assessmentPreview.CommunityValue
            End If



        Catch ex As Exception
        End Try
        ' The row is returned even after an exception, so callers cannot tell a partly filled row
        ' from a complete one by the return value alone.
        Return row
    End Function

#End Region


End Class
