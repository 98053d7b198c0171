' Builds the community damage report and a list of NFIP communities. GetNewCommunityReport first
' resets the shared filter strings and progress fields. It then turns the percent bounds,
' assessment date and search selection into DataView filter expressions and loads source rows from
' Utilities.getValuesForNewCommunityReport, narrowing them by structure type when one is given.
' Each qualifying row is copied into the table from formatCommunityReportTable with derived
' valuation and damage columns, then the filters are applied one after another and the rows
' sorted. createNFIPTable reads distinct community IDs from the local database, names each through
' getCommunityName and narrows them with filterByNFIPInfo, so its result depends on the search the
' last report call stored in that shared field.
Imports System.Reflection.Assembly
Imports System.Data.OleDb
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Checksums
Imports System.IO
Partial Public Class ReportUtility
    Inherits DataAccess





    Public Shared Function GetNewCommunityReport(ByVal StructureType As String, ByVal MaxPercentDamaged As String, ByVal MinPercentDamaged As String, ByVal NonDamaged As Integer, ByVal report As String, ByVal AssessmentDate As String, ByVal searchItem As String, ByVal searchCriteria As String) As DataTable

        ' Every filter and flag is shared state that survives between calls, so each one is
        ' cleared here before this call builds its own values.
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
        ' The progress range is twice the property count, and one percent of it is rounded; for
        ' example 250 properties give a range of 500 and a step of 5.
        maxProgressValue = Utilities.getTotalPropertyCount * 2
        onePercentValue = Math.Round(maxProgressValue * 0.01)
        ' An empty bound falls back to 0 or 100 and sets its no-value flag; both flags together
        ' later decide whether any percent filtering happens at all.
        If MinPercentDamaged = "" Then
            min = 0
            noMinValue = True
        Else
            ' The percent sign is stripped so that "25%" becomes "25" for the range test against
            ' each row's PercentDamaged.
            min = Replace(MinPercentDamaged, "%", "")
        End If
        If MaxPercentDamaged = "" Then
            max = 100
            noMaxValue = True
        Else
            max = Replace(MaxPercentDamaged, "%", "")
        End If

        Dim reportTable As DataTable

        ' A date of eight or more characters is used unless it equals 1/2/1753, which is treated
        ' the same as having no date.
        If (AssessmentDate.Length > 7 And AssessmentDate <> "1/2/1753") Then
            If (filterByAssessmentDate = "") Then
                ' An eight-character date has a one-digit month and a one-digit day, so a
                ' zero-padded copy is added as an alternative; "1/2/2010" becomes "01/2/2010" and
                ' then "01/" & "0" & "2/2010", which is "01/02/2010", giving the filter "
                ' AssessmentDate = '01/02/2010' or  AssessmentDate = '1/2/2010'".
                If (AssessmentDate.Length = 8) Then

                    Dim returnString As String
                    returnString = AssessmentDate
                    returnString = "0" & AssessmentDate
                    returnString = Mid(returnString, 1, 3) & "0" & Mid(returnString, 4, 6)
                    filterByAssessmentDate = filterByAssessmentDate & " AssessmentDate = '" & returnString & "' or "

                End If
                filterByAssessmentDate = filterByAssessmentDate & " AssessmentDate = '" & AssessmentDate & "'"

            End If

        End If

        ' Single quotes are doubled so the search text stays a literal inside the quoted LIKE
        ' patterns; "O'Brien" becomes "O''Brien".
        searchCriteria = Replace(searchCriteria, "'", "''")

        ' searchItem must match these labels exactly, including the two spaces in "NFIP Community
        ' ID"; any other value adds no filter. Each case targets one of three filter strings that
        ' are applied to the finished table in a fixed order.
        Select Case searchItem

            Case "NFIP Community  ID"

                filterByNFIPInfo = filterByNFIPInfo & " NFIPID LIKE '%" & searchCriteria & "%'"

            Case "NFIP Community Name"

                filterByNFIPInfo = filterByNFIPInfo & " CommunityName LIKE '%" & searchCriteria & "%'"

            Case "Building Address"

                filterByPropertyInfo = filterByPropertyInfo & " PropertyAddress LIKE '%" & searchCriteria & "%'"

            Case "City"

                filterByPropertyInfo = filterByPropertyInfo & " CityState LIKE '%" & searchCriteria & "%'"

            Case "County"

                filterByPropertyInfo = filterByPropertyInfo & " theCounty LIKE '%" & searchCriteria & "%'"

            Case "Zip Code"

                ' With empty criteria the zip search adds nothing; otherwise it matches against
                ' PropertyAddress and replaces, rather than appends to, the property filter.
                If searchCriteria <> "" Then
                    filterByZip = True
                    filterByPropertyInfo = " PropertyAddress LIKE '%" & searchCriteria & "%'"
                End If

            Case "Owner's Name"

                filterByAssessmentInfo = filterByAssessmentInfo & " OwnerName LIKE '%" & searchCriteria & "%'"

        End Select


        theStructureType = StructureType
        reportName = report
        Dim tempTable As System.Data.DataTable
        Dim mySet As System.Data.DataSet = New System.Data.DataSet
        ' For "Both" the source table is used whole. Otherwise a DataView keeps only rows whose
        ' StructureType equals the argument, and ToTable copies them into a fresh DataSet, so the
        ' loop below always reads mySet.Tables(0).
        If theStructureType = "Both" Then
            mySet = Utilities.getValuesForNewCommunityReport()
        Else
            mySet = Utilities.getValuesForNewCommunityReport()
            tempTable = New DataTable
            tempTable = mySet.Tables(0)
            mySet = Nothing
            mySet = New DataSet
            Dim newView As DataView
            newView = New DataView(tempTable, " StructureType = '" + theStructureType + "'", "", DataViewRowState.CurrentRows)
            tempTable = newView.ToTable
            mySet.Tables.Add(tempTable)
        End If

        Try

            ' The loop writes target columns 0 to 16 by position, and the later filters name
            ' NFIPID, CommunityName, PropertyAddress, CityState, theCounty, OwnerName and
            ' AssessmentDate, so the table returned here must carry those columns or the DataView
            ' calls throw.
            reportTable = formatCommunityReportTable()

            For Each myRow As System.Data.DataRow In mySet.Tables(0).Rows

                ' With neither bound given, every source row is copied, including rows whose
                ' damage entry is incomplete. Otherwise only rows with a usable PercentDamaged
                ' inside the range reach the Else branch.
                If noMinValue And noMaxValue Then
                    Dim newRow As DataRow
                    newRow = reportTable.NewRow
                    ' Source positions must match the column order returned by
                    ' getValuesForNewCommunityReport, where AssessmentID sits at 19 and
                    ' AssessmentDate at 16.
                    newRow(0) = myRow(0) 'SequenceFound
                    newRow(1) = myRow(1) 'CommunityName
                    newRow(2) = myRow(2) 'PropertyName
                    newRow(3) = myRow(3) 'PropertyAddress
                    newRow(4) = myRow(19) 'AssessmentID
                    newRow(5) = myRow(16) 'AssessmentDate
                    ' The two source fields are joined as "field 5, field 4"; only when both are
                    ' empty does the cell read "Not Provided", so a single empty field yields text
                    ' such as ", X".
                    If myRow(4) = "" And myRow(5) = "" Then
                        newRow(6) = "Not Provided"
                    Else
                        newRow(6) = myRow(5) + ", " + myRow(4)
                    End If
                    newRow(7) = myRow(7) 'Has Tax Assessed Value ,ValueProvided
                    ' Column 12 takes its amount from the column that matches the valuation
                    ' method: tax, cash or appraisal. A 0% or incomplete damage entry shows "Not
                    ' Provided", and any other method leaves the cell unset. For example,
                    ' "Professional Appraisal" with "35%" formats AppraisalValue in the current
                    ' culture's currency format.
                    Select Case myRow(7)
                        Case "Adjusted Tax Assessed Value"

                            If myRow("PercentDamaged") <> "Data Entry Incomplete" Then

                                ' CInt needs the stripped text to be numeric; text such as ""
                                ' throws here, and the Catch below then ends the whole report.
                                If (CInt(myRow("PercentDamaged").Replace("%", "")) = 0) Then
                                    newRow(12) = "Not Provided"
                                Else
                                    newRow(12) = String.Format("{0:C}", myRow("TaxValue"))
                                End If
                            Else
                                newRow(12) = "Not Provided"
                            End If

                        Case "Computed Actual Cash Value"

                            If myRow("PercentDamaged") <> "Data Entry Incomplete" Then

                                If (CInt(myRow("PercentDamaged").Replace("%", "")) = 0) Then
                                    newRow(12) = "Not Provided"
                                Else
                                    newRow(12) = String.Format("{0:C}", myRow("ActualCashValue"))
                                End If
                            Else
                                newRow(12) = "Not Provided"
                            End If

                        Case "Professional Appraisal"

                            If myRow("PercentDamaged") <> "Data Entry Incomplete" Then

                                If (CInt(myRow("PercentDamaged").Replace("%", "")) = 0) Then
                                    newRow(12) = "Not Provided"
                                Else

                                    newRow(12) = String.Format("{0:C}", myRow("AppraisalValue"))
                                End If
                            Else
                                newRow(12) = "Not Provided"
                            End If

                    End Select


                    ' A blank method is reported as "Actual Cash Value" with no amount, overriding
                    ' whatever the Select wrote into column 12.
                    If (newRow(7).ToString.Trim.Length < 1) Then
                        newRow(7) = "Actual Cash Value"
                        newRow(12) = "Not Provided"
                    End If

                    newRow(8) = myRow(11) 'Damage Determined By
                    ' Column 13 follows the damage source the same way as column 12, except that a
                    ' 0% entry shows the literal "$0.00" instead of "Not Provided".
                    Select Case newRow(8)
                        Case "Contractor's Estimate"
                            If myRow("PercentDamaged") <> "Data Entry Incomplete" Then

                                If (CInt(myRow("PercentDamaged").Replace("%", "")) = 0) Then
                                    newRow(13) = "$0.00"
                                Else
                                    newRow(13) = String.Format("{0:C}", myRow("ContractorValue"))
                                End If
                            Else
                                newRow(13) = "Not Provided"
                            End If

                        Case "Computed Damages"
                            If myRow("PercentDamaged") <> "Data Entry Incomplete" Then

                                If (CInt(myRow("PercentDamaged").Replace("%", "")) = 0) Then
                                    newRow(13) = "$0.00"
                                Else
                                    newRow(13) = String.Format("{0:C}", myRow("RepairValue"))
                                End If
                            Else
                                newRow(13) = "Not Provided"
                            End If

                        Case "Community's Estimate"
                            If myRow("PercentDamaged") <> "Data Entry Incomplete" Then

                                If (CInt(myRow("PercentDamaged").Replace("%", "")) = 0) Then
                                    newRow(13) = "$0.00"
                                Else
                                    newRow(13) = String.Format("{0:C}", myRow("CommunityValue"))
                                End If
                            Else
                                newRow(13) = "Not Provided"
                            End If

                    End Select
                    ' A blank damage source defaults to "Computed Damages" with no amount.
                    If (newRow(8).ToString.Trim.Length < 1) Then
                        newRow(8) = "Computed Damages"
                        newRow(13) = "Not Provided"
                    End If


                    newRow(9) = myRow("ActualCashValue") 'Value
                    ' The Type column uses ResidenceType only for "Residential" rows and
                    ' StructureUseType for every other structure type.
                    If myRow("StructureType") = "Residential" Then
                        newRow(10) = myRow("ResidenceType") 'Type
                    Else
                        newRow(10) = myRow("StructureUseType") 'Type
                    End If
                    newRow(11) = myRow("PercentDamaged") 'Percent Damaged
                    If IsDBNull(myRow("ImagePath")) Then
                        newRow(14) = "file://" & My.Application.Info.DirectoryPath + "\Images\ImageNotAvailable.jpg"
                    Else
                        newRow(14) = myRow("ImagePath") 'ImagePath 
                    End If
                    newRow(15) = myRow("CityState") 'cityState 
                    newRow(16) = myRow("theCounty") 'theCounty 
                    reportTable.Rows.Add(newRow)

                Else
                    ' At least one bound was given, and the missing one was set to 0 or 100, so
                    ' the range is open on that side; with Min "50%" and Max "", a row at "75%" is
                    ' kept and one at "30%" is dropped. Both ends of the range are inclusive.
                    If (myRow("PercentDamaged") <> "Data Entry Incomplete") And myRow("PercentDamaged") <> "" Then
                        If (myRow("PercentDamaged").Replace("%", "") >= min And myRow("PercentDamaged").Replace("%", "") <= max) Then

                            Dim newRow As DataRow
                            newRow = Nothing
                            newRow = reportTable.NewRow
                            ' This mapping repeats the unfiltered branch column for column, so any
                            ' change to one copy has to be made in the other as well.
                            newRow(0) = myRow(0) 'SequenceFound
                            newRow(1) = myRow(1) 'CommunityName
                            newRow(2) = myRow(2) 'PropertyName
                            newRow(3) = myRow(3) 'PropertyAddress
                            newRow(4) = myRow(19) 'AssessmentID
                            newRow(5) = myRow(16) 'AssessmentDate
                            If myRow(4) = "" And myRow(5) = "" Then
                                newRow(6) = "Not Provided"
                            Else
                                newRow(6) = myRow(5) + ", " + myRow(4)
                            End If
                            newRow(7) = myRow(7) 'Has Tax Assessed Value ,ValueProvided
                            Select Case myRow(7)
                                Case "Adjusted Tax Assessed Value"

                                    If myRow("PercentDamaged") <> "Data Entry Incomplete" Then

                                        If (CInt(myRow("PercentDamaged").Replace("%", "")) = 0) Then
                                            newRow(12) = "Not Provided"
                                        Else
                                            newRow(12) = String.Format("{0:C}", myRow("TaxValue"))
                                        End If
                                    Else
                                        newRow(12) = "Not Provided"
                                    End If

                                Case "Computed Actual Cash Value"

                                    If myRow("PercentDamaged") <> "Data Entry Incomplete" Then

                                        If (CInt(myRow("PercentDamaged").Replace("%", "")) = 0) Then
                                            newRow(12) = "Not Provided"
                                        Else
                                            newRow(12) = String.Format("{0:C}", myRow("ActualCashValue"))
                                        End If
                                    Else
                                        newRow(12) = "Not Provided"
                                    End If

                                Case "Professional Appraisal"

                                    If myRow("PercentDamaged") <> "Data Entry Incomplete" Then

                                        If (CInt(myRow("PercentDamaged").Replace("%", "")) = 0) Then
                                            newRow(12) = "Not Provided"
                                        Else
                                            newRow(12) = String.Format("{0:C}", myRow("AppraisalValue"))
                                        End If
                                    Else
                                        newRow(12) = "Not Provided"
                                    End If

                            End Select


                            If (newRow(7).ToString.Trim.Length < 1) Then
                                newRow(7) = "Actual Cash Value"
                                newRow(12) = "Not Provided"
                            End If


                            newRow(8) = myRow(11) 'Damage Determined By

                            Select Case newRow(8)

                                Case "Contractor's Estimate"

                                    If myRow("PercentDamaged") <> "Data Entry Incomplete" Then

                                        If (CInt(myRow("PercentDamaged").Replace("%", "")) = 0) Then
                                            newRow(13) = "$0.00"
                                        Else
                                            newRow(13) = String.Format("{0:C}", myRow("ContractorValue"))
                                        End If
                                    Else
                                        newRow(13) = "Not Provided"
                                    End If

                                Case "Computed Damages"

                                    If myRow("PercentDamaged") <> "Data Entry Incomplete" Then

                                        If (CInt(myRow("PercentDamaged").Replace("%", "")) = 0) Then
                                            newRow(13) = "$0.00"
                                        Else
                                            newRow(13) = String.Format("{0:C}", myRow("RepairValue"))
                                        End If
                                    Else
                                        newRow(13) = "Not Provided"
                                    End If

                                Case "Community's Estimate"

                                    If myRow("PercentDamaged") <> "Data Entry Incomplete" Then

                                        If (CInt(myRow("PercentDamaged").Replace("%", "")) = 0) Then
                                            newRow(13) = "$0.00"
                                        Else
                                            newRow(13) = String.Format("{0:C}", myRow("CommunityValue"))
                                        End If
                                    Else
                                        newRow(13) = "Not Provided"
                                    End If

                            End Select

                            If (newRow(8).ToString.Trim.Length < 1) Then
                                newRow(8) = "Computed Damages"
                                newRow(13) = "Not Provided"
                            End If


                            newRow(9) = myRow("ActualCashValue") 'Value
                            If myRow("StructureType") = "Residential" Then
                                newRow(10) = myRow("ResidenceType") 'Type
                            Else
                                newRow(10) = myRow("StructureUseType") 'Type
                            End If
                            newRow(11) = myRow("PercentDamaged") 'Percent Damaged
                            If IsDBNull(myRow("ImagePath")) Then
                                newRow(14) = "file://" & My.Application.Info.DirectoryPath + "\Images\ImageNotAvailable.jpg"
                            Else
                                newRow(14) = myRow("ImagePath") 'ImagePath 
                            End If
                            newRow(15) = myRow("CityState") 'cityState 
                            newRow(16) = myRow("theCounty") 'theCounty 
                            reportTable.Rows.Add(newRow)


                        End If
                    End If


                End If


            Next


        Catch ex As Exception

            ' The partial table is discarded and the exception is rethrown unchanged to the
            ' caller.
            reportTable = Nothing
            Throw

        Finally
            ' The progress fields are reset whether the loop succeeds or fails, so inProgress is
            ' False once the method returns or throws.
            incrementProgress = 0
            onePercentValue = 0
            maxProgressValue = 0
            inProgress = False
            incrementProgressValue = False
        End Try

        ' Each DataView applies one filter and ToTable copies the survivors, so the filters
        ' combine as AND. An empty filter string keeps every row.
        Dim myView As New DataView(reportTable, filterByNFIPInfoForPropertyTable, "", DataViewRowState.CurrentRows)
        reportTable = myView.ToTable

        Dim myView2 As New DataView(reportTable, filterByPropertyInfo, "", DataViewRowState.CurrentRows)
        reportTable = myView2.ToTable

        Dim myView3 As New DataView(reportTable, filterByNFIPInfo, "", DataViewRowState.CurrentRows)
        reportTable = myView3.ToTable

        Dim myView4 As New DataView(reportTable, filterByAssessmentInfo, "", DataViewRowState.CurrentRows)
        reportTable = myView4.ToTable

        ' The date filter may hold an OR of the padded and unpadded forms, so rows stored in
        ' either format match.
        Dim myView5 As New DataView(reportTable, filterByAssessmentDate, "", DataViewRowState.CurrentRows)
        reportTable = myView5.ToTable

        ' The final view only sorts, ordering by NFIPID and then PropertyAddress.
        Dim myView6 As New DataView(reportTable, "", "NFIPID, PropertyAddress", DataViewRowState.CurrentRows)
        reportTable = myView6.ToTable

        Return reportTable
    End Function


    ''' <summary>
    ''' Builds a two-column string table of NFIP IDs and community names, narrowed by whatever
    ''' filterByNFIPInfo the last GetNewCommunityReport call stored.
    ''' </summary>
    Public Shared Function createNFIPTable() As DataTable

        Dim idColumn As DataColumn
        Dim communityNameColumn As DataColumn

        Dim nfipCommunityNameTable As DataTable = New DataTable("NFIPCommunityName")

        idColumn = New DataColumn()
        idColumn.DataType = Type.GetType("System.String")
        idColumn.ColumnName = "NFIPID"
        nfipCommunityNameTable.Columns.Add(idColumn)

        communityNameColumn = New DataColumn()
        communityNameColumn.DataType = Type.GetType("System.String")
        communityNameColumn.ColumnName = "CommunityName"
        nfipCommunityNameTable.Columns.Add(communityNameColumn)


        ' Clone copies the schema without rows, giving the reader an empty table whose columns
        ' match the final one.
        Dim nfipIdTable As DataTable = nfipCommunityNameTable.Clone

        Dim connection As OleDbConnection
        connection = New OleDbConnection(ConnectionString("Local"))
        ' The connection is opened before the Try, so an Open failure propagates with nothing to
        ' close.
        connection.Open()
        Try
            Dim communitySql As String = "Select Distinct CommunityID AS NFIPID FROM tblNFIPInfo ORDER BY tblNFIPInfo.CommunityID"
            Dim communityDA As OleDbCommand = New OleDbCommand(communitySql, connection)
            communityDA.CommandType = CommandType.Text
            ' DataTable.Load matches reader columns by name; the query aliases CommunityID AS
            ' NFIPID, so only NFIPID is filled and CommunityName stays empty here.
            Using reader As OleDbDataReader = communityDA.ExecuteReader
                nfipIdTable.Load(reader)
                reader.Close()
            End Using
            ' The Finally closes the connection again to cover the path where the query throws;
            ' Close on an already closed OleDbConnection does nothing.
            communityDA.Connection.Close()
        Finally
            connection.Close()
        End Try


        ' Rows are copied in the query's CommunityID order, and getCommunityName is called once
        ' per ID to fill the name column.
        For Each nfipIdRow As DataRow In nfipIdTable.Rows
            Dim nfipRow As DataRow = nfipCommunityNameTable.NewRow
            nfipRow(0) = nfipIdRow(0)
            nfipRow(1) = getCommunityName(nfipIdRow(0))
            nfipCommunityNameTable.Rows.Add(nfipRow)
        Next

        ' filterByNFIPInfo only ever names NFIPID or CommunityName, both present in this table. An
        ' empty filter keeps every community.
        Dim nfipCommunityNameView As New DataView(nfipCommunityNameTable, filterByNFIPInfo, "", DataViewRowState.CurrentRows)
        nfipCommunityNameTable = nfipCommunityNameView.ToTable

        Return nfipCommunityNameTable


    End Function

End Class
