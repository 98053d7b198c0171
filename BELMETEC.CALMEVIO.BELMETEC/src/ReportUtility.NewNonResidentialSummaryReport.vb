' Builds the non-residential summary report table from the rows returned by
' Utilities.getValuesForNewSummaryReport, keeping only rows whose StructureType is NonResidential.
' For each kept row, a per-field correction from AssessmentOverride is used where one exists, and
' the recorded column is used otherwise. The row also gets currency text, a damage classification
' and a numeric damage percentage for the min/max range filter. After the loop, search and
' inspection-date filters built at the start are applied as DataView row filters, and the result
' is sorted by NFIPID and StreetAddress. Filters, bounds, the override table and the progress
' counters live in shared ReportUtility fields, which the method resets at the start and zeroes
' again at the end.
Imports System.Data.SqlClient


Partial Public Class ReportUtility

    Inherits DataAccess

    ''' <summary>
    ''' Returns the filtered, numbered and sorted report table. The percent bounds, date and search
    ''' inputs only affect which rows are returned, not how each row is filled. Any exception during
    ''' row building is rethrown after the progress fields are reset.
    ''' </summary>
    Public Shared Function GetNewNonResidentialSummaryReportData(ByVal AssessmentID As String, ByVal MaxPercentDamaged As String, ByVal MinPercentDamaged As String, ByVal NonDamaged As Integer, ByVal report As String, ByVal AssessmentDate As String, ByVal searchItem As String, ByVal searchCriteria As String) As DataTable

        ' The filter strings are built with &=, and the fields are shared across calls. Without
        ' this reset, terms left over from an earlier report would be joined onto the new ones and
        ' give a malformed or stale filter.
        overrideHash.Clear()
        filterByAssessmentDate = ""
        filterByNFIPInfo = ""
        filterByPropertyInfo = ""
        filterByAssessmentInfo = ""
        filterByZip = False
        ReportUtility.zipFilter = ""
        filterByNFIPInfoForPropertyTable = ""
        noMinValue = False
        noMaxValue = False
        ' inProgress stays True until the method ends or fails, and the progress counters below
        ' are updated along the way.
        inProgress = True

        ' A blank bound is recorded in a flag as well as defaulted. The range filter near the end
        ' is skipped only when both flags are set.
        If MinPercentDamaged = "" Then
            min = 0
            noMinValue = True
        Else
            ' Only the percent sign is removed before assignment. For example, "25%" gives 25, and
            ' the value must be numeric for the later range comparison.
            min = Replace(MinPercentDamaged, "%", "")
        End If

        ' A blank maximum defaults to 100 and sets noMaxValue, so a blank max with a non-blank min
        ' still filters rows by min through 100.
        If MaxPercentDamaged = "" Then
            max = 100
            noMaxValue = True
        Else
            max = Replace(MaxPercentDamaged, "%", "")
        End If
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''

        If AssessmentDate.Length > 7 And Not AssessmentDate = "1/2/1753" AndAlso filterByAssessmentDate = "" Then
            ' Dates of exactly eight characters with a one-digit month and day are also matched in
            ' zero-padded form. A 0 is prefixed and another 0 inserted after the first slash,
            ' turning an m/d/yyyy shape into mm/dd/yyyy, and the two forms are joined with "or".
            Dim tempAssessment As String
            If AssessmentDate.Length = 8 Then
                tempAssessment = AssessmentDate
                tempAssessment = "0" & AssessmentDate
                tempAssessment = Mid(tempAssessment, 1, 3) & "0" & Mid(tempAssessment, 4, 6)
                ' The padded form is followed by "or" so the unpadded comparison added next
                ' completes the expression.
                filterByAssessmentDate &= " DateOfInspection = '" & tempAssessment & "'" & " or "
            End If

            ' Every qualifying date gets this exact-match term. Shorter values, or the excluded
            ' literal, leave the date filter empty, and an empty filter keeps all rows.
            filterByAssessmentDate &= " DateOfInspection = '" & AssessmentDate & "'"
        End If

        ' Each single quote is doubled so the criteria can sit inside a quoted DataView filter
        ' literal. For example, ab'c becomes ab''c, and without this a quote in the search text
        ' would break the filter expression.
        searchCriteria = Replace(searchCriteria, "'", "''")
        ' searchItem must match one of these labels exactly, including the double space in the
        ' NFIP ID label. Any other value adds no search filter. The column names used here must
        ' exist in the report table, because the DataView evaluates them against it.
        Select Case searchItem
            Case "NFIP Community  ID"
                filterByNFIPInfo &= " NFIPID LIKE '%" & searchCriteria & "%'"
            Case "NFIP Community Name"
                filterByNFIPInfo &= " CommunityName LIKE '%" & searchCriteria & "%'"
            Case "Building Address"
                filterByPropertyInfo &= " StreetAddress LIKE '%" & searchCriteria & "%'"
            Case "City"
                filterByPropertyInfo &= " City LIKE '%" & searchCriteria & "%'"
            Case "County"
                filterByPropertyInfo &= " County LIKE '%" & searchCriteria & "%'"
            Case "Zip Code"
                filterByPropertyInfo &= " Zip LIKE '%" & searchCriteria & "%'"
            Case "Owner's Name"
                filterByAssessmentInfo &= " OwnerName LIKE '%" & searchCriteria & "%'"
        End Select

        ''''''''''''''''''''''''''''''''''''''''''''''
        Dim overrideData As DataSet = New DataSet
        ' Every row in the first table of this DataSet is visited below. The columns read by name
        ' from insData must exist there, or Item throws and the outer Catch runs.
        overrideData = Utilities.getValuesForNewSummaryReport()
        Try
            NonResidentialSummaryDataTable = CreateNonResidentialSummaryDataTable()
            ' Progress is measured against all source rows, including the residential ones the
            ' loop skips.
            maxProgressValue = overrideData.Tables(0).Rows.Count
            ' onePercentValue is the row step for progress signals. For example, 250 rows give
            ' Math.Round(2.5), which rounds to even and yields 2. Fewer than 50 rows give 0.
            onePercentValue = Math.Round(maxProgressValue * 0.01)
            For Each insData As DataRow In overrideData.Tables(0).Rows


                ' Rows of any other StructureType build nothing but still advance the progress
                ' counter below.
                If insData.Item("StructureType") = "NonResidential" Then
                    Dim row As DataRow = NonResidentialSummaryDataTable.NewRow()
                    ' The override table is cleared per assessment so corrections from the
                    ' previous assessment never apply to this one.
                    overrideHash.Clear()
                    Dim aoData As New AssessmentOverrideCollection()
                    ' Corrections are fetched by the assessment's ID, so each report row reflects
                    ' only that assessment's overrides.
                    aoData = AssessmentOverride.getAssessmentOverrides(CStr(insData.Item("AssessmentID")))


                    For Each Ao As AssessmentOverride In aoData
                        ' Hashtable.Add throws on a repeated key. Two overrides for the same
                        ' PropertyFieldID therefore make the outer Catch discard the table and
                        ' rethrow.
                        overrideHash.Add(Ao.PropertyFieldID, Ao.NewValue)
                    Next
                    ''''''   ''''   ''''''    '''''''   ''''''''''   '''''''''
                    '  J2988 - Row 1
                    row.Item(0) = 0

                    ' Override-or-recorded pattern used for most columns: CStr on a DBNull
                    ' recorded value throws InvalidCastException. Columns taken this way must hold
                    ' a value when no correction exists.
                    Dim overrideString As String = ""
                    ' A key with no correction gives Nothing, and CStr(Nothing) is "", so a
                    ' missing correction and an empty one both fall back to the recorded column.
                    ' The keys are passed as Integers through CInt, because a Hashtable matches
                    ' them only against PropertyFieldID values also stored as Integer.
                    overrideString = CStr(overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.Subdivision)))
                    If overrideString = "" Then
                        overrideString = CStr(insData.Item("Subdivision"))

                    End If
                    row.Item(1) = overrideString
                    '''''   '   '''''''''    ''''' ''''  ''''   '  '''''''''   '  '''' '''''
                    '  J2988 -  Row 2
                    overrideString = ""
                    overrideString = CStr(overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.ParcelNumber)))
                    If overrideString = "" Then
                        overrideString = CStr(insData.Item("Parcel"))
                    End If
                    row.Item(2) = overrideString
                    '''''   '   '''''''''    ''''' ''''  ''''   '  '''''''''   '  '''' '''''
                    '  J2988 -  Row 3
                    overrideString = ""
                    overrideString = CStr(overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.LotNumber)))

                    If overrideString = "" Then
                        overrideString = CStr(insData.Item("LotNumber"))
                    End If
                    row.Item(3) = overrideString
                    '''''   '   '''''''''    ''''' ''''  ''''   '  '''''''''   '  '''' '''''
                    '  J2988 - Row 4
                    overrideString = ""
                    overrideString = CStr(overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.FloorElevation)))

                    If overrideString = "" Then
                        overrideString = CStr(insData.Item("FloorElevation"))
                    End If
                    row.Item(4) = overrideString
                    '''''   '   '''''''''    ''''' ''''  ''''   '  '''''''''   '  '''' '''''
                    '  J2988 - Row 5
                    overrideString = ""
                    overrideString = CStr(overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.Datum)))

                    If overrideString = "" Then
                        overrideString = CStr(insData.Item("Datum"))
                    End If
                    row.Item(5) = overrideString
                    '''''   '   '''''''''    ''''' ''''  ''''   '  '''''''''   '  '''' '''''
                    '  J2988 - Row 6
                    overrideString = ""
                    overrideString = CStr(overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.NFIPCommunityName)))

                    If overrideString = "" Then
                        overrideString = CStr(insData.Item("CommunityName"))
                    End If
                    row.Item(6) = overrideString
                    '''''   '   '''''''''    ''''' ''''  ''''   '  '''''''''   '  '''' '''''
                    '  J2988 - Row 7
                    overrideString = ""
                    overrideString = CStr(overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.Latitude)))

                    If overrideString = "" Then
                        overrideString = CStr(insData.Item("Latitude"))
                    End If
                    row.Item(7) = overrideString
                    '''''   '   '''''''''    ''''' ''''  ''''   '  '''''''''   '  '''' '''''
                    '  J2988 - Row 8
                    overrideString = ""
                    overrideString = CStr(overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.Longitude)))

                    If overrideString = "" Then
                        overrideString = CStr(insData.Item("Longitude"))
                    End If
                    row.Item(8) = overrideString
                    '''''   '   '''''''''    ''''' ''''  ''''   '  '''''''''   '  '''' '''''
                    '  J2988 - Row 9
                    overrideString = ""
                    ' Both name parts come from corrections and are joined with a comma. When
                    ' neither exists the text is ", ", which trims to ",".
                    overrideString = CStr(overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressLastName)) & ", " & overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressFirstName)))
                    ' The recorded names are used only when both corrections are missing. If only
                    ' one correction exists, the result keeps an empty side, such as "X, ".
                    If overrideString.Trim = "," Then
                        overrideString = insData.Item("LastName") & ", " & insData.Item("FirstName")
                    End If
                    row.Item(9) = overrideString
                    '''''   '   '''''''''    ''''' ''''  ''''   '  '''''''''   '  '''' '''''
                    '  J2988 - Row 10
                    row.Item(10) = insData.Item("StreetAddress")
                    '''''   '   '''''''''    ''''' ''''  ''''   '  '''''''''   '  '''' '''''
                    '  J2988 - Row 11
                    overrideString = ""
                    overrideString = CStr(overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressCity)))

                    If overrideString = "" Then
                        overrideString = CStr(insData.Item("City"))
                    End If
                    row.Item(11) = overrideString
                    '''''   '   '''''''''    ''''' ''''  ''''   '  '''''''''   '  '''' '''''
                    '  J2988 - Row 12
                    overrideString = ""
                    overrideString = CStr(overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressCounty)))

                    If overrideString = "" Then
                        ' The recorded column is stored as is. A correction is passed to
                        ' County.getCounty, and its County property becomes the displayed value.
                        row.Item(12) = (insData.Item("County"))
                    Else
                        row.Item(12) = County.getCounty(overrideString).County
                    End If
                    '''''   '   '''''''''    ''''' ''''  ''''   '  '''''''''   '  '''' '''''
                    '  J2988 - Row 13
                    overrideString = ""
                    overrideString = CStr(overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressState)))

                    If overrideString = "" Then
                        row.Item(13) = (insData.Item("State"))
                    Else
                        ' Same lookup pattern as County: the correction goes through
                        ' State.getState before display.
                        row.Item(13) = State.getState(overrideString).State
                    End If
                    '''''   '   '''''''''    ''''' ''''  ''''   '  '''''''''   '  '''' '''''
                    '  J2988 - Row 14
                    overrideString = ""
                    overrideString = CStr(overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressZip)))

                    If overrideString = "" Then
                        overrideString = CStr(insData.Item("Zip"))
                    End If
                    row.Item(14) = overrideString
                    '''''   '   '''''''''    ''''' ''''  ''''   '  '''''''''   '  '''' '''''
                    '  J2988 - Row 15
                    overrideString = ""
                    overrideString = CStr(overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.PropertyAddressPhone)))

                    If overrideString = "" Then
                        overrideString = CStr(insData.Item("Phone"))
                    End If
                    row.Item(15) = overrideString
                    '''''   '   '''''''''    ''''' ''''  ''''   '  '''''''''   '  '''' '''''
                    '  J2988 - Row 16
                    If IsDBNull(insData.Item("ImagePath")) Then
                        row.Item(16) = "file://" & My.Application.Info.DirectoryPath + "\Images\ImageNotAvailable.jpg"
                    Else
                        row.Item(16) = insData.Item("ImagePath")
                    End If
                    '''''   '   '''''''''    ''''' ''''  ''''   '  '''''''''   '  '''' '''''
                    '  J2988 - Row 17 
                    overrideString = ""
                    overrideString = CStr(overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.YearOfConstruction)))

                    If overrideString = "" Then
                        overrideString = CStr(insData.Item("DateOfConstruction"))
                    End If
                    row.Item(17) = overrideString
                    '''''   '   '''''''''    ''''' ''''  ''''   '  '''''''''   '  '''' '''''
                    '  J2988 - Row 18 
                    overrideString = ""
                    overrideString = CStr(overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.ResidenceType)))

                    If overrideString = "" Then
                        ' The correction for this column is resolved through
                        ' StructureUse.getStructureUseByID. The recorded column already holds
                        ' display text.
                        row.Item(18) = insData.Item("StructureUseType")
                    Else
                        row.Item(18) = StructureUse.getStructureUseByID(overrideString).StructureUseType
                    End If
                    '''''   '   '''''''''    ''''' ''''  ''''   '  '''''''''   '  '''' '''''
                    '  J2988 - Row 19 
                    overrideString = ""
                    overrideString = CStr(overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.Quality)))

                    If overrideString = "" Then
                        row.Item(19) = insData.Item("Quality")
                    Else
                        ' A Quality correction is resolved through Quality.getQuality, while the
                        ' recorded Quality column is used directly.
                        row.Item(19) = Quality.getQuality(overrideString).Quality
                    End If
                    '''''   '   '''''''''    ''''' ''''  ''''   '  '''''''''   '  '''' '''''
                    '  J2988 - Row 20 
                    row.Item(20) = insData.Item("DateOfInspection")
                    '''''   '   '''''''''    ''''' ''''  ''''   '  '''''''''   '  '''' '''''
                    '  J2988 - Row 21
                    row.Item(21) = insData.Item("InspectorName")
                    '''''   '   '''''''''    ''''' ''''  ''''   '  '''''''''   '  '''' '''''
                    '  J2988 - Row 22
                    row.Item(22) = insData.Item("InspectorPhone")
                    '''''   '   '''''''''    ''''' ''''  ''''   '  '''''''''   '  '''' '''''
                    '  J2988 - Row 23
                    row.Item(23) = insData.Item("DateOfDamage")
                    '''''   '   '''''''''    ''''' ''''  ''''   '  '''''''''   '  '''' '''''
                    '  J2988 - Row 24 
                    row.Item(24) = insData.Item("CauseOfDamage")
                    '''''   '   '''''''''    ''''' ''''  ''''   '  '''''''''   '  '''' '''''
                    '  J2988 - Row 25
                    row.Item(25) = insData.Item("DurationOfFlood")
                    '''''   '   '''''''''    ''''' ''''  ''''   '  '''''''''   '  '''' '''''
                    '  J2988 - Row 26
                    row.Item(26) = insData.Item("FloodAboveFloor")
                    '''''   '   '''''''''    ''''' ''''  ''''   '  '''''''''   '  '''' '''''
                    '  J2988 - Row 27
                    overrideString = ""
                    overrideString = CStr(overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.ResidenceInformation)))

                    If overrideString = "" Then
                        overrideString = CStr(insData.Item("ResidenceInfo"))
                    End If
                    row.Item(27) = overrideString
                    '''''   '   '''''''''    ''''' ''''  ''''   '  '''''''''   '  '''' '''''
                    '  J2988 - Row 28
                    overrideString = ""
                    overrideString = CStr(overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.NFIPCommunityNameID)))

                    If overrideString = "" Then
                        overrideString = CStr(insData.Item("NFIPID"))
                    End If
                    row.Item(28) = overrideString
                    '''''   '   '''''''''    ''''' ''''  ''''   '  '''''''''   '  '''' '''''
                    '  J2988 - Row 29
                    overrideString = ""
                    overrideString = CStr(overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.NFIPFirmPanelNumber)))

                    If overrideString = "" Then
                        ' Unlike the CStr pattern, the recorded value is assigned without
                        ' conversion here, so a DBNull passes through instead of throwing.
                        row.Item(29) = insData.Item("FirmPanel")
                    Else
                        row.Item(29) = overrideString
                    End If
                    '''''   '   '''''''''    ''''' ''''  ''''   '  '''''''''   '  '''' '''''
                    '  J2988 - Row 30
                    overrideString = ""
                    overrideString = CStr(overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.NFIPSuffix)))

                    If overrideString = "" Then
                        row.Item(30) = insData.Item("Suffix")
                    Else
                        row.Item(30) = overrideString
                    End If
                    '''''   '   '''''''''    ''''' ''''  ''''   '  '''''''''   '  '''' '''''
                    '  J2988 - Row 31
                    overrideString = ""
                    overrideString = CStr(overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.NFIPFirmPanelDate)))

                    If overrideString = "" Then
                        overrideString = CStr(insData.Item("DateOfFirmPanel"))
                    End If
                    row.Item(31) = overrideString
                    '''''   '   '''''''''    ''''' ''''  ''''   '  '''''''''   '  '''' '''''
                    '  J2988 - Row 32
                    overrideString = ""
                    overrideString = CStr(overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.NFIPFirmZoneID)))

                    If overrideString = "" Then
                        row.Item(32) = insData.Item("FirmZone")
                    Else
                        ' The firm zone correction is looked up with FirmZoneDB.getFirmZone, and
                        ' its FirmZone text is shown.
                        row.Item(32) = FirmZoneDB.getFirmZone(overrideString).FirmZone
                    End If
                    '''''   '   '''''''''    ''''' ''''  ''''   '  '''''''''   '  '''' '''''
                    '  J2988 - Row 33
                    overrideString = ""
                    overrideString = CStr(overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.NFIPBaseFloodElevation)))

                    If overrideString = "" Then
                        row.Item(33) = insData.Item("BFE")
                    Else
                        row.Item(33) = overrideString
                    End If
                    '''''   '   '''''''''    ''''' ''''  ''''   '  '''''''''   '  '''' '''''
                    '  J2988 - Row 34
                    overrideString = ""
                    overrideString = CStr(overrideHash.Item(CInt(Windows.CALMEVIOWindowsFields.NFIPFloodwayID)))

                    If overrideString = "" Then
                        row.Item(34) = insData.Item("RegFloodWay")
                    Else
                        ' The floodway correction is resolved with FloodWayTypeDB.getFloodWayType
                        ' before display.
                        row.Item(34) = FloodWayTypeDB.getFloodWayType(overrideString).FloodWay
                    End If
                    '''''   '   '''''''''    ''''' ''''  ''''   '  '''''''''   '  '''' '''''
                    '  J2988 - Row 35
                    overrideString = "0.00"

                    ' ValueDetermination selects which recorded value column becomes the market
                    ' value. An unmatched method leaves the "0.00" set above, and a no-damage
                    ' explanation gives "Not Provided" instead of a figure.
                    Select Case insData.Item("ValueDetermination")
                        Case "Adjusted Tax Assessed Value"
                            If insData.Item("Explanation") = "No physical damage for this structure." Then
                                overrideString = "Not Provided"
                            Else
                                ' {0:C} formats the numeric column as currency in the current
                                ' culture.
                                overrideString = String.Format("{0:C}", insData.Item("TaxValue"))
                            End If
                        Case "Computed Actual Cash Value"
                            If insData.Item("Explanation") = "No physical damage for this structure." Then
                                overrideString = "Not Provided"
                            Else
                                overrideString = String.Format("{0:C}", insData.Item("ComputedValue"))
                            End If
                        Case "Professional Appraisal"
                            If insData.Item("Explanation") = "No physical damage for this structure." Then
                                overrideString = "Not Provided"
                            Else
                                overrideString = String.Format("{0:C}", insData.Item("AppraisalValue"))
                            End If
                    End Select

                    ' Column 51 keeps the method name next to the value it chose.
                    row.Item(51) = insData.Item("ValueDetermination")

                    If insData.Item("Explanation") = "No physical damage for this structure." Then
                        ' The text was already produced by the Select above. Formatting a String
                        ' with {0:C} returns it unchanged, so both branches store the same text.
                        row.Item(35) = overrideString
                    Else
                        row.Item(35) = String.Format("{0:C}", overrideString)
                    End If

                    '''''   '   '''''''''    ''''' ''''  ''''   '  '''''''''   '  '''' '''''
                    '  J2988 - Row 36
                    row.Item(36) = insData.Item("PercentDamaged")   ' not in specification but in report
                    '''''   '   '''''''''    ''''' ''''  ''''   '  '''''''''   '  '''' '''''
                    '  J2988 - Row 37 used for filter logic only
                    overrideString = "0.00"
                    ' placholder for row number 37 - doesn't get sent to report
                    If insData.Item("PercentDamaged").ToString = "Data Entry Incomplete" OrElse insData.Item("PercentDamaged").ToString.Trim = "" OrElse insData.Item("PercentDamaged").ToString = "No Physical Damage" Then
                        ' Column 53 holds the damage as a number for the range filter only. Apart
                        ' from the "Data Entry Incomplete" and "No Physical Damage" markers and a
                        ' blank value, PercentDamaged must be numeric once "%" is removed, or CDbl
                        ' throws and the outer Catch sets the whole table to Nothing.
                        row.Item(53) = 0
                    Else
                        ' The percent sign is removed before conversion. For example, "45%"
                        ' becomes 45.0 for the range check.
                        row.Item(53) = CDbl(Replace(CStr(insData.Item("PercentDamaged")), "%", ""))
                    End If
                    '''''   '   '''''''''    ''''' ''''  ''''   '  '''''''''   '  '''' '''''
                    '  J2988 - Row 37

                    Select Case insData.Item("CostDetermination")
                        ' CostDetermination picks the damage cost column in the same way
                        ' ValueDetermination picks the value column. Here a no-damage explanation
                        ' gives "$0.00" rather than "Not Provided".
                        Case "Contractor's Estimate"
                            If insData.Item("Explanation") = "No physical damage for this structure." Then
                                overrideString = "$0.00"
                            Else
                                overrideString = String.Format("{0:C}", insData.Item("Contractor"))
                            End If

                        Case "Computed Damages"
                            If insData.Item("Explanation") = "No physical damage for this structure." Then
                                overrideString = "$0.00"
                            Else
                                overrideString = String.Format("{0:C}", insData.Item("ComputedDamages"))
                            End If


                        Case "Community's Estimate"
                            If insData.Item("Explanation") = "No physical damage for this structure." Then
                                overrideString = "$0.00"
                            Else
                                overrideString = String.Format("{0:C}", insData.Item("Community"))
                            End If

                    End Select

                    ' Column 52 keeps the cost method name. If no case matched, column 37 receives
                    ' the "0.00" placeholder text.
                    row.Item(52) = insData.Item("CostDetermination")
                    row.Item(37) = String.Format("{0:C}", overrideString)

                    Try
                        ' Classification is based on the percent text: below 40 is not
                        ' substantial, 40 up to 60 is possible, and 60 or more is substantial. For
                        ' example, "45%" is possibly substantially damaged. A zero percent counts
                        ' as no damage only with the no-damage explanation; a zero without it, or
                        ' a negative value, is treated as incomplete.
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
                            ElseIf percentDamaged = 0 And insData.Item("Explanation") = "No physical damage for this structure." Then
                                row.Item(38) = "No Physical Damage"
                            Else
                                row.Item(38) = "Data Entry Incomplete"
                            End If
                        End If

                    Catch ex As Exception
                        ' Text that CDbl cannot parse lands here, so an unreadable percentage is
                        ' reported as incomplete rather than failing the whole report.
                        row.Item(38) = "Data Entry Incomplete"
                    End Try

                    If insData.Item("Explanation") = "No physical damage for this structure." Then
                        row.Item(39) = "$0.00"
                    Else
                        row.Item(39) = insData.Item("ReplacementCost")
                    End If

                    Try
                        ' DepreciationValue is treated as a factor. For example, 0.85 gives |85 −
                        ' 100| = 15, shown as "15 %". If the arithmetic throws, for example on a
                        ' non-numeric value, the column shows "N/A".
                        overrideString = CStr(Math.Abs((insData.Item("DepreciationValue") * 100) - 100) & " %")
                    Catch ex As Exception
                        overrideString = "N/A"
                    End Try

                    ' For no-damage assessments, the valuation and cost columns get fixed
                    ' placeholders. Passing "$0.00" through {0:C} leaves it as "$0.00". The
                    ' depreciation, pre-existing improvements, repair and tax percent columns are
                    ' still taken from the data.
                    If insData.Item("Explanation") = "No physical damage for this structure." Then
                        row.Item(40) = overrideString
                        row.Item(41) = "Not Provided"
                        row.Item(42) = String.Format("{0:C}", "$0.00")
                        row.Item(43) = (insData.Item("PreExistingImprovements") & " %")
                        row.Item(44) = insData.Item("RepairRecon")
                        row.Item(45) = String.Format("{0:C}", "$0.00")
                        row.Item(46) = String.Format("{0:C}", "$0.00")
                        row.Item(47) = insData.Item("TaxPercent")
                        row.Item(48) = "Not Provided"
                        row.Item(49) = "Not Provided"
                        row.Item(50) = "Not Provided"
                    Else
                        row.Item(40) = overrideString
                        row.Item(41) = insData.Item("ComputedValue")
                        row.Item(42) = insData.Item("ComputedDamages")
                        row.Item(43) = (insData.Item("PreExistingImprovements") & " %")
                        row.Item(44) = insData.Item("RepairRecon")
                        row.Item(45) = insData.Item("AppraisalValue")
                        row.Item(46) = String.Format("{0:C}", insData.Item("TaxAssessment"))
                        row.Item(47) = insData.Item("TaxPercent")
                        row.Item(48) = insData.Item("TaxValue")
                        row.Item(49) = String.Format("{0:C}", insData.Item("Contractor"))
                        row.Item(50) = String.Format("{0:C}", insData.Item("Community"))
                    End If


                    ' With both bounds blank, every non-residential row is kept, including
                    ' incomplete ones. Once either bound is given, rows whose percent is blank or
                    ' "Data Entry Incomplete" are dropped before the range test.
                    If noMinValue = True And noMaxValue = True Then
                        NonResidentialSummaryDataTable.Rows.Add(row)
                    ElseIf (row.Item(36).ToString = "Data Entry Incomplete") = False And (row.Item(36).ToString.Trim = "") = False Then
                        ' Both bounds are inclusive. A blank bound defaults to 0 or 100, so with
                        ' min blank and max "50%" rows from 0 to 50 are kept. Rows with no
                        ' physical damage, mapped to 0 above, pass whenever min is 0.
                        If row.Item(53) >= min And row.Item(53) <= max Then
                            NonResidentialSummaryDataTable.Rows.Add(row)
                        End If
                    End If
                End If
                ' The progress flag is raised each time the counter reaches onePercentValue, and
                ' the counter restarts from 0. With a step of 2, the flag is raised on the third
                ' row, the fifth row, and so on.
                If incrementProgress = onePercentValue Then
                    incrementProgressValue = True
                    incrementProgress = 0
                End If
                incrementProgress = incrementProgress + 1
            Next

            ' Row numbers follow the order rows were added, before the DataView filters and sort
            ' below. Those later steps keep the numbers, so the returned table can show gaps or
            ' numbers out of order.
            Dim rowCount As Integer = 1
            For Each overrideRow As DataRow In NonResidentialSummaryDataTable.Rows
                overrideRow.Item("RowNumber") = rowCount
                rowCount = rowCount + 1
            Next

        Catch ex As Exception
            ' On failure the table is discarded and all progress state is reset before rethrowing,
            ' so callers see the original exception rather than a partial table.
            NonResidentialSummaryDataTable = Nothing
            incrementProgress = 0
            onePercentValue = 0
            maxProgressValue = 0
            inProgress = False
            incrementProgressValue = False
            Throw
        End Try

        ' The four filters are applied one after another, and each ToTable copies the surviving
        ' rows into a new table. An empty filter string keeps every row, so only the filters built
        ' above narrow the result.
        Dim dvAD As DataView = New DataView(NonResidentialSummaryDataTable, filterByAssessmentDate, "", DataViewRowState.CurrentRows)
        NonResidentialSummaryDataTable = dvAD.ToTable
        Dim dvAI As DataView = New DataView(NonResidentialSummaryDataTable, filterByAssessmentInfo, "", DataViewRowState.CurrentRows)
        NonResidentialSummaryDataTable = dvAI.ToTable
        Dim dvNF As DataView = New DataView(NonResidentialSummaryDataTable, filterByNFIPInfo, "", DataViewRowState.CurrentRows)
        NonResidentialSummaryDataTable = dvNF.ToTable
        Dim dvP As DataView = New DataView(NonResidentialSummaryDataTable, filterByPropertyInfo, "", DataViewRowState.CurrentRows)
        NonResidentialSummaryDataTable = dvP.ToTable

        ' Progress state is cleared on success too, leaving the shared counters zeroed for the
        ' next report.
        incrementProgress = 0
        onePercentValue = 0
        maxProgressValue = 0
        inProgress = False
        incrementProgressValue = False

        ' Final ordering is by NFIPID, then StreetAddress. These columns must exist in the table,
        ' or the DataView throws.
        Dim dv2 As DataView = New DataView(NonResidentialSummaryDataTable, "", "NFIPID, StreetAddress", DataViewRowState.CurrentRows)
        Return dv2.ToTable
    End Function


End Class
