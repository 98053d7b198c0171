' Builds a community damage report by filtering and joining three tables: NFIP communities,
' properties and assessments. It also keeps the shared filter and progress fields that it sets on
' each run. GetCommunityReport resets those fields, turns its arguments into DataColumn expression
' fragments and the zip flag, then builds the three tables through createNFIPTable,
' createPropertyTable and createAssessmentTable. It keeps only the properties that have
' assessments and the communities that have those properties. Each assessment with a surviving
' property then becomes one flat report row, sorted by community ID and address. Because every
' field is Shared, each call overwrites the state left by the previous call.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Math
Imports System.IO
Imports ICSharpCode.SharpZipLib.Zip

Partial Public Class ReportUtility
    Inherits DataAccess

    Public Shared theStructureType As String
    ''' <summary>
    ''' Set to True when the matching percent argument is blank and the default bound of 0 or 100 is
    ''' used. Both flags return to False at the start of each report.
    ''' </summary>
    Public Shared noMinValue As Boolean = False
    Public Shared noMaxValue As Boolean = False
    Public Shared ResidentialSummaryDataTable As DataTable
    Public Shared NonResidentialSummaryDataTable As DataTable
    Public Shared GroupID As Integer
    Public Shared reportName As String = String.Empty
    Public Shared noDamegedRes As String = String.Empty
    Public Shared noDamegedNonRes As String = String.Empty
    ''' <summary>
    ''' Cleared at the start of every community report.
    ''' </summary>
    Public Shared overrideHash As Hashtable = New Hashtable
    Public Shared workingDamageItems As ArrayList = New ArrayList
    ''' <summary>
    ''' Damage percent bounds parsed from the arguments, with the percent sign stripped, so "25%"
    ''' gives 25.
    ''' </summary>
    Public Shared min, max As Double
    ''' <summary>
    ''' The filterBy strings hold DataColumn expression fragments. Each report resets them to "" and
    ''' then rebuilds them, and every quoted value in them passes through EscapeFilterValue.
    ''' </summary>
    Public Shared filterByAssessmentDate As String = ""
    Public Shared filterByNFIPInfo As String = ""

    Public Shared filterByPropertyInfo As String = ""
    Public Shared filterByAssessmentInfo As String = ""
    ' Used for binding the residential and non-residential portion of the report
    Public Shared filterByNFIPInfoForPropertyTable As String = ""

    ''' <summary>
    ''' Zip search is not built into an expression here: it keeps the raw criteria in zipFilter and
    ''' sets the flag.
    ''' </summary>
    Public Shared filterByZip As Boolean = False
    Public Shared zipFilter As String = String.Empty

    Public Shared incrementProgress As Integer = 0
    Public Shared incrementProgressValue As Boolean = False

    ''' <summary>
    ''' maxProgressValue is twice the total property count and onePercentValue is 1% of it, rounded.
    ''' For 250 properties that gives 500 and 5.
    ''' </summary>
    Public Shared minProgressValue, maxProgressValue As Integer
    Public Shared onePercentValue As Double

    ''' <summary>
    ''' True while a report is being built. It becomes False when the report ends, whether it
    ''' succeeds or fails.
    ''' </summary>
    Public Shared inProgress As Boolean = True

#Region "Community Report Utility"


    ''' <summary>
    ''' Returns one row per filtered assessment, joined to its property and community and sorted by
    ''' NFIPID then PropertyAddress. If either build phase fails, it throws an
    ''' InvalidOperationException that wraps the first error.
    ''' </summary>
    Public Shared Function GetCommunityReport(ByVal StructureType As String, ByVal MaxPercentDamaged As String, ByVal MinPercentDamaged As String, ByVal NonDamaged As Integer, ByVal report As String, ByVal AssessmentDate As String, ByVal searchItem As String, ByVal searchCriteria As String) As DataTable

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

        ' Round uses banker's rounding, so 300 gives 3 and 250 gives 2.
        maxProgressValue = CType((Utilities.getTotalPropertyCount * 2), Integer)
        onePercentValue = Round(maxProgressValue * 0.01)

        If MinPercentDamaged = "" Then
            min = 0
            noMinValue = True
        Else
            ' The stripped text is converted to Double implicitly.
            min = Replace(MinPercentDamaged, "%", "")
        End If

        If MaxPercentDamaged = "" Then
            max = 100
            noMaxValue = True
        Else
            max = Replace(MaxPercentDamaged, "%", "")
        End If

        ' The date filter needs more than 7 characters and must not equal "1/2/1753".
        ' filterByAssessmentDate was just cleared, so the inner check always passes.
        If AssessmentDate.Length > 7 And AssessmentDate <> "1/2/1753" Then
            If filterByAssessmentDate = "" Then
                ' An 8-character date has a one-digit month and a one-digit day, so a zero-padded
                ' form is matched too. For "1/2/2020", adding a leading zero gives "01/2/2020",
                ' and splicing a zero after the third character gives "01/02/2020". The filter
                ' becomes AssessmentDate = '01/02/2020' or AssessmentDate = '1/2/2020'.
                If AssessmentDate.Length = 8 Then
                    Dim paddedAssessmentDate As String = AssessmentDate

                    paddedAssessmentDate = "0" & AssessmentDate
                    paddedAssessmentDate = Mid(paddedAssessmentDate, 1, 3) & "0" & Mid(paddedAssessmentDate, 4, 6)
                    filterByAssessmentDate = filterByAssessmentDate & " AssessmentDate = '" & EscapeFilterValue(paddedAssessmentDate) & "' or "
                End If
                filterByAssessmentDate = filterByAssessmentDate & " AssessmentDate = '" & EscapeFilterValue(AssessmentDate) & "'"
            End If
        End If


        ' searchItem must match a case label exactly, including the two spaces in the NFIP ID
        ' label. Any other value leaves every filter empty.
        Select Case searchItem

            Case "NFIP Community  ID"
                filterByNFIPInfo = filterByNFIPInfo & " NFIPID LIKE '%" & EscapeFilterValue(searchCriteria) & "%'"
                ' An NFIP ID search filters both the community table (NFIPID) and the property
                ' table, where the same ID is stored as NFIPIDProperty.
                filterByNFIPInfoForPropertyTable = filterByNFIPInfoForPropertyTable & " NFIPIDProperty LIKE '%" & EscapeFilterValue(searchCriteria) & "%'"

            Case "NFIP Community Name"
                filterByNFIPInfo = filterByNFIPInfo & " CommunityName LIKE '%" & EscapeFilterValue(searchCriteria) & "%'"

            Case "Building Address"
                filterByPropertyInfo = filterByPropertyInfo & " PropertyAddress LIKE '%" & EscapeFilterValue(searchCriteria) & "%'"

            Case "City"
                filterByPropertyInfo = filterByPropertyInfo & " CityState LIKE '%" & EscapeFilterValue(searchCriteria) & "%'"

            Case "County"
                filterByPropertyInfo = filterByPropertyInfo & " County LIKE '%" & EscapeFilterValue(searchCriteria) & "%'"

            Case "Zip Code"
                ' An empty zip criteria leaves filterByZip False.
                If searchCriteria <> "" Then     ' only filter if search criteria is not empty

                    filterByZip = True
                    zipFilter = searchCriteria

                End If


            Case "Owner's Name"
                filterByAssessmentInfo = filterByAssessmentInfo & " OwnerName LIKE '%" & EscapeFilterValue(searchCriteria) & "%'"

        End Select
        theStructureType = StructureType
        reportName = report


        Dim NFIPPropertyRelation As DataRelation
        Dim PropertyAssessmentRelation As DataRelation
        Dim FinalDS As New DataSet
        Dim InspectorDS As New DataSet
        Dim NFIPDT As New DataTable
        Dim PropertyDT As New DataTable
        Dim AssessmentDT As New DataTable
        Dim dt As DataTable

        Dim DV As DataView
        Dim VisiblePropertyStr As String = String.Empty
        Dim reportError As Exception = Nothing

        Try
            NFIPDT = createNFIPTable()
            InspectorDS.Tables.Add(NFIPDT)

            PropertyDT = createPropertyTable()
            InspectorDS.Tables.Add(PropertyDT)

            ' createAssessmentTable receives the property table it is built against.
            AssessmentDT = createAssessmentTable(PropertyDT)

            InspectorDS.Tables.Add(AssessmentDT)

            'Copy InspectorDS to FinalDS
            FinalDS = InspectorDS.Clone

            ' Remove unrelated Assessment records
            For Each Row As DataRow In InspectorDS.Tables(2).Rows
                ' Column 11 of an assessment row is its property key, the same column the
                ' Property_Assessment relation uses below.
                Dim propertyID As String = Row.Item(11)

                ' Access detail row directly
                Dim assessmentRow As DataRow = FinalDS.Tables(2).NewRow
                assessmentRow.ItemArray = Row.ItemArray
                FinalDS.Tables(2).Rows.Add(assessmentRow)

                ' Every assessment must have a property row here. If Select finds none, indexing
                ' element 0 throws and the whole first phase is abandoned.
                Dim relatedPropertyRows() As DataRow = InspectorDS.Tables(1).Select("PropertyID = '" & EscapeFilterValue(propertyID) & "'") ' get related parent row from datatable
                Dim propertyRow As DataRow = FinalDS.Tables(1).NewRow
                propertyRow.ItemArray = relatedPropertyRows(0).ItemArray

                Dim relatedPropertyRowNotAlreadyInTable As Boolean = True
                ' This is a linear scan that adds each property only once, however many
                ' assessments it has.
                For Each ParentRow As DataRow In FinalDS.Tables(1).Rows 'Add the parent row once
                    If ParentRow.Item("PropertyID") = propertyRow.Item("PropertyID") Then

                        relatedPropertyRowNotAlreadyInTable = False
                    End If
                Next
                If relatedPropertyRowNotAlreadyInTable Then
                    FinalDS.Tables(1).Rows.Add(propertyRow)
                End If
            Next

            ' Remove unrelated Parent records
            For Each Row As DataRow In FinalDS.Tables(1).Rows
                Dim NFIPID As String = Row.Item("NFIPIDProperty")
                ' The LIKE pattern has no wildcards added, so it matches the community whose
                ' NFIPID equals the property's community ID.
                Dim relatedPropertyRows() As DataRow = InspectorDS.Tables(0).Select("NFIPID LIKE '" & EscapeFilterValue(NFIPID) & "'")

                Dim NFIPRow As DataRow = FinalDS.Tables(0).NewRow
                Dim relatedNFIPRowExists As Boolean = False

                ' Access detail row directly
                If relatedPropertyRows.Length > 0 Then

                    NFIPRow.ItemArray = relatedPropertyRows(0).ItemArray
                    relatedNFIPRowExists = True
                    If VisiblePropertyStr <> String.Empty Then
                        VisiblePropertyStr = VisiblePropertyStr & " OR"
                    End If
                    ' One OR clause is added per surviving property. Two properties in the same
                    ' community therefore repeat the same clause.
                    VisiblePropertyStr = VisiblePropertyStr & " NFIPIDProperty LIKE '%" & EscapeFilterValue(NFIPID) & "%'"
                End If

                For Each ParentRow As DataRow In FinalDS.Tables(0).Rows 'Add the parent row once
                    Dim ParentRowTest As String
                    Dim NFIPRowTest As String

                    ' DBNull keys are compared as "". When no community matched, NFIPRow stays
                    ' blank and is not added.
                    If System.Convert.IsDBNull(NFIPRow.Item(0)) Then
                        NFIPRowTest = ""
                    Else
                        NFIPRowTest = NFIPRow.Item(0)
                    End If

                    If System.Convert.IsDBNull(ParentRow.Item(0)) Then
                        ParentRowTest = ""
                    Else
                        ParentRowTest = ParentRow.Item(0)
                    End If

                    If ParentRowTest = NFIPRowTest Then

                        relatedNFIPRowExists = False
                    End If
                Next

                If relatedNFIPRowExists Then

                    FinalDS.Tables(0).Rows.Add(NFIPRow)

                End If
            Next


            InspectorDS = New DataSet

            ' Copy keeps the rows, unlike the Clone calls, which copy only the schema.
            dt = FinalDS.Tables(0).Copy
            InspectorDS.Tables.Add(dt)


            ' Create a DataView of FinalDS.Tables(1) that represents all the PropertyIDs in FinalDS.Tables(0)
            DV = New DataView(FinalDS.Tables(1), VisiblePropertyStr, "", DataViewRowState.CurrentRows)

            InspectorDS.Tables.Add(DV.ToTable)

            dt = FinalDS.Tables(2).Copy
            InspectorDS.Tables.Add(dt)


            FinalDS = New DataSet
            ' FinalDS now holds empty tables with the relations attached. Below, it only supplies
            ' NewRow templates with the right columns.
            FinalDS = InspectorDS.Clone

            NFIPPropertyRelation = New DataRelation("NFIP_Property", FinalDS.Tables(0).Columns(0), FinalDS.Tables(1).Columns(2))
            FinalDS.Relations.Add(NFIPPropertyRelation)

            PropertyAssessmentRelation = New DataRelation("Property_Assessment", FinalDS.Tables(1).Columns(0), FinalDS.Tables(2).Columns(11))
            FinalDS.Relations.Add(PropertyAssessmentRelation)


        Catch ex As Exception
            FinalDS = Nothing
            reportError = ex
        End Try


        Dim residentialTable As DataTable = New DataTable
        Dim propertyRows() As DataRow

        Try
            residentialTable = formatCommunityReportTable()

            ' Loop through Assessment table
            '   Find each residential Property Row that matches the current Assessment Row
            '   Find the NFIP community row of that property
            '   Store data in each row of the residential report table.

            For Each Row As DataRow In AssessmentDT.Rows

                ' The loop walks the full assessment table, but it keeps only assessments whose
                ' property survived the community filter in InspectorDS.Tables(1).
                propertyRows = InspectorDS.Tables(1).Select("PropertyID = '" & EscapeFilterValue(System.Convert.ToString(Row.Item(11))) & "'")
                If propertyRows.Length > 0 Then ' Only get the assessment records associated with filtered properties

                    Dim reportRow As DataRow = residentialTable.NewRow

                    reportRow(4) = Row.Item(0)
                    reportRow(5) = Row.Item(1) ' Assessment Date
                    reportRow(6) = Row.Item(2) ' OwnerName
                    reportRow(7) = Row.Item(3) ' OwnerPhone
                    reportRow(8) = Row.Item(4) ' InspectionNotes
                    reportRow(9) = Row.Item(5) ' FullInspectionFlag
                    reportRow(10) = Row.Item(6) ' FollowupNeeded
                    reportRow(11) = Row.Item(7) ' Num Photos
                    reportRow(12) = Row.Item(8) ' Is Min Damage
                    reportRow(13) = Row.Item(9) ' Is Residential?
                    reportRow(14) = "file://" & Row.Item(10) ' Image link

                    ' This row is never added to a table. It only copies the matching property's
                    ' values into an array with the property schema.
                    Dim propertyRow As DataRow = FinalDS.Tables(1).NewRow
                    propertyRow.ItemArray = propertyRows(0).ItemArray

                    reportRow(2) = propertyRow.Item(0) ' PropertyID
                    reportRow(3) = propertyRow.Item(1)
                    reportRow(15) = propertyRow.Item(3) ' Property Address
                    reportRow(16) = propertyRow.Item(4) ' Property CityState

                    ' Unlike the LIKE match above, this lookup uses equality. NFIPRows(0) throws
                    ' if no community row matches.
                    Dim NFIPRows() As DataRow = InspectorDS.Tables(0).Select("NFIPID = '" & EscapeFilterValue(System.Convert.ToString(propertyRow.Item(2))) & "'")
                    Dim NFIPRow As DataRow = FinalDS.Tables(0).NewRow
                    NFIPRow.ItemArray = NFIPRows(0).ItemArray

                    reportRow(0) = NFIPRow.Item(0) ' NFIP ID
                    reportRow(1) = NFIPRow.Item(1) ' NFIP Community Name

                    residentialTable.Rows.Add(reportRow)
                End If
            Next

        Catch ex As Exception
            residentialTable = Nothing
            ' Only the first error is kept, because a failed first phase usually causes the second
            ' phase to fail as well.
            If reportError Is Nothing Then
                reportError = ex
            End If
        End Try

        ' Progress state is reset before any throw, so anything watching inProgress sees the
        ' report finish even when it fails.
        incrementProgress = 0

        onePercentValue = 0
        maxProgressValue = 0
        inProgress = False
        incrementProgressValue = False

        If reportError IsNot Nothing Then
            Throw New InvalidOperationException("The community report could not be built.", reportError)
        End If

        ' The sort builds a new DataView. ToTable returns a copy whose rows are in that sorted
        ' order.
        DV = New DataView(residentialTable, "", "NFIPID, PropertyAddress", DataViewRowState.CurrentRows)

        Return DV.ToTable

    End Function

    ''' <summary>
    ''' Doubles single quotes so a value stays inside a quoted expression literal, for example
    ''' O'Brien becomes O''Brien. Nothing becomes an empty string.
    ''' </summary>
    Private Shared Function EscapeFilterValue(ByVal value As String) As String
        If value Is Nothing Then Return String.Empty
        Return value.Replace("'", "''")
    End Function

#End Region

End Class
