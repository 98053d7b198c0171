' Builds the export table on a background worker: one row per assessment, or one row for a
' property that has no assessments. It then narrows the table with the user's filters and shows
' the result in a grid. DoWork first adds custom-field, attachment and ID columns so that every
' row's values have a place. A second pass loads the rows, and a chain of DataView filters yields
' theResult. ProgressChanged drives the popup's bar while DoWork runs. RunWorkerCompleted either
' binds theResult to ugRecords or shows a message. It always closes the popup and re-enables
' UltraPanel2.
Imports BELMETEC.CALMEVIO.BELMETEC
Imports System.ComponentModel

Partial Public Class frmExcelExport
    Inherits System.Windows.Forms.Form

#Region "global variables to filter data"


#End Region

    Private Sub bcgWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bcgWorker1.DoWork
        ' Reset for each run, because the first pass below only raises this value by comparison,
        ' and addAttachmentColumns adds that many column sets.
        maxNumberOfAttachments = 0
        'create a new dataset to store the properties information
        theData = CreateDataSet()

        Dim tmpAS As AssessmentCollection
        Dim tmpPC As ThePropertyCollection

        Dim countProgress As Integer
        Dim progressPercent2 As Double

        'percent damaged variable declaration
        Dim percentagedamaged As Double
        Dim percentagedamagedLow As Double
        Dim percentagedamagedHigh As Double
        Dim damagedLowSelected As Boolean
        Dim damagedHighSelected As Boolean

        'get the number of properties in the database.  use this variable to calculate the progress bar percentages
        Dim str As String = ""
        Dim strInst As String = ""
        percentagedamagedHigh = 0
        percentagedamagedLow = 0
        damagedHighSelected = False
        damagedLowSelected = False
        progressPercent2 = 0
        countProgress = 0
        inProgress = True
        maxProgressValue = 100

        ' progressPercent2 is 2% of the property count and is used as the reporting threshold.
        ' With 500 properties it is 10, so a step is reported about every 11 properties, roughly
        ' 45 steps per pass over the list.
        onePercentValue = ((100 / Utilities.getTotalPropertyCount()))
        progressPercent2 = (Utilities.getTotalPropertyCount() * 2) / 100

        'set variables for filtering data
        If MinPercentDamaged = "" Then
            ' A blank bound is marked as "selected". When both bounds are blank, no percentage
            ' filter is built at all.
            percentagedamagedLow = 0
            damagedLowSelected = True
        Else
            percentagedamagedLow = CDbl(Replace(MinPercentDamaged, "%", ""))
        End If
        If MaxPercentDamaged = "" Then
            ' set default to 100% if blank is selected
            percentagedamagedHigh = 100
            damagedHighSelected = True
        Else
            percentagedamagedHigh = CDbl(Replace(MaxPercentDamaged, "%", ""))
        End If
        ' initialize filtering variables
        filterByStructureType = ""
        ' These strings are built by appending, so they are cleared at the start of every run to
        ' keep an earlier export's criteria from carrying over.
        filterByAssessmentDate = ""
        filterByPercentaDamaged = ""
        filterByNFIPInfo = ""
        filterByPropertyInfo = ""
        filterByAssessmentInfo = ""
        filterByZip = False
        zipFilter = ""
        filterByNFIPInfoForPropertyTable = ""

        'define the dataset with new fields for user specified questions
        addCustomFields()

        'add rows for each property and assessment
        Dim tmpPT As ThePropertyCollection = New ThePropertyCollection
        Dim tmpAssessmentCollect As AssessmentCollection = New AssessmentCollection
        tmpPT = TheProperty.getAllProperties()
        incrementProgress = 0

        ' The first pass only finds the largest attachment count over all assessments, so that
        ' enough attachment columns exist before any row is loaded. It also advances the bar.
        For Each prop As TheProperty In tmpPT
            tmpAssessmentCollect = New AssessmentCollection
            tmpAssessmentCollect = AssessmentDB.getAllAssessmentsForProperty(prop.ThePropertyID)
            For Each assess As Assessment In tmpAssessmentCollect
                Dim tmpPh As PhotoOperationCollection = New PhotoOperationCollection
                tmpPh = PhotoOperation.getAttachments(assess.AssessmentID)
                If tmpPh.Count > maxNumberOfAttachments Then
                    maxNumberOfAttachments = tmpPh.Count
                End If
            Next
            ' The counter is checked before it is incremented, and it is not reset between the two
            ' passes. So after the first report, the bar moves one step every threshold+1
            ' properties.
            If incrementProgress > progressPercent2 Then
                incrementProgressValue = True
                incrementProgress = 0
            End If
            incrementProgress += 1
            If incrementProgressValue = True Then
                countProgress = countProgress + 1
                bcgWorker1.ReportProgress(countProgress)
                incrementProgressValue = False
            End If

        Next
        'add attachment columns
        addAttachmentColumns()
        'add assessmentID and PropertyID columns
        AddIDColumns()

        ' The second pass fills the table. ItemArray copies values by position, so the columns
        ' already added (custom fields, attachment triples, then the ID and percentage columns)
        ' decide where each loaded value lands.
        For Each prop As TheProperty In tmpPT
            'create a collection object that holds the data for the current property
            tmpAssessmentCollect = New AssessmentCollection
            tmpAssessmentCollect = AssessmentDB.getAllAssessmentsForProperty(prop.ThePropertyID)
            ' A property with no assessments still gets one row, with only its property values.
            If tmpAssessmentCollect.Count() = 0 Then
                Dim newPropertyRow As DataRow = theData.Tables(0).NewRow

                newPropertyRow.ItemArray = loadPropertyOnly(prop).ItemArray
                theData.Tables(0).Rows.Add(newPropertyRow)
            Else

                'add a new row for each assessment for the property
                For Each assess As Assessment In tmpAssessmentCollect
                    Dim tempAss As Assessment = New Assessment
                    ' Each assessment is fetched again by its ID before loading, rather than using
                    ' the item from the property's collection.
                    tempAss = BELMETEC.CALMEVIO.BELMETEC.Assessment.GetAssessment(assess.AssessmentID)
                    Dim newPropertyRow As DataRow = theData.Tables(0).NewRow
                    ' If loading fails, the error is logged and no row is added.
                    Try
                        ' A failing assessment is skipped, and the loop moves on to the property's
                        ' remaining assessments.
                        newPropertyRow.ItemArray = loadPropertyAndAssessment(prop, tempAss).ItemArray
                        theData.Tables(0).Rows.Add(newPropertyRow)
                    Catch ex As Exception
                        Dim info As New System.Collections.Specialized.NameValueCollection()
                        info.Add("Form Name", Me.Name)
                        info.Add("Date / Time", Now)
                        info.Add("Stack Trace", ex.StackTrace)
                        info.Add("The Source", ex.Source)
                        info.Add("Assessment ID", assess.AssessmentID)
                        ErrorWriter.Publish(ex, info)
                    End Try


                Next
            End If
            If incrementProgress > progressPercent2 Then
                incrementProgressValue = True
                incrementProgress = 0
            End If
            incrementProgress += 1
            If incrementProgressValue = True Then
                countProgress = countProgress + 1
                bcgWorker1.ReportProgress(countProgress)
                incrementProgressValue = False
            End If

        Next
        ' Once loading is done, the bar is pushed up one step every 500 ms until the popup shows
        ' 100. Reports above 100 are ignored by ProgressChanged, and the bar is updated on the UI
        ' thread, so the loop waits for that thread to catch up.
        While (theProgressPopup.pbShowPercentage.Value < 100)
            If (theProgressPopup.pbShowPercentage.Value = 100) Then
                Exit While
            Else
                countProgress = countProgress + 1
                Threading.Thread.Sleep(500)
                bcgWorker1.ReportProgress(countProgress)
            End If
        End While

        'filter the data by the search criteria specified by the user

        theResult = theData.Tables(0)

        'filter by structureType
        If StructureType <> "Select One" And StructureType <> "Both" Then
            ' "Select One" and "Both" leave this filter empty, which keeps all structure types.
            filterByStructureType = filterByStructureType + " StructureType = '" & StructureType & "'"
        End If

        'filter by assessment date
        If AssessmentDate.Length > 7 And AssessmentDate <> "1/2/1753" Then
            If filterByAssessmentDate = "" Then
                ' An 8-character date such as "1/5/2020" becomes "01/5/2020" and then "01/05/2020"
                ' by inserting a zero after the first three characters. Both forms are matched,
                ' joined by OR. Dates equal to "1/2/1753" or shorter than 8 characters add no date
                ' filter.
                If AssessmentDate.Length = 8 Then
                    Dim temp As String = AssessmentDate
                    temp = "0" & AssessmentDate
                    temp = Mid(temp, 1, 3) & "0" & Mid(temp, 4, 6)

                    filterByAssessmentDate = filterByAssessmentDate + " InspectionDate = '" & temp & "' or "
                End If
                filterByAssessmentDate = filterByAssessmentDate + " InspectionDate = '" & AssessmentDate & "'"

            End If
        End If
        ' With a minimum of "25%" and a blank maximum, only the low bound applies, giving
        ' "percentageForFilter >= '25'". Two given bounds produce a closed range, and two blank
        ' bounds produce no filter.
        If damagedHighSelected = True And damagedLowSelected = True Then
            filterByPercentaDamaged = ""
        ElseIf damagedHighSelected = True And damagedLowSelected = False Then
            ' filter from low to 100
            filterByPercentaDamaged = filterByPercentaDamaged + " percentageForFilter >= '" & percentagedamagedLow & "'"
        ElseIf damagedLowSelected = True And damagedHighSelected = False Then
            filterByPercentaDamaged = filterByPercentaDamaged + " percentageForFilter <= '" & percentagedamagedHigh & "'"
        Else
            filterByPercentaDamaged = filterByPercentaDamaged + " percentageForFilter <= '" & percentagedamagedHigh & "' and percentageForFilter >= '" & percentagedamagedLow & "'"
        End If
        ' quotes in the search text are doubled so the row filter stays valid
        Dim criteriaValue As String = Replace(searchCriteria, "'", "''")
        ' The case labels must match the search item text exactly, including the double space in
        ' the NFIP ID label. Every clause wraps the criteria in % on both sides, so it matches
        ' anywhere inside the field.
        Select Case searchItem
            Case "NFIP Community  ID"
                filterByNFIPInfo = filterByNFIPInfo + " NFIPID LIKE '%" & criteriaValue & "%'"
            Case "NFIP Community Name"
                filterByNFIPInfo = filterByNFIPInfo + " CommunityName LIKE '%" & criteriaValue & "%'"
            Case "FIRM Panel"
                filterByNFIPInfo = filterByNFIPInfo + " FirmPanel LIKE '%" & criteriaValue & "%'"
            ' A building-address search matches when any one of six address fields contains the
            ' text.
            Case "Building Address"
                filterByPropertyInfo = filterByPropertyInfo + " BAddressLine1 LIKE '%" & criteriaValue & "%'"
                filterByPropertyInfo = filterByPropertyInfo + " OR BAddressLine2 LIKE '%" & criteriaValue & "%'"
                filterByPropertyInfo = filterByPropertyInfo + " OR BStreetSuffix LIKE '%" & criteriaValue & "%'"
                filterByPropertyInfo = filterByPropertyInfo + " OR BCity LIKE '%" & criteriaValue & "%'"
                filterByPropertyInfo = filterByPropertyInfo + " OR BState LIKE '%" & criteriaValue & "%'"
                filterByPropertyInfo = filterByPropertyInfo + " OR BZip LIKE '%" & criteriaValue & "%'"
            Case "City"
                filterByPropertyInfo = filterByPropertyInfo + " BCity LIKE '%" & criteriaValue & "%'"
            Case "County"
                filterByPropertyInfo = filterByPropertyInfo + " BCounty LIKE '%" & criteriaValue & "%'"
            Case "Zip Code"
                filterByPropertyInfo = filterByPropertyInfo + " BZip LIKE '%" & criteriaValue & "%'"
            Case "Owner's Name"
                filterByPropertyInfo = filterByPropertyInfo + " BFName LIKE '%" & criteriaValue & "%'"
                filterByPropertyInfo = filterByPropertyInfo + " OR BLName LIKE '%" & criteriaValue & "%'"
        End Select

        ' Each filter runs as its own DataView over the previous result, and ToTable gives a new
        ' table each time. An empty filter string keeps every row. Because of this, the OR clauses
        ' in one filter never combine with the conditions of another.
        Dim view3 As DataView = New DataView(theResult, filterByStructureType, "", DataViewRowState.CurrentRows)
        theResult = view3.ToTable()


        Dim view0 As DataView = New DataView(theResult, filterByAssessmentDate, "", DataViewRowState.CurrentRows)
        theResult = view0.ToTable()
        Dim view1 As DataView = New DataView(theResult, filterByNFIPInfo, "", DataViewRowState.CurrentRows)
        theResult = view1.ToTable()
        Dim view2 As DataView = New DataView(theResult, filterByPropertyInfo, "", DataViewRowState.CurrentRows)
        theResult = view2.ToTable()


        Dim view As DataView = New DataView(theResult, filterByPercentaDamaged, "", DataViewRowState.CurrentRows)
        theResult = view.ToTable()

        'set values for progress bar
        incrementProgress = 0
        onePercentValue = 0
        maxProgressValue = 0
        inProgress = False
        incrementProgressValue = False
        ' This checks the unfiltered table, so filters that remove every row still lead to the
        ' grid branch in RunWorkerCompleted. The flag is only ever set to True here.
        If theData.Tables(0).Rows.Count > 0 Then
            PropertyTableNotEmpty = True
        End If

    End Sub

    Private Sub bcgWorker1_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bcgWorker1.ProgressChanged
        ' Values outside 0–100 are dropped, because ProgressBar.Value would throw for them.
        If e.ProgressPercentage >= 0 And e.ProgressPercentage <= 100 Then
            theProgressPopup.pbShowPercentage.Value = e.ProgressPercentage
        End If


    End Sub

    Private Sub bcgWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bcgWorker1.RunWorkerCompleted
        ' An exception thrown in DoWork outside the per-assessment Try arrives here as e.Error.
        ' The popup is closed and the user sees the message instead of the grid.
        If e.Error IsNot Nothing Then
            theProgressPopup.Close()
            Dim theErrorMessage As Object
            theErrorMessage = New frmMessage
            theErrorMessage.BannerText = "Export Files to Excel"
            theErrorMessage.theMessage = "The export could not be completed: " & e.Error.Message
            theErrorMessage.ShowDialog()
            UltraPanel2.Enabled = True
            Exit Sub
        End If
        If (PropertyTableNotEmpty = True) Then
            Me.UltraPanel1.Visible = True
            UltraPanel1.Enabled = True
            UltraPanel2.Enabled = True
            ' The grid shows the filtered table, and only its display caption for the assessment
            ' date is renamed. The column name itself stays the same.
            ugRecords.DataSource = theResult
            ugRecords.DataBind()
            For Each column As Infragistics.Win.UltraWinGrid.UltraGridColumn In Me.ugRecords.DisplayLayout.Bands(0).Columns
                If (column.Header.Caption = "Date of Assessment") Then
                    column.Header.Caption = "Inspection Date"
                End If
            Next
            Try
                ' The helper columns stay in the data but are hidden. The empty Catch keeps a
                ' missing column from stopping the popup from closing.
                Me.ugRecords.DisplayLayout.Bands(0).Columns("PropertyID").Hidden = True
                Me.ugRecords.DisplayLayout.Bands(0).Columns("AssessmentID").Hidden = True
                Me.ugRecords.DisplayLayout.Bands(0).Columns("percentageForFilter").Hidden = True
            Catch ex As Exception

            End Try

            theProgressPopup.Close()
        Else

            theProgressPopup.Close()


            Dim theMessage As Object
            theMessage = New frmMessage
            theMessage.BannerText = "Export Files to Excel"
            theMessage.theMessage = "No records to export."
            theMessage.ShowDialog()
            UltraPanel2.Enabled = True
        End If


    End Sub

    Private Sub addCustomFields()


        ' Each custom field becomes a string column under its lower-cased name.
        Dim tempCFC As New CustomFieldCollection
        tempCFC = CustomField.getAllCustomFields()
        For Each cf As CustomField In tempCFC
            Try
                Dim column As DataColumn = New DataColumn()
                column.DataType = System.Type.GetType("System.String")
                ' The name is lower-cased before the column is added. Adding a name already
                ' present in the table, where DataColumnCollection compares names ignoring case,
                ' throws, and the Catch below skips that field.
                column.ColumnName = cf.CustomField.ToLower
                theData.Tables(0).Columns.Add(column)

            Catch ex As Exception

            End Try
        Next

    End Sub

    Private Sub addAttachmentColumns()
        ' For N attachments this adds 3×N string columns in name, path, description order,
        ' numbered from 1. For zero attachments it adds none.
        For i = 1 To maxNumberOfAttachments
            Dim column2 As DataColumn = New DataColumn

            column2.DataType = System.Type.GetType("System.String")
            column2.ColumnName = "AttachmentName" & i
            column2.Caption = "Attachment Name " & i
            theData.Tables(0).Columns.Add(column2)

            Dim column3 As DataColumn = New DataColumn

            column3.DataType = System.Type.GetType("System.String")
            column3.ColumnName = "AttachmentPath" & i
            column3.Caption = "Attachment Path " & i
            theData.Tables(0).Columns.Add(column3)

            Dim column1 As DataColumn = New DataColumn

            column1.DataType = System.Type.GetType("System.String")
            column1.ColumnName = "AttachmentDescription" & i
            column1.Caption = "Attachment Description " & i
            theData.Tables(0).Columns.Add(column1)
        Next
    End Sub
    Private Sub AddIDColumns()
        Dim IDColumn As DataColumn = New DataColumn
        IDColumn.DataType = System.Type.GetType("System.String")
        IDColumn.ColumnName = "PropertyID"
        IDColumn.Caption = "PropertyID"
        theData.Tables(0).Columns.Add(IDColumn)

        Dim AssessmentIDColumn As DataColumn = New DataColumn
        AssessmentIDColumn.DataType = System.Type.GetType("System.String")
        AssessmentIDColumn.ColumnName = "AssessmentID"
        AssessmentIDColumn.Caption = "AssessmentID"
        theData.Tables(0).Columns.Add(AssessmentIDColumn)

        Dim percentageFilterColumn As DataColumn = New DataColumn
        ' This column is typed Double so the percentage filters compare numbers. The quoted bounds
        ' in the filter text are converted to the column's type.
        percentageFilterColumn.DataType = System.Type.GetType("System.Double")
        percentageFilterColumn.ColumnName = "percentageForFilter"
        percentageFilterColumn.Caption = "percentageForFilter"
        theData.Tables(0).Columns.Add(percentageFilterColumn)

    End Sub

End Class
