' Builds one row of the non-residential summary report for a single assessment ID and returns it.
' It first loads the assessment, its preview, depreciation, inspector, property and output summary
' records. It then fills the numbered columns one by one. For most property fields a value from
' overrideHash, looked up by a field number, wins when it is non-empty, and the stored property
' record is the fallback. Lookup IDs for county, state, structure use, quality, firm zone,
' floodway and street suffix are resolved to their display text. The valuation and damage columns
' change when the depreciation explanation reads "No physical damage for this structure.".
Imports System.Data.SqlClient
Imports System.IO
Imports ICSharpCode.SharpZipLib

Partial Public Class ReportUtility
    Inherits DataAccess
    ''' <summary>
    ''' The row comes from NonResidentialSummaryDataTable.NewRow and is returned without being added
    ''' to that table here, so the caller decides where it goes. Columns are filled in index order,
    ''' 0 through 53, though columns 51 to 53 are set in the middle of the valuation steps.
    ''' </summary>
    Public Shared Function loadNonResidentialSummaryData(ByVal AssessmentID As String) As DataRow
        'Defines  variable row as new DataRow
        Dim row As DataRow = NonResidentialSummaryDataTable.NewRow
        ' Any exception in this block, such as a failed lookup or a CInt or CDbl on non-numeric
        ' text, ends filling at that step. The row is still returned, holding only the columns set
        ' before the failure.
        Try

            'Defines variable as string
            Dim AddressLine1 As String
            Dim AddressLine2 As String
            Dim Street As String

            'Defines variable as string
            Dim minMax As String

            'Defines variable as object
            Dim theAssessment As Object = New Assessment
            ' theAssessment is typed Object, so its members (PropertyID, DateOfAssessment,
            ' TheDepreciation and others) are resolved at run time. The instance created on the
            ' line above is replaced by the loaded one, as are the New instances of the other
            ' records below.
            theAssessment = Assessment.GetAssessment(AssessmentID)

            Dim thisAssessmentPreview As New AssessmentPreview
            thisAssessmentPreview = AssessmentPreviewDB.getAssessmentPreview(AssessmentID)

            Dim assessmentDepreciation As Depreciation = New Depreciation
            assessmentDepreciation = Depreciation.getDepreciation_AssessmentID(AssessmentID)

            Dim theInspector As Inspector = New Inspector
            theInspector = Inspector.getInspector_AssessmentID(AssessmentID)

            Dim subjectProperty As TheProperty = New TheProperty
            subjectProperty = TheProperty.getTheProperty(theAssessment.PropertyID)

            Dim theOutputSummary As New OutputSummary
            theOutputSummary = OutputSummary.getOutputSummary_AssessmentID(AssessmentID)

            'Defines variable as string
            Dim temper As String

            ' Column 0 is always written as 0.
            row.Item(0) = 0

            temper = ""
            temper = CStr(overrideHash(CInt(Windows.CALMEVIOWindowsFields.Subdivision)))
            ' This is the pattern for the property columns: an override wins when its text is
            ' non-empty, and an empty override falls back to the stored property value.
            If temper = "" Then
                temper = subjectProperty.Subdivision
            End If
            row.Item(1) = temper

            temper = ""
            temper = CStr(overrideHash(CInt(Windows.CALMEVIOWindowsFields.ParcelNumber)))
            If temper = "" Then
                temper = subjectProperty.ParcelNumber
            End If
            row.Item(2) = temper


            temper = ""
            temper = CStr(overrideHash(CInt(Windows.CALMEVIOWindowsFields.LotNumber)))
            If temper = "" Then
                temper = subjectProperty.LotNumber
            End If
            row.Item(3) = temper

            temper = ""
            temper = CStr(overrideHash(CInt(Windows.CALMEVIOWindowsFields.FloorElevation)))
            If temper = "" Then
                temper = subjectProperty.FloorElevation
            End If
            row.Item(4) = temper

            temper = ""
            temper = CStr(overrideHash(CInt(Windows.CALMEVIOWindowsFields.Datum)))
            If temper = "" Then
                temper = subjectProperty.Datum
            End If
            row.Item(5) = temper

            temper = ""
            temper = CStr(overrideHash(CInt(Windows.CALMEVIOWindowsFields.NFIPCommunityName)))
            If temper = "" Then
                temper = subjectProperty.NFIPInfo.CommunityName
            End If
            row.Item(6) = temper

            temper = ""
            temper = CStr(overrideHash(CInt(Windows.CALMEVIOWindowsFields.Latitude)))
            If temper = "" Then
                temper = subjectProperty.Latitude
            End If
            row.Item(7) = temper

            temper = ""
            temper = CStr(overrideHash(CInt(Windows.CALMEVIOWindowsFields.Longitude)))
            If temper = "" Then
                temper = subjectProperty.Longitude
            End If
            row.Item(8) = temper

            temper = ""
            ' Both name overrides are joined before testing. When both are empty the text is ", ",
            ' which trims to "," and triggers the fallback to the stored names. If only the last
            ' name override is set, e.g. "Roe", the result "Roe, " is kept as it is.
            temper = CStr(overrideHash(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressLastName)) & ", " & overrideHash(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressFirstName)))
            If temper.Trim() = "," Then
                temper = subjectProperty.ThePropertyAddress.LastName & ", " & subjectProperty.ThePropertyAddress.FirstName
            End If
            row.Item(9) = temper

            AddressLine1 = "" : AddressLine2 = "" : Street = ""

            AddressLine1 = CStr(overrideHash(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressAddressLine1)))
            AddressLine2 = CStr(overrideHash(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressAddressLine2)))
            Street = CStr(overrideHash(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressStreetSuffix)))

            If AddressLine1 = "" Then
                AddressLine1 = subjectProperty.ThePropertyAddress.AddressLine1
            End If
            If AddressLine2 = "" Then
                AddressLine2 = subjectProperty.ThePropertyAddress.AddressLine2
            End If
            If Street = "" Then
                Street = CStr(subjectProperty.ThePropertyAddress.StreetSuffixID)
            End If

            row.Item(10) = AddressLine1 & " " & AddressLine2 & " " & StreetSuffix.getStreetSuffix(CInt(Street)).StreetSuffix

            temper = ""
            temper = CStr(overrideHash(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressCity)))
            If temper = "" Then
                temper = subjectProperty.ThePropertyAddress.City
            End If
            row.Item(11) = temper

            temper = ""
            temper = CStr(overrideHash(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressCounty)))
            If temper = "" Then
                ' The county override holds a county ID, not a name, so both branches resolve the
                ' county name through County.getCounty.
                row.Item(12) = County.getCounty(subjectProperty.ThePropertyAddress.CountyID).County
            Else
                row.Item(12) = County.getCounty(CInt(temper)).County
            End If

            temper = ""
            temper = CStr(overrideHash(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressState)))
            If temper = "" Then
                ' The state override, like the county one, holds an ID that is resolved to the
                ' state name.
                row.Item(13) = State.getState(subjectProperty.ThePropertyAddress.StateID).State
            Else
                row.Item(13) = State.getState(CInt(temper)).State
            End If

            temper = ""
            temper = CStr(overrideHash(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressZip)))
            If temper = "" Then
                temper = subjectProperty.ThePropertyAddress.Zip
            End If
            row.Item(14) = temper

            temper = ""
            temper = CStr(overrideHash(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressPhone)))
            If temper = "" Then
                temper = subjectProperty.ThePropertyAddress.AddressPhone
            End If
            row.Item(15) = temper

            row.Item(16) = "file://" & getDefaultImage(AssessmentID)

            temper = ""
            temper = CStr(overrideHash(CInt(Windows.CALMEVIOWindowsFields.YearOfConstruction)))
            If temper = "" Then
                temper = subjectProperty.YearOfConstruction
            End If
            row.Item(17) = temper

            temper = ""
            ' Here overrideHash is read with the literal key 3. The value found there is treated
            ' as a structure use ID and resolved to the structure use type.
            temper = CStr(overrideHash(3))
            If temper = "" Then
                row.Item(18) = StructureUse.getStructureUseByID(subjectProperty.StructureUseID).StructureUseType
            Else
                row.Item(18) = StructureUse.getStructureUseByID(CInt(temper)).StructureUseType
            End If

            temper = ""
            temper = CStr(overrideHash(CInt(Windows.CALMEVIOWindowsFields.Quality)))
            If temper = "" Then
                ' The quality override is an ID that is resolved to quality text, as with county
                ' and state.
                row.Item(19) = Quality.getQuality(subjectProperty.QualityID).Quality
            Else
                row.Item(19) = Quality.getQuality(CInt(temper)).Quality
            End If

            row.Item(20) = theAssessment.DateOfAssessment

            row.Item(21) = theInspector.InspectorName

            row.Item(22) = theInspector.InspectorPhoneNumber

            row.Item(23) = theAssessment.DateOfDamage

            ' The damage type ID is converted with CInt and resolved to its name. It has no
            ' override.
            row.Item(24) = DamageType.getDamageType(CInt(theAssessment.DamageTypeID)).DamageType

            Dim unitOfTime As String
            unitOfTime = CStr(theAssessment.UnitMeasureOfTime)

            ' The placeholder "Select One" counts as no unit. For example, a duration of 3 gives
            ' "3 " rather than "3 Select One".
            If unitOfTime = "Select One" Then
                unitOfTime = ""
            End If

            row.Item(25) = theAssessment.DurationOfFlood & " " & unitOfTime

            row.Item(26) = theAssessment.DepthOfFloodAboveFloor

            temper = ""
            temper = CStr(overrideHash(CInt(Windows.CALMEVIOWindowsFields.ResidenceInformation)))
            If temper = "" Then
                temper = subjectProperty.ResidenceInformation
            End If
            row.Item(27) = temper

            temper = ""
            temper = CStr(overrideHash(CInt(Windows.CALMEVIOWindowsFields.NFIPCommunityNameID)))
            If temper = "" Then
                temper = subjectProperty.NFIPInfo.CommunityNameID
            End If
            row.Item(28) = temper

            temper = ""
            temper = CStr(overrideHash(CInt(Windows.CALMEVIOWindowsFields.NFIPFirmPanelNumber)))
            If temper = "" Then
                ' Unlike the ID fields, the firm panel number, suffix and base flood elevation
                ' overrides are written as given, with no lookup.
                row.Item(29) = subjectProperty.NFIPInfo.FirmPanelNumber
            Else
                row.Item(29) = temper
            End If


            temper = ""
            temper = CStr(overrideHash(CInt(Windows.CALMEVIOWindowsFields.NFIPSuffix)))
            If temper = "" Then
                row.Item(30) = subjectProperty.NFIPInfo.Suffix
            Else
                row.Item(30) = temper
            End If

            temper = ""
            temper = CStr(overrideHash(CInt(Windows.CALMEVIOWindowsFields.NFIPFirmPanelDate)))
            If temper = "" Then
                temper = subjectProperty.NFIPInfo.FirmPanelDate
            End If
            row.Item(31) = temper

            temper = ""
            temper = CStr(overrideHash(CInt(Windows.CALMEVIOWindowsFields.NFIPFirmZoneID)))
            If temper = "" Then
                ' The firm zone and floodway overrides are IDs, resolved through FirmZoneDB and
                ' FloodWayTypeDB.
                row.Item(32) = FirmZoneDB.getFirmZone(subjectProperty.NFIPInfo.FirmZoneID).FirmZone
            Else
                row.Item(32) = FirmZoneDB.getFirmZone(CInt(temper)).FirmZone
            End If

            temper = ""
            temper = CStr(overrideHash(CInt(Windows.CALMEVIOWindowsFields.NFIPBaseFloodElevation)))
            If temper = "" Then
                row.Item(33) = subjectProperty.NFIPInfo.BaseFloodElevation
            Else
                row.Item(33) = temper
            End If

            temper = ""
            temper = CStr(overrideHash(CInt(Windows.CALMEVIOWindowsFields.NFIPFloodwayID)))
            If temper = "" Then
                row.Item(34) = FloodWayTypeDB.getFloodWayType(subjectProperty.NFIPInfo.FloodWayID).FloodWay
            Else
                row.Item(34) = FloodWayTypeDB.getFloodWayType(CInt(temper)).FloodWay
            End If

            ' "0.00" stays as the value if ValueDetermination matches none of the three cases
            ' below.
            temper = "0.00"

            ' The value source follows the chosen determination method: tax value, computed value
            ' or appraisal value. A structure with no physical damage gets "Not Provided" in every
            ' case.
            Select Case thisAssessmentPreview.ValueDetermination
                Case "Adjusted Tax Assessed Value"
                    If assessmentDepreciation.Explanation = "No physical damage for this structure." Then
                        temper = "Not Provided"
                    Else
                        temper = thisAssessmentPreview.TaxValue
                    End If

                Case "Computed Actual Cash Value"
                    If assessmentDepreciation.Explanation = "No physical damage for this structure." Then
                        temper = "Not Provided"
                    Else
                        temper = thisAssessmentPreview.ComputedValue
                    End If

                Case "Professional Appraisal"
                    If assessmentDepreciation.Explanation = "No physical damage for this structure." Then
                        temper = "Not Provided"
                    Else
                        temper = thisAssessmentPreview.AppraisalValue
                    End If
            End Select
            ' Columns 51 and 52 record which determination methods chose the value and the cost.
            row.Item(51) = thisAssessmentPreview.ValueDetermination
            ' The "Not Provided" text is written without the currency format. A value from the
            ' preview goes through String.Format with the {0:C} specifier.
            If assessmentDepreciation.Explanation = "No physical damage for this structure." Then
                row.Item(35) = temper
            Else
                row.Item(35) = String.Format("{0:C}", temper)
            End If

            row.Item(36) = thisAssessmentPreview.PercentDamaged


            ' temper is reset so that an unmatched CostDetermination leaves "0.00" as the cost.
            temper = "0.00"
            ' Column 53 is the numeric percentage. The three sentinel texts map to 0, and other
            ' text is parsed after removing "%", e.g. "45.5%" gives 45.5. Other non-numeric text
            ' makes CDbl throw and ends filling through the outer handler.
            If thisAssessmentPreview.PercentDamaged = "Data Entry Incomplete" OrElse thisAssessmentPreview.PercentDamaged = "" OrElse thisAssessmentPreview.PercentDamaged = "No Physical Damage" Then
                row.Item(53) = 0
            Else
                row.Item(53) = CDbl(Replace(thisAssessmentPreview.PercentDamaged, "%", ""))
            End If

            ' Cost comes from the contractor, computed or community figure by method. It becomes
            ' "$0.00" when the depreciation explanation reports no physical damage.
            Select Case thisAssessmentPreview.CostDetermination
                Case "Contractor's Estimate"
                    If assessmentDepreciation.Explanation = "No physical damage for this structure." Then
                        temper = "$0.00"
                    Else
                        temper = thisAssessmentPreview.ContractorValue
                    End If

                Case "Computed Damages"
                    If assessmentDepreciation.Explanation = "No physical damage for this structure." Then
                        temper = "$0.00"
                    Else
                        temper = thisAssessmentPreview.ComputedDamage
                    End If

                Case "Community's Estimate"
                    If assessmentDepreciation.Explanation = "No physical damage for this structure." Then
                        temper = "$0.00"
                    Else
                        temper = thisAssessmentPreview.CommunityValue
                    End If
            End Select
            row.Item(52) = thisAssessmentPreview.CostDetermination
            row.Item(37) = String.Format("{0:C}", temper)

            Try
                ' Classifies damage from column 36. Above 0 and under 40 is not substantial, 40 up
                ' to 60 is possibly substantial, and 60 or more is substantial. For example, "52%"
                ' gives 52, which is "Possibly Substantially Damaged". Zero counts as "No Physical
                ' Damage" only with the no-damage explanation, and any other case is "Data Entry
                ' Incomplete". A DBNull column reads as empty text. Parse errors are caught by
                ' this inner handler, so filling continues.
                If row.Item(36) Is Nothing Or row.Item(36).ToString.Length = 0 Then
                    row.Item(38) = "Data Entry Incomplete"
                ElseIf row.Item(36).ToString = "Data Entry Incomplete" Then
                    row.Item(38) = "Data Entry Incomplete"
                ElseIf row.Item(36).ToString = "No Physical Damage" Then
                    row.Item(38) = "No Physical Damage"
                Else
                    Dim percentDamaged As Double = CDbl(row.Item(36).ToString.Replace("%", ""))
                    If percentDamaged > 0 And percentDamaged < 40 Then
                        row.Item(38) = "Not Substantially Damaged"
                    ElseIf percentDamaged >= 40 And percentDamaged < 60 Then
                        row.Item(38) = "Possibly Substantially Damaged"
                    ElseIf percentDamaged >= 60 Then
                        row.Item(38) = "Substantially Damaged"
                    ElseIf percentDamaged = 0 And assessmentDepreciation.Explanation = "No physical damage for this structure." Then
                        row.Item(38) = "No Physical Damage"
                    Else
                        row.Item(38) = "Data Entry Incomplete"
                    End If
                End If
            Catch ex As Exception
                row.Item(38) = "Data Entry Incomplete"
            End Try

            ' The replacement cost is a fixed "$0.00" for undamaged structures and otherwise comes
            ' from the preview.
            If assessmentDepreciation.Explanation = "No physical damage for this structure." Then
                row.Item(39) = "$0.00"
            Else
                row.Item(39) = thisAssessmentPreview.ReplacementCost
            End If

            Try
                ' DepreciationValue is read through the assessment's own TheDepreciation, not
                ' assessmentDepreciation. It is treated as a fraction and shown as the distance
                ' from 100 percent: 0.35 gives |35 - 100| = 65, written "65 %". Any failure, such
                ' as a missing depreciation, gives "N/A".
                minMax = Math.Abs((theAssessment.TheDepreciation.DepreciationValue * 100) - 100) & " %"
            Catch ex As Exception
                minMax = "N/A"
            End Try

            ' In the no-damage branch the money columns get fixed placeholders. Columns 40, 43, 44
            ' and 47 are filled the same way in both branches.
            If assessmentDepreciation.Explanation = "No physical damage for this structure." Then
                row.Item(40) = minMax
                row.Item(41) = "Not Provided"
                row.Item(42) = String.Format("{0:C}", "$0.00")
                row.Item(43) = theOutputSummary.PreExistingImprovements & " %"
                row.Item(44) = thisAssessmentPreview.RepairRecontstruction
                row.Item(45) = String.Format("{0:C}", "$0.00")
                row.Item(46) = String.Format("{0:C}", "$0.00")
                row.Item(47) = theOutputSummary.FactorAdjustment
                row.Item(48) = "Not Provided"
                row.Item(49) = "Not Provided"
                row.Item(50) = "Not Provided"
            Else
                row.Item(40) = minMax
                row.Item(41) = thisAssessmentPreview.ComputedValue
                row.Item(42) = thisAssessmentPreview.ComputedDamage
                row.Item(43) = theOutputSummary.PreExistingImprovements & " %"
                row.Item(44) = thisAssessmentPreview.RepairRecontstruction
                row.Item(45) = thisAssessmentPreview.AppraisalValue
                row.Item(46) = String.Format("{0:C}", theOutputSummary.TaxAssessment)
                row.Item(47) = theOutputSummary.FactorAdjustment
                row.Item(48) = thisAssessmentPreview.TaxValue
                row.Item(49) = thisAssessmentPreview.ContractorValue
                row.Item(50) = thisAssessmentPreview.CommunityValue
            End If

        Catch ex As Exception
        End Try

        ' The row is returned whether or not the outer block finished, so callers may get columns
        ' left unset.
        Return row

    End Function

End Class
