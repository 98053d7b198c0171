' Builds the non-residential summary report table, either for one assessment or for every
' non-residential assessment. For each assessment, the shared override hash is refilled just
' before loadNonResidentialSummaryData builds its row. Filter strings kept in shared fields are
' built first. They are applied as successive DataView passes after rows are numbered, and the
' result is sorted by NFIPID, then StreetAddress. Progress fields are updated during the loop and
' reset in the Finally block.
Imports System.Data.SqlClient
Imports BELMETEC.CALMEVIO.SharedCode
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Runtime.Serialization.Formatters.Binary
Partial Public Class ReportUtility
    Inherits DataAccess

    '****************************Non-residental all reports****************************

    Public Shared Function GetNonResidentialSummaryReportData(ByVal AssessmentID As String, ByVal MaxPercentDamaged As String, ByVal MinPercentDamaged As String, _
                        ByVal NonDamaged As Integer, ByVal report As String, ByVal AssessmentDate As String, ByVal searchItem As String, ByVal searchCriteria As String) As DataTable

        ' These shared fields keep their values between calls, so every filter and flag is reset
        ' here; otherwise a previous report's criteria would carry into this one.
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

        ' inProgress is raised just before the Try, so the Finally block always lowers it again.
        inProgress = True
        Try

        ' An empty bound means no limit, so min falls back to 0 and is flagged. The flag lets the
        ' row check below tell an omitted bound from a typed one. A value such as "25%" has its
        ' percent sign stripped, giving 25, and non-numeric text makes CDbl throw.
        If MinPercentDamaged = "" Then
            min = 0
            noMinValue = True
        Else
            min = CDbl(Replace(MinPercentDamaged, "%", ""))
        End If

        If MaxPercentDamaged = "" Then
            max = 100
            noMaxValue = True
        Else
            max = CDbl(Replace(MaxPercentDamaged, "%", ""))
        End If

        'if the user wants to only show certain assessment dates
        If AssessmentDate.Length > 7 And AssessmentDate <> "1/2/1753" Then
            ' The filter was just reset to "", so this test always passes on entry.
            If filterByAssessmentDate = "" Then
                ' An eight-character date gets zero-padded month and day as an extra alternative.
                ' For example, "1/2/2010" becomes "01/2/2010", then "01/" & "0" & "2/2010" gives
                ' "01/02/2010". The filter then matches either "01/02/2010" or "1/2/2010".
                If AssessmentDate.Length = 8 Then 'only add a zero if we are coming from the filter by assessment date only.
                    Dim alteredDate As String = AssessmentDate
                    alteredDate = "0" & AssessmentDate
                    alteredDate = Mid(alteredDate, 1, 3) & "0" & Mid(alteredDate, 4, 6)
                    filterByAssessmentDate = filterByAssessmentDate & " DateOfInspection = '" & alteredDate & "' or "
                End If
                filterByAssessmentDate = filterByAssessmentDate & " DateOfInspection = '" & AssessmentDate & "'"
            End If
        End If

        Dim tempRow As DataRow

        ' Single quotes are doubled so the criteria fit inside the quoted DataView filter
        ' literals. LIKE with % on both sides matches the text anywhere in the column.
        Dim escapedCriteria As String = Replace(searchCriteria, "'", "''")

        ' Case labels must match searchItem exactly, including the double space in the NFIP ID
        ' label; an unmatched item leaves every filter empty.
        Select Case searchItem
            Case "NFIP Community  ID"
                filterByNFIPInfo = filterByNFIPInfo & " NFIPID LIKE '%" & escapedCriteria & "%'"
                filterByNFIPInfoForPropertyTable = filterByNFIPInfoForPropertyTable & " NFIPIDProperty LIKE '%" & escapedCriteria & "%'"
            Case "NFIP Community Name"
                filterByNFIPInfo = filterByNFIPInfo & " CommunityName LIKE '%" & escapedCriteria & "%'"
            Case "Building Address"
                filterByPropertyInfo = filterByPropertyInfo & " StreetAddress LIKE '%" & escapedCriteria & "%'"
            Case "City"
                filterByPropertyInfo = filterByPropertyInfo & " City LIKE '%" & escapedCriteria & "%'"
            Case "County"
                filterByPropertyInfo = filterByPropertyInfo & " County LIKE '%" & escapedCriteria & "%'"
            Case "Zip Code"
                filterByPropertyInfo = filterByPropertyInfo & " Zip LIKE '%" & escapedCriteria & "%'"
            Case "Owner's Name"
                filterByAssessmentInfo = filterByAssessmentInfo & " OwnerName LIKE '%" & escapedCriteria & "%'"
        End Select

        NonResidentialSummaryDataTable = CreateNonResidentialSummaryDataTable()
        If AssessmentID = "All" Then
            Dim collection As New AssessmentCollection
            collection = AssessmentDB.getAllAssessmentsByStructureType("NonResidential")
            maxProgressValue = collection.Count
            ' For example, 300 assessments give 3. Math.Round rounds halves to even, so 250 gives
            ' 2.
            onePercentValue = Math.Round(maxProgressValue * 0.01)
            For Each assessment As Assessment In collection
                ' The hash is cleared for each assessment so overrides never carry over to the
                ' next one; Add throws if a PropertyFieldID repeats.
                overrideHash.Clear()
                Dim collection2 As New AssessmentOverrideCollection
                collection2 = AssessmentOverride.getAssessmentOverrides(assessment.AssessmentID)
                For Each override As AssessmentOverride In collection2
                    overrideHash.Add(override.PropertyFieldID, override.NewValue)
                Next
                ' The row is kept when both bounds are empty. Otherwise it is kept only when
                ' column 36 is neither "Data Entry Incomplete" nor empty and column 53 lies within
                ' min..max inclusive. For example, "10%" with no maximum keeps 10 through 100.
                tempRow = loadNonResidentialSummaryData(assessment.AssessmentID)
                'SPL-137
                If noMinValue And noMaxValue Then
                    'the absence of both delays the evaluation of empty percent damage values
                    NonResidentialSummaryDataTable.Rows.Add(tempRow)
                ElseIf Not tempRow(36).ToString() = "Data Entry Incomplete" And Not tempRow(36).ToString() = "" Then
                    'if no min, then it is less than or equal to the max
                    If tempRow(53) >= min And tempRow(53) <= max Then
                        'based on criterion then add
                        NonResidentialSummaryDataTable.Rows.Add(tempRow)
                    End If
                Else
                    'if either boundary is omitted and structure does not have percentage damage (there are no buildings) then skip the structure
                End If

                ' With onePercentValue 3, the flag is first set on the fourth assessment, and then
                ' on every third one after that.
                If incrementProgress = onePercentValue Then
                    incrementProgressValue = True
                    incrementProgress = 0
                End If

                incrementProgress += 1

            Next
        Else
            Dim collection2 As New AssessmentOverrideCollection
            collection2 = AssessmentOverride.getAssessmentOverrides(AssessmentID)
            For Each override As AssessmentOverride In collection2
                overrideHash.Add(override.PropertyFieldID, override.NewValue)
            Next
            ' A single assessment is added without the percent-damaged check.
            NonResidentialSummaryDataTable.Rows.Add(loadNonResidentialSummaryData(AssessmentID))
        End If

        ' Rows are numbered before the filters run, so the numbers follow load order and filtered
        ' output can have gaps.
        Dim i As Integer = 1
        For Each tempRow In NonResidentialSummaryDataTable.Rows
            tempRow.Item("RowNumber") = i
            i += 1
        Next

        ' Each filter is applied in turn by copying the view into a new table; an empty filter
        ' string keeps all rows.
        Dim assessmentDateFilter As New DataView(NonResidentialSummaryDataTable, filterByAssessmentDate, "", DataViewRowState.CurrentRows)
        NonResidentialSummaryDataTable = assessmentDateFilter.ToTable()

        Dim assessmentInfoFilter As New DataView(NonResidentialSummaryDataTable, filterByAssessmentInfo, "", DataViewRowState.CurrentRows)
        NonResidentialSummaryDataTable = assessmentInfoFilter.ToTable()

        Dim nfipInfoFilter As New DataView(NonResidentialSummaryDataTable, filterByNFIPInfo, "", DataViewRowState.CurrentRows)
        NonResidentialSummaryDataTable = nfipInfoFilter.ToTable()

        Dim propertyInfoFilter As New DataView(NonResidentialSummaryDataTable, filterByPropertyInfo, "", DataViewRowState.CurrentRows)
        NonResidentialSummaryDataTable = propertyInfoFilter.ToTable()

        Finally
        ' Progress state is cleared once loading and filtering end, whether or not they succeed.
        incrementProgress = 0
        onePercentValue = 0
        maxProgressValue = 0
        inProgress = False
        incrementProgressValue = False
        End Try

        ' Sorting runs after the Finally block, so progress state is already reset when the sorted
        ' copy is returned.
        Dim sort As New DataView(NonResidentialSummaryDataTable, "", "NFIPID, StreetAddress", DataViewRowState.CurrentRows)
        Return sort.ToTable()

    End Function

    '**************************End Non-residental all reports**************************

#Region " Progress bar for reporting"
#End Region

End Class
