' Builds the residential summary report table from the assessment rows returned by
' Utilities.getValuesForNewSummaryReport. For each residential row, any saved assessment override
' replaces the matching database value. The code then works out the value and cost figures and a
' damage class for each row, and keeps only rows inside the requested percent-damaged range. After
' numbering the rows, it narrows the table with DataView row filters built from the inspection
' date and the selected search field, then sorts by NFIPID and StreetAddress. The filter strings,
' override map and progress counters are shared fields, so each call resets them first and clears
' the progress state when it finishes or fails.
Imports System
Imports System.IO
Imports System.Data
Imports System.Data.SqlClient
Imports ICSharpCode.SharpZipLib
Imports ICSharpCode.SharpZipLib.Zip

Partial Public Class ReportUtility
    Inherits DataAccess

    ''' <summary>
    ''' Most parameters are turned into shared filter state before any data is read; AssessmentID,
    ''' NonDamaged and report do not affect the result in the shown body. Percent bounds may carry a
    ''' "%" sign, which is stripped before CDbl, so "25%" and "25" both give 25.
    ''' </summary>
    Public Shared Function GetNewResidentialSummaryReportData(ByVal AssessmentID As String, ByVal MaxPercentDamaged As String, ByVal MinPercentDamaged As String, ByVal NonDamaged As Integer, ByVal report As String, ByVal AssessmentDate As String, ByVal searchItem As String, ByVal searchCriteria As String) As DataTable
        ' These fields are Shared, so they keep values from the previous call; clearing them here
        ' stops an old search or date filter from leaking into this report.
        overrideHash.Clear()
        filterByAssessmentDate = ""
        filterByNFIPInfo = ""
        filterByPropertyInfo = ""
        filterByAssessmentInfo = ""
        filterByZip = False
        zipFilter = ""
        filterByNFIPInfoForPropertyTable = ""
        noMinValue = False
        noMaxValue = False

        ' inProgress and the counters below are read by whatever shows progress; they are reset to
        ' idle after the loop or in the Catch block.
        inProgress = True

        ' A blank bound sets its noMin/noMax flag, and when both flags are set the range test at
        ' the end of the loop is skipped entirely.
        If MinPercentDamaged = "" Then
            min = 0
            noMinValue = True
        Else
            ' CDbl throws on text that is not numeric after removing "%", and that happens before
            ' the Try block, so no progress state needs resetting then.
            min = CDbl(Replace(MinPercentDamaged, "%", ""))
        End If

        If MaxPercentDamaged = "" Then
            max = 100
            noMaxValue = True
        Else
            max = CDbl(Replace(MaxPercentDamaged, "%", ""))
        End If

        ' Only dates longer than seven characters are used, and the exact value "1/2/1753" is
        ' skipped, so an empty or short date adds no date filter.
        If AssessmentDate.Length > 7 And AssessmentDate <> "1/2/1753" Then
            'only runs if assessment date is in good format 1/26/2009
            If filterByAssessmentDate = "" Then
                Dim strMod As String
                ' A length of 8 means both month and day are single digits, e.g. "1/2/2009". The
                ' code becomes "01/2/2009", then Mid(…,1,3) "01/" & "0" & Mid(…,4,6) "2/2009"
                ' gives "01/02/2009", so both spellings of the date match.
                If AssessmentDate.Length = 8 Then
                    strMod = AssessmentDate
                    strMod = "0" + AssessmentDate
                    strMod = Mid(strMod, 1, 3) & "0" & Mid(strMod, 4, 6)
                    ' The padded form is joined with " or " to the plain form added next, so the
                    ' filter reads DateOfInspection = '01/02/2009' or DateOfInspection =
                    ' '1/2/2009'.
                    filterByAssessmentDate += " DateOfInspection = '" + Replace(strMod, "'", "''") + "' or "
                End If
                filterByAssessmentDate += " DateOfInspection = '" + Replace(AssessmentDate, "'", "''") + "'"
            End If
        End If

        ' Single quotes are doubled so that the search text stays inside the quoted literal of the
        ' DataView RowFilter expression.
        Dim searchValue As String = Replace(searchCriteria, "'", "''")
        Dim searchItemSelected As String = searchItem
        ' Labels are matched exactly, including the double space in the NFIP ID label; any other
        ' value leaves all three text filters empty. Each case builds a contains-match such as
        ' City LIKE '%Dover%'.
        Select Case searchItemSelected
            Case "NFIP Community  ID"
                filterByNFIPInfo += " NFIPID LIKE '%" + searchValue + "%'"
            Case "NFIP Community Name"
                filterByNFIPInfo += " CommunityName LIKE '%" + searchValue + "%'"
            Case "Building Address"
                filterByPropertyInfo += " StreetAddress LIKE '%" + searchValue + "%'"
            Case "City"
                filterByPropertyInfo += " City LIKE '%" + searchValue + "%'"
            Case "County"
                filterByPropertyInfo += " County LIKE '%" + searchValue + "%'"
            Case "Zip Code"
                filterByPropertyInfo += " Zip LIKE '%" + searchValue + "%'"
            Case "Owner's Name"
                filterByAssessmentInfo += " OwnerName LIKE '%" + searchValue + "%'"
        End Select

        Dim ds As New DataSet()

        ' The first table holds every structure type; only rows whose StructureType is
        ' "Residential" reach the report, though every row counts toward progress.
        ds = Utilities.getValuesForNewSummaryReport()
        Try

            ResidentialSummaryDataTable = CreateResidentialSummaryDataTable()

            ' onePercentValue is the row count divided by 100 and rounded, e.g. 250 rows give
            ' Math.Round(2.5) = 2 under banker's rounding; under 50 rows it rounds to 0.
            maxProgressValue = ds.Tables(0).Rows.Count
            onePercentValue = Math.Round(maxProgressValue * 0.01)

            For Each dr As DataRow In ds.Tables(0).Rows

                If dr.Item("StructureType") = "Residential" Then

                    Dim drrow As DataRow = ResidentialSummaryDataTable.NewRow()

                    ' The override map is rebuilt per assessment so that one property's overrides
                    ' never apply to the next row.
                    overrideHash.Clear()
                    Dim overrideData As New AssessmentOverrideCollection

                    ' Each override is keyed by its PropertyFieldID, the same numeric field codes
                    ' used with CALMEVIOWindowsFields below.
                    overrideData = AssessmentOverride.getAssessmentOverrides(dr.Item("AssessmentID"))

                    For Each overrideRow As AssessmentOverride In overrideData

                        overrideHash.Add(overrideRow.PropertyFieldID, overrideRow.NewValue)

                    Next

                    drrow.Item(0) = 0

                    Dim tempString As String = ""

                    ' Each block follows the same pattern: take the override stored under the
                    ' field's code, and if it compares equal to "" (Nothing does in VB) use the
                    ' database column instead.
                    tempString = overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.Subdivision))

                    If tempString = "" Then
                        tempString = dr.Item("Subdivision")
                    End If

                    drrow.Item(1) = tempString

                    tempString = ""

                    tempString = overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.ParcelNumber))

                    If tempString = "" Then
                        tempString = dr.Item("Parcel")
                    End If

                    drrow.Item(2) = tempString

                    tempString = ""

                    tempString = overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.LotNumber))

                    If tempString = "" Then
                        tempString = dr.Item("LotNumber")
                    End If

                    drrow.Item(3) = tempString

                    tempString = ""

                    tempString = overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.FloorElevation))

                    If tempString = "" Then
                        tempString = dr.Item("FloorElevation")
                    End If

                    drrow.Item(4) = tempString

                    tempString = ""

                    tempString = overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.Datum))

                    If tempString = "" Then
                        tempString = dr.Item("Datum")
                    End If

                    drrow.Item(5) = tempString

                    tempString = ""

                    tempString = overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.NFIPCommunityName))

                    If tempString = "" Then
                        tempString = dr.Item("CommunityName")
                    End If

                    drrow.Item(6) = tempString

                    tempString = ""

                    tempString = overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.Latitude))

                    If tempString = "" Then
                        tempString = dr.Item("Latitude")
                    End If

                    drrow.Item(7) = tempString

                    tempString = ""

                    tempString = overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.Longitude))

                    If tempString = "" Then
                        tempString = dr.Item("Longitude")
                    End If

                    drrow.Item(8) = tempString

                    tempString = ""

                    ' Owner name comes from two separate overrides. With neither present the
                    ' result is ", " which trims to ",", so the database LastName and FirstName
                    ' are used; a single override still wins, e.g. "Smith, ".
                    tempString = overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressLastName)) & ", " & overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressFirstName))

                    If tempString.Trim = "," Then
                        tempString = dr.Item("LastName") & ", " & dr.Item("FirstName")
                    End If

                    drrow.Item(9) = tempString

                    ' The street address has no override lookup and always comes from the database
                    ' row.
                    drrow.Item(10) = dr.Item("StreetAddress")

                    tempString = ""

                    tempString = overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressCity))
                    If tempString = "" Then
                        tempString = dr.Item("City")
                    End If

                    drrow.Item(11) = tempString

                    tempString = ""

                    tempString = overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressCounty))

                    If tempString = "" Then
                        drrow.Item(12) = dr.Item("County")
                    Else
                        ' County, state, residence type, quality, FIRM zone and floodway overrides
                        ' hold numeric IDs, so CInt converts them and a lookup turns each into its
                        ' display text; a non-numeric override would throw here.
                        drrow.Item(12) = County.getCounty(CInt(tempString)).County
                    End If

                    tempString = ""

                    tempString = overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressState))

                    If tempString = "" Then
                        drrow.Item(13) = dr.Item("State")
                    Else
                        drrow.Item(13) = State.getState(CInt(tempString)).State
                    End If

                    tempString = ""

                    tempString = overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressZip))

                    If tempString = "" Then
                        tempString = dr.Item("Zip")
                    End If

                    drrow.Item(14) = tempString

                    tempString = ""

                    tempString = overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressPhone))
                    If tempString = "" Then
                        tempString = dr.Item("Phone")
                    End If

                    drrow.Item(15) = tempString

                    If IsDBNull(dr.Item("ImagePath")) Then
                        drrow.Item(16) = "file://" + My.Application.Info.DirectoryPath + "\Images\ImageNotAvailable.jpg"
                    Else
                        drrow.Item(16) = dr.Item("ImagePath")
                    End If

                    tempString = ""

                    tempString = overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.YearOfConstruction))

                    If tempString = "" Then
                        tempString = dr.Item("DateOfConstruction")
                    End If

                    drrow.Item(17) = tempString

                    tempString = "" 'for residence type override

                    tempString = overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.ResidenceType))

                    If tempString = "" Then
                        drrow.Item(18) = dr.Item("ResidenceType")
                    Else
                        drrow.Item(18) = ResidenceType.getResidenceTypeInfo(CInt(tempString)).ResidenceType
                    End If

                    tempString = "" 'for quality override

                    tempString = overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.Quality))

                    If tempString = "" Then
                        drrow.Item(19) = dr.Item("Quality")
                    Else
                        drrow.Item(19) = Quality.getQuality(CInt(tempString)).Quality
                    End If

                    ' Inspection, damage and flood details are copied as they are, with no
                    ' override lookup.
                    drrow.Item(20) = dr.Item("DateOfInspection")
                    drrow.Item(21) = dr.Item("InspectorName")
                    drrow.Item(22) = dr.Item("InspectorPhone")
                    drrow.Item(23) = dr.Item("DateOfDamage")

                    drrow.Item(24) = dr.Item("CauseOfDamage")
                    drrow.Item(25) = dr.Item("DurationOfFlood")
                    drrow.Item(26) = dr.Item("FloodAboveFloor")

                    tempString = "" 'for residence info override

                    tempString = overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.ResidenceInformation))

                    If tempString = "" Then
                        tempString = dr.Item("ResidenceInfo")
                    End If

                    drrow.Item(27) = tempString

                    tempString = ""

                    tempString = overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.NFIPCommunityNameID))

                    If tempString = "" Then
                        tempString = dr.Item("NFIPID")
                    End If

                    drrow.Item(28) = tempString

                    tempString = ""

                    tempString = overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.NFIPFirmPanelNumber))

                    If tempString = "" Then
                        drrow.Item(29) = dr.Item("FirmPanel")
                    Else
                        drrow.Item(29) = tempString
                    End If

                    tempString = ""

                    tempString = overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.NFIPSuffix))

                    If tempString = "" Then
                        drrow.Item(30) = dr.Item("Suffix")
                    Else
                        drrow.Item(30) = tempString
                    End If

                    tempString = ""

                    tempString = overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.NFIPFirmPanelDate))

                    If tempString = "" Then
                        tempString = dr.Item("DateOfFirmPanel")
                    End If

                    drrow.Item(31) = tempString

                    tempString = ""

                    tempString = overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.NFIPFirmZoneID))

                    If tempString = "" Then
                        drrow.Item(32) = dr.Item("FirmZone")
                    Else
                        drrow.Item(32) = FirmZoneDB.getFirmZone(CInt(tempString)).FirmZone
                    End If

                    tempString = ""

                    tempString = overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.NFIPBaseFloodElevation))

                    If tempString = "" Then
                        drrow.Item(33) = dr.Item("BFE")
                    Else
                        drrow.Item(33) = tempString
                    End If

                    tempString = ""

                    tempString = overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.NFIPFloodwayID))

                    If tempString = "" Then
                        drrow.Item(34) = dr.Item("RegFloodWay")
                    Else
                        drrow.Item(34) = FloodWayTypeDB.getFloodWayType(CInt(tempString)).FloodWay
                    End If

                    ' The ValueDetermination text selects which value column becomes the structure
                    ' value, formatted as currency. When Explanation has the no-damage sentence it
                    ' reads "Not Provided", and when no case matches it stays "0.00".
                    Dim total As String = "0.00"
                    Dim valueCondition As Object = dr.Item("ValueDetermination")
                    Select Case valueCondition
                        Case "Adjusted Tax Assessed Value"
                            If dr.Item("Explanation") = "No physical damage for this structure." Then
                                total = "Not Provided"
                            Else
                                total = String.Format("{0:C}", dr.Item("TaxValue"))
                            End If

                        Case "Computed Actual Cash Value"
                            If dr.Item("Explanation") = "No physical damage for this structure." Then
                                total = "Not Provided"
                            Else
                                total = String.Format("{0:C}", dr.Item("ComputedValue"))
                            End If

                        Case "Professional Appraisal"
                            If dr.Item("Explanation") = "No physical damage for this structure." Then
                                total = "Not Provided"
                            Else
                                total = String.Format("{0:C}", dr.Item("AppraisalValue"))
                            End If
                    End Select

                    drrow.Item(51) = dr.Item("ValueDetermination")
                    If dr.Item("Explanation") = "No physical damage for this structure." Then
                        drrow.Item(35) = total
                    Else
                        ' total is already a string, so the {0:C} format leaves it unchanged; both
                        ' branches therefore store the same text.
                        drrow.Item(35) = String.Format("{0:C}", total)
                    End If

                    drrow.Item(36) = dr.Item("PercentDamaged")

                    total = "0.00"

                    ' Column 53 holds PercentDamaged as a number for the range test, e.g. "62.5%"
                    ' gives 62.5. The two text states become 0, so "No Physical Damage" rows pass
                    ' a range only when it includes 0.
                    If dr.Item("PercentDamaged") = "Data Entry Incomplete" Or dr.Item("PercentDamaged") = "No Physical Damage" Then
                        drrow.Item(53) = 0
                    Else
                        drrow.Item(53) = CDbl(Replace(dr.Item("PercentDamaged"), "%", ""))
                    End If


                    ' Cost follows the same pattern as value, but a no-damage row gets "$0.00"
                    ' instead of "Not Provided", and an unmatched CostDetermination leaves "0.00".
                    Dim costCondition As Object = dr.Item("CostDetermination")
                    Select Case costCondition
                        Case "Contractor's Estimate"
                            If dr.Item("Explanation") = "No physical damage for this structure." Then
                                total = "$0.00"
                            Else
                                total = String.Format("{0:C}", dr.Item("Contractor"))
                            End If

                        Case "Computed Damages"
                            If dr.Item("Explanation") = "No physical damage for this structure." Then
                                total = "$0.00"
                            Else
                                total = String.Format("{0:C}", dr.Item("ComputedDamages"))
                            End If

                        Case "Community's Estimate"
                            If dr.Item("Explanation") = "No physical damage for this structure." Then
                                total = "$0.00"
                            Else
                                total = String.Format("{0:C}", dr.Item("Community"))
                            End If

                    End Select

                    drrow.Item(52) = dr.Item("CostDetermination")

                    drrow.Item(37) = String.Format("{0:C}", total)

                    Try

                        ' Empty or text-state percentages are classed directly and jump past the
                        ' numeric tests with GoTo AfterSub.
                        If drrow.Item(36) Is Nothing Or drrow.Item(36).ToString.Length = 0 Then
                            drrow.Item(38) = "Data Entry Incomplete"
                            GoTo AfterSub
                        ElseIf drrow.Item(36).ToString = "Data Entry Incomplete" Then
                            drrow.Item(38) = "Data Entry Incomplete"
                            GoTo AfterSub
                        ElseIf drrow.Item(36).ToString = "No Physical Damage" Then
                            drrow.Item(38) = "No Physical Damage"
                            GoTo AfterSub
                        End If

                        ' The percentage decides the class: "62.5%" is Substantially Damaged (50
                        ' or more), "30%" is Not Substantially Damaged, and "0%" ends as Data
                        ' Entry Incomplete unless DepreciationValue is 1.0 with the no-damage
                        ' explanation.
                        If CDbl(drrow.Item(36).ToString.Replace("%", "")) >= 50 Then
                            drrow.Item(38) = "Substantially Damaged"
                        ElseIf dr.Item("DepreciationValue") = 1.0 And dr.Item("Explanation") = "No physical damage for this structure." Then
                            drrow.Item(38) = "No Physical Damage"
                        ElseIf CDbl(drrow.Item(36).ToString.Replace("%", "")) > 0 And CDbl(drrow.Item(36).ToString.Replace("%", "")) < 50 Then
                            drrow.Item(38) = "Not Substantially Damaged"
                        Else
                            drrow.Item(38) = "Data Entry Incomplete"
                        End If

                    Catch ex As Exception
                        ' Any failure here, such as CDbl on a non-numeric percent or comparing
                        ' DBNull, marks the row as Data Entry Incomplete instead of stopping the
                        ' whole report.
                        drrow.Item(38) = "Data Entry Incomplete"
                    End Try

AfterSub:

                    If dr.Item("Explanation") = "No physical damage for this structure." Then
                        drrow.Item(39) = "$0.00"
                    Else
                        drrow.Item(39) = dr.Item("ReplacementCost")
                    End If
                    Dim tempDepreciation As String

                    Try
                        ' Depreciation is shown as the distance of DepreciationValue from 1 in
                        ' percent, e.g. 0.75 gives |75 - 100| = "25 %". A value that cannot be
                        ' multiplied, such as DBNull, gives "N/A".
                        tempDepreciation = Math.Abs((dr.Item("DepreciationValue") * 100) - 100) & " %"
                    Catch ex As Exception
                        tempDepreciation = "N/A"
                    End Try

                    ' No-damage rows get fixed placeholder text for the value and cost columns;
                    ' pre-existing improvements, repair/reconstruction and tax percent are still
                    ' copied in both branches.
                    If dr.Item("Explanation") = "No physical damage for this structure." Then
                        drrow.Item(40) = tempDepreciation
                        drrow.Item(41) = "Not Provided"
                        ' Formatting a string with {0:C} returns it unchanged, so these cells hold
                        ' the literal "$0.00".
                        drrow.Item(42) = String.Format("{0:C}", "$0.00")
                        drrow.Item(43) = dr.Item("PreExistingImprovements") & " %"
                        drrow.Item(44) = dr.Item("RepairRecon")
                        drrow.Item(45) = String.Format("{0:C}", "$0.00")
                        drrow.Item(46) = String.Format("{0:C}", "$0.00")
                        drrow.Item(47) = dr.Item("TaxPercent")
                        drrow.Item(48) = "Not Provided"
                        drrow.Item(49) = "Not Provided"
                        drrow.Item(50) = "Not Provided"
                    Else
                        drrow.Item(40) = tempDepreciation
                        drrow.Item(41) = dr.Item("ComputedValue")
                        drrow.Item(42) = dr.Item("ComputedDamages")
                        drrow.Item(43) = dr.Item("PreExistingImprovements") & " %"
                        drrow.Item(44) = dr.Item("RepairRecon")
                        drrow.Item(45) = dr.Item("AppraisalValue")
                        drrow.Item(46) = String.Format("{0:C}", dr.Item("TaxAssessment"))
                        drrow.Item(47) = dr.Item("TaxPercent")
                        drrow.Item(48) = dr.Item("TaxValue")
                        drrow.Item(49) = String.Format("{0:C}", dr.Item("Contractor"))
                        drrow.Item(50) = String.Format("{0:C}", dr.Item("Community"))
                    End If

                    ' When at least one bound was given, rows with Data Entry Incomplete or an
                    ' empty percent are dropped. The rest are kept only if column 53 lies within
                    ' min and max, inclusive; e.g. min "50%" with no max keeps 50 to 100.
                    If noMinValue And noMaxValue Then
                        ResidentialSummaryDataTable.Rows.Add(drrow)
                    Else
                        If (drrow.Item(36).ToString <> "Data Entry Incomplete") And drrow.Item(36).ToString <> "" Then
                            If (drrow.Item(53) >= min And drrow.Item(53) <= max) Then

                                ResidentialSummaryDataTable.Rows.Add(drrow)
                            End If
                        End If
                    End If
                End If

                ' The flag is raised each time the counter reaches onePercentValue, and the
                ' counter then restarts, so the consumer sees one signal per step of rows. When
                ' onePercentValue is 0 the counter matches right after each reset.
                If incrementProgress = onePercentValue Then
                    incrementProgressValue = True

                    incrementProgress = 0
                End If
                incrementProgress += 1
            Next

            ' Row numbers reflect the order after the percent-range filter. They are set before
            ' the text filters and the final sort, so the returned rows may not be numbered 1, 2,
            ' 3 in order.
            Dim intRowCount As Integer = 1

            For Each row As DataRow In ResidentialSummaryDataTable.Rows
                row.Item("RowNumber") = intRowCount

                intRowCount += 1
            Next
        Catch Ex As Exception
            ' On failure the table and all progress fields go back to their idle values before the
            ' exception is passed on to the caller.
            ResidentialSummaryDataTable = Nothing
            incrementProgress = 0
            onePercentValue = 0
            maxProgressValue = 0
            inProgress = False
            incrementProgressValue = False
            Throw
        End Try

        ' Each DataView applies one filter string and ToTable copies the surviving rows, so the
        ' four filters combine as AND. An empty string keeps every row, and the column names in
        ' the filters must exist in the table built above.
        Dim execDataView As New DataView(ResidentialSummaryDataTable, filterByAssessmentDate, "", DataViewRowState.CurrentRows)
        ResidentialSummaryDataTable = execDataView.ToTable

        Dim execDataViewAssessmentInfo As New DataView(ResidentialSummaryDataTable, filterByAssessmentInfo, "", DataViewRowState.CurrentRows)
        ResidentialSummaryDataTable = execDataViewAssessmentInfo.ToTable

        Dim execDataView1 As New DataView(ResidentialSummaryDataTable, filterByNFIPInfo, "", DataViewRowState.CurrentRows)
        ResidentialSummaryDataTable = execDataView1.ToTable

        Dim execDataView2 As New DataView(ResidentialSummaryDataTable, filterByPropertyInfo, "", DataViewRowState.CurrentRows)
        ResidentialSummaryDataTable = execDataView2.ToTable

        ' Progress state is reset only after all filters succeed; an exception thrown by a bad
        ' filter expression here would leave inProgress set.
        incrementProgress = 0
        onePercentValue = 0
        maxProgressValue = 0
        inProgress = False
        incrementProgressValue = False

        ' The final copy is sorted by NFIPID, then by StreetAddress, with no row filter.
        Dim dtView As New DataView(ResidentialSummaryDataTable, "", "NFIPID, StreetAddress", DataViewRowState.CurrentRows)

        Return dtView.ToTable

    End Function

End Class
