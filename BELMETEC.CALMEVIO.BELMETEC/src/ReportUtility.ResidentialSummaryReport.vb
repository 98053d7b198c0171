' Builds the residential summary report table from shared module state. It resets the filters and
' flags, parses the damage-percent range and builds text row filters from the date and search
' inputs. It then loads one row per residential assessment, or a single row for one assessment,
' filling overrideHash with that assessment's overrides just before loadResidentialSummaryData
' builds the row. The rows are narrowed through successive DataView filters and returned sorted by
' NFIPID and StreetAddress, while the shared progress fields are updated during loading and reset
' in Finally.
Imports System.Data.SqlClient

Partial Public Class ReportUtility
    Inherits DataAccess


#Region "Residential Summary Report"


    Public Shared Function GetResidentialSummaryReportData(ByVal AssessmentID As String, ByVal MaxPercentDamaged As String, ByVal MinPercentDamaged As String, ByVal NonDamaged As Integer, ByVal report As String, ByVal AssessmentDate As String, ByVal searchItem As String, ByVal searchCriteria As String) As DataTable

        ' These shared fields keep their values between calls, so each filter and flag is cleared
        ' first; otherwise a filter from an earlier report would narrow this one.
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

        inProgress = True
        Dim DLV As DataView
        Try

        ' An empty bound leaves that end open and sets its flag; "%" is stripped, so "25%" parses
        ' as 25.
        If MinPercentDamaged = "" Then
            min = 0
            noMinValue = True
        Else
            min = CType(Replace(MinPercentDamaged, "%", ""), Double)
        End If
        If MaxPercentDamaged = "" Then
            max = 100
            noMaxValue = True
        Else
            max = CType(Replace(MaxPercentDamaged, "%", ""), Double)
        End If

        ' Dates of 7 or fewer characters, and "1/2/1753", add no date filter.
        If AssessmentDate.Length > 7 And AssessmentDate <> "1/2/1753" Then
            If filterByAssessmentDate = "" Then
                ' An 8-character date is also matched in zero-padded form: "1/2/2010" becomes
                ' "01/2/2010", then "01/" & "0" & "2/2010" gives "01/02/2010", so the filter
                ' accepts either spelling.
                If AssessmentDate.Length = 8 Then
                    Dim temp As String = AssessmentDate
                    temp = "0" & AssessmentDate
                    temp = Mid(temp, 1, 3) & "0" & Mid(temp, 4, 6)
                    filterByAssessmentDate = filterByAssessmentDate & " DateOfInspection = " & "'" & temp & "'" & " or "
                End If
                filterByAssessmentDate = filterByAssessmentDate & " DateOfInspection = " & "'" & AssessmentDate & "'"
            End If

        End If

        ' Single quotes are doubled so the criteria stay inside the quoted LIKE literal of the row
        ' filter expression.
        searchCriteria = Replace(searchCriteria, "'", "''")

        ' Case labels must match exactly, including the double space in the NFIP ID label; any
        ' other searchItem leaves these filters empty, which a DataView treats as no filter.
        Select Case searchItem
            Case "NFIP Community  ID"
                filterByNFIPInfo = filterByNFIPInfo & " NFIPID LIKE " & "'%" & searchCriteria & "%'"
                filterByNFIPInfoForPropertyTable = filterByNFIPInfoForPropertyTable & " NFIPIDProperty LIKE " & "'%" & searchCriteria & "%'"


            Case "NFIP Community Name"
                filterByNFIPInfo = filterByNFIPInfo & " CommunityName LIKE " & "'%" & searchCriteria & "%'"


            Case "Building Address"
                filterByPropertyInfo = filterByPropertyInfo & " StreetAddress LIKE " & "'%" & searchCriteria & "%'"

            Case "City"
                filterByPropertyInfo = filterByPropertyInfo & " City LIKE " & "'%" & searchCriteria & "%'"

            Case "County"
                filterByPropertyInfo = filterByPropertyInfo & " County LIKE " & "'%" & searchCriteria & "%'"

            Case "Zip Code"
                filterByPropertyInfo = filterByPropertyInfo & " Zip LIKE " & "'%" & searchCriteria & "%'"

            Case "Owner's Name"
                filterByAssessmentInfo = filterByAssessmentInfo & " OwnerName LIKE " & "'%" & searchCriteria & "%'"

        End Select

        ResidentialSummaryDataTable = CreateResidentialSummaryDataTable()

        If AssessmentID = "All" Then
            Dim assessments As AssessmentCollection = New AssessmentCollection
            assessments = AssessmentDB.getAllAssessmentsByStructureType("Residential")
            maxProgressValue = assessments.Count
            ' One percent is rounded to even, so 250 assessments give 2.5 and then 2; the progress
            ' flag is raised each time the counter reaches that value.
            onePercentValue = Math.Round(maxProgressValue * 0.01)
            For Each assessment As Assessment In assessments
                ' Cleared per assessment so one assessment's overrides do not carry into the next;
                ' Add throws on a repeated PropertyFieldID.
                overrideHash.Clear()
                Dim overrideCollection As New AssessmentOverrideCollection
                overrideCollection = AssessmentOverride.getAssessmentOverrides(assessment.AssessmentID)
                For Each override As AssessmentOverride In overrideCollection
                    overrideHash.Add(override.PropertyFieldID, override.NewValue)
                Next

                Dim row As DataRow
                row = loadResidentialSummaryData(assessment.AssessmentID)

                ' With both bounds empty every row is kept; otherwise rows whose column 36 is
                ' empty or "Data Entry Incomplete" are dropped, and column 53 must lie within min
                ' and max inclusive.
                If noMinValue And noMaxValue Then
                    ResidentialSummaryDataTable.Rows.Add(row)
                ElseIf row(36).ToString <> "Data Entry Incomplete" And row(36).ToString <> "" Then
                    If row(53) >= min And row(53) <= max Then
                        ResidentialSummaryDataTable.Rows.Add(row)
                    End If
                End If


                If incrementProgress = onePercentValue Then

                    incrementProgressValue = True
                    incrementProgress = 0
                End If
                incrementProgress = incrementProgress + 1

            Next

        Else
            ' A single assessment skips the damage-range and status checks and is narrowed only by
            ' the later view filters.
            Dim overrideCollection As New AssessmentOverrideCollection
            overrideCollection = AssessmentOverride.getAssessmentOverrides(AssessmentID)
            For Each override As AssessmentOverride In overrideCollection
                overrideHash.Add(override.PropertyFieldID, override.NewValue)
            Next

            ResidentialSummaryDataTable.Rows.Add(loadResidentialSummaryData(AssessmentID))
        End If
        ' Numbers follow load order and are set before filtering, so the returned rows can show
        ' gaps.
        Dim k As Integer = 1
        Dim dr As DataRow
        For Each dr In ResidentialSummaryDataTable.Rows
            dr.Item("RowNumber") = k
            k = k + 1
        Next

        ' Each ToTable replaces the table, so the date, owner, NFIP and property filters combine
        ' as AND.
        Dim aNFIPView As New DataView(ResidentialSummaryDataTable, filterByAssessmentDate, "", DataViewRowState.CurrentRows)
        ResidentialSummaryDataTable = aNFIPView.ToTable()
        Dim aAssessmentView As New DataView(ResidentialSummaryDataTable, filterByAssessmentInfo, "", DataViewRowState.CurrentRows)
        ResidentialSummaryDataTable = aAssessmentView.ToTable()

        Dim aNFIPInfoView As New DataView(ResidentialSummaryDataTable, filterByNFIPInfo, "", DataViewRowState.CurrentRows)
        ResidentialSummaryDataTable = aNFIPInfoView.ToTable()
        Dim aPropertyInfoView As New DataView(ResidentialSummaryDataTable, filterByPropertyInfo, "", DataViewRowState.CurrentRows)
        ResidentialSummaryDataTable = aPropertyInfoView.ToTable()

        Finally
        ' Runs even if loading throws, so the next call's progress starts from zero.
        incrementProgress = 0
        onePercentValue = 0
        maxProgressValue = 0
        inProgress = False
        incrementProgressValue = False
        End Try
        ' Sorts the filtered table by NFIPID, then StreetAddress, and returns a new table.
        DLV = New DataView(ResidentialSummaryDataTable, "", "NFIPID, StreetAddress", DataViewRowState.CurrentRows)
        Return DLV.ToTable



    End Function


#End Region

End Class
