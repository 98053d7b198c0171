Imports BELMETEC.CALMEVIO.BELMETEC

Partial Public Class frmMasterQC
    Inherits Form

#Region "Declarations"

#End Region

#Region "Background Worker"

#Region "Old Search"
    ''' <summary>
    ''' This deals with the background worker. This grabs all the properties, assessments data and load it 
    ''' into a data table which will then be populated into the data grid
    ''' </summary>

#End Region
    Private Sub bcgWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bcgWorker1.DoWork

        Me.maxNumberOfAttachments = 0
        theData = CreateDataSet()

        Dim minPercent As String = ""
        Dim maxPercent As String = ""

        Dim theMinPercent As Double = 0.0
        Dim theMaxPercent As Double = 0.0

        Dim minIsEmpty As Boolean = False
        Dim maxIsEmpty As Boolean = False

        inProgress = True

        maxProgressValue = Utilities.getTotalPropertyCount()
        ' This is the progress step size in properties. For example, 250 properties gives 2.5,
        ' which Math.Round takes to the even value 2. Fewer than 50 properties gives a step of 1.
        onePercentValue = Math.Max(1.0, Math.Round(maxProgressValue * 0.01))

        If MinPercentDamaged = "" Then
            theMinPercent = 0.0
            minIsEmpty = True
        Else
            ' Strip the percent sign so that "25%" converts to 25. Text that is still not numeric
            ' throws here, which ends DoWork with an error.
            theMinPercent = Replace(MinPercentDamaged, "%", "")
        End If

        If MaxPercentDamaged = "" Then
            theMaxPercent = 100
            maxIsEmpty = True
        Else
            theMaxPercent = Replace(MaxPercentDamaged, "%", "")
        End If

        ' These filters are Shared and are built up by concatenation below, so they must be
        ' cleared on every run.
        filterByStructureType = ""
        filterByAssessmentDate = ""
        filterByPercentaDamaged = ""
        filterByNFIPInfo = ""
        filterByPropertyInfo = ""
        filterByAssessmentInfo = ""

        filterByZip = False
        zipFilter = ""

        filterByNFIPInfoForPropertyTable = ""


        'This creates the TheProperty Collection and loads up all properties into it
        Dim thePropertyCollection As New ThePropertyCollection
        Dim theAssessmentCollection As New AssessmentCollection

        thePropertyCollection = TheProperty.getAllProperties()

        'calls addIDColumns in order to add ID columns to the data grid so that we can keep track of
        'the property id and the assessment id. The id columns will be then hidden
        AddIDColumns()

        'For Each Property we going to iterating through each property and making calls to the appropriate Census(s) 
        'So for instance, if the property has (2) seperate assessments we going to be loading the property data twice
        'If the property has one assessment then we going to be loading the property only once into the data grid

        'If the property has more than one assessments then we are going to loading every assessment with the specific property 
        'that the assessment is tied to into the datagrid as well.
        'Now if the property has no assessments then we just going to load it into the data grid with no assessments

        For Each currentProperty As TheProperty In thePropertyCollection

            'get assessments for property
            Dim assessments As New AssessmentCollection

            'assessmentDB.getAllAssessmentsForProperty will return all assessments for the property specified by the property id
            assessments = AssessmentDB.getAllAssessmentsForProperty(currentProperty.ThePropertyID)

            'we first check to see if the assessments collection is empty. If it is then we going to just add the propery into the datagrid 
            If assessments.Count = 0 Then
                'this is for no association in the xml
                Dim theDataRow As DataRow = theData.Tables(0).NewRow()
                theDataRow.ItemArray = Me.loadPropertyOnly(currentProperty).ItemArray
                theData.Tables(0).Rows.Add(theDataRow)
            Else

                'from here on, we're going to assume that the assessment collection is not empty and

                'we're going to be iterating through every assessment in the assessment collection and pulling up
                'the assessment object. Assessment.Getassessment will bring the assessment by using the assessMENT id
                'from the assessment object which was pulled by using the assessmentDB.getAllAssessmentsForProperty()

                For Each theAssessment As Assessment In assessments

                    'declare an assessment variable
                    Dim theAssessment2 As New Assessment()

                    'pull the assessment object from the database by using the assessment id
                    theAssessment2 = Assessment.GetAssessment(theAssessment.AssessmentID)

                    'declare a data row
                    Dim theDataRow As DataRow = theData.Tables(0).NewRow()

                    ' If loading fails, the error is logged and no row is added.
                    Try
                        'assign the data row to the new one 
                        theDataRow.ItemArray = loadPropertyAndAssessment(currentProperty, theAssessment2).ItemArray

                        'add this data row to the data table so that it gets populated in the datagrid
                        theData.Tables(0).Rows.Add(theDataRow)
                    Catch ex As Exception
                        Dim info As New System.Collections.Specialized.NameValueCollection()
                        info.Add("Form Name", Me.Name)
                        info.Add("Date / Time", Now)
                        info.Add("Stack Trace", ex.StackTrace)
                        info.Add("The Source", ex.Source)
                        info.Add("Assessment ID", theAssessment.AssessmentID)
                        ErrorWriter.Publish(ex, info)
                    End Try

                Next

            End If

            ' Update incremental progress if 1% mark is reached on the
            ' Percentage Complete in order to fill the progress bar.
            If incrementProgress = onePercentValue Then
                ' Raise the flag once every onePercentValue properties and restart the count. For
                ' 250 properties, that is every 2 properties.
                incrementProgressValue = True
                incrementProgress = 0
            End If

            incrementProgress += 1

        Next

        ' theResult starts as the full table of every property row, and each view below narrows
        ' it.
        theResult = theData.Tables(0)

        'StructureType filter
        If StructureType <> "Select One" And StructureType <> "Both" Then
            filterByStructureType = filterByStructureType & " StructureType = '" & StructureType & "'"
        End If

        ' Only dates of at least eight characters, like "1/2/2020", are filtered. The value
        ' 1/2/1753 is treated as no date chosen.
        If AssessmentDate.Length > 7 And AssessmentDate <> "1/2/1753" AndAlso filterByAssessmentDate = "" Then
            If AssessmentDate.Length = 8 Then
                Dim dateTokens As String = AssessmentDate
                dateTokens = "0" & AssessmentDate
                ' For an eight-character date, pad both month and day to two digits so both forms
                ' are matched: "1/2/2020" becomes "01/2/2020" and then "01/02/2020", since Mid
                ' from position 4 for 6 characters takes exactly "2/2020".
                dateTokens = Mid(dateTokens, 1, 3) & "0" & Mid(dateTokens, 4, 6)
                filterByAssessmentDate = filterByAssessmentDate & " InspectionDate = '" & dateTokens & "' or "
            End If
            filterByAssessmentDate = filterByAssessmentDate & " InspectionDate = '" & AssessmentDate & "'"
        End If

        'PercentaDamaged filter
        If maxIsEmpty = True And minIsEmpty = True Then
            ' Both bounds empty means no percentage filter. A single bound, such as a minimum of
            ' "10%", gives "percentageForFilter >= '10'".
            filterByPercentaDamaged = ""
        ElseIf maxIsEmpty = True And minIsEmpty = False Then
            filterByPercentaDamaged = filterByPercentaDamaged & " percentageForFilter >= '" & theMinPercent & "'"
        ElseIf minIsEmpty = True And maxIsEmpty = False Then
            filterByPercentaDamaged = filterByPercentaDamaged & " percentageForFilter <= '" & theMaxPercent & "'"
        Else
            filterByPercentaDamaged = filterByPercentaDamaged & " percentageForFilter <= '" & theMaxPercent & "' and percentageForFilter >= '" & theMinPercent & "'"
        End If

        ' Doubling single quotes keeps the search text inside the quoted literal of the filter
        ' expression, so O'Brien becomes O''Brien.
        Dim filterCriteria As String = EscapeLikeValue(Replace(searchCriteria, "'", "''"))
        Select Case searchItem
            ' These case labels must match the search item text exactly, including the double
            ' space in this one. Any other value adds no NFIP or property filter.
            Case "NFIP Community  ID"
                filterByNFIPInfo = filterByNFIPInfo & " NFIPID LIKE '%" & filterCriteria & "%'"
            Case "NFIP Community Name"
                filterByNFIPInfo = filterByNFIPInfo & " CommunityName LIKE '%" & filterCriteria & "%'"
            Case "Firm Panel"
                filterByNFIPInfo = filterByNFIPInfo & " FirmPanel LIKE '%" & filterCriteria & "%'"
            Case "Building Address"

                filterByPropertyInfo = filterByPropertyInfo & " BAddressLine1 LIKE '%" & filterCriteria & "%'"
                filterByPropertyInfo = filterByPropertyInfo & " OR BAddressLine2 LIKE '%" & filterCriteria & "%'"
                filterByPropertyInfo = filterByPropertyInfo & " OR BStreetSuffix LIKE '%" & filterCriteria & "%'"
                filterByPropertyInfo = filterByPropertyInfo & " OR BCity LIKE '%" & filterCriteria & "%'"
                filterByPropertyInfo = filterByPropertyInfo & " OR BState LIKE '%" & filterCriteria & "%'"
                filterByPropertyInfo = filterByPropertyInfo & " OR BZip LIKE '%" & filterCriteria & "%'"
            Case "City"
                filterByPropertyInfo = filterByPropertyInfo & " BCity LIKE '%" & filterCriteria & "%'"
            Case "County"
                filterByPropertyInfo = filterByPropertyInfo & " BCounty LIKE '%" & filterCriteria & "%'"
            Case "Zip Code"
                filterByPropertyInfo = filterByPropertyInfo & " BZip LIKE '%" & filterCriteria & "%'"
            Case "Owner's Name"
                filterByPropertyInfo = filterByPropertyInfo & " BFName LIKE '%" & filterCriteria & "%'"
                filterByPropertyInfo = filterByPropertyInfo & " OR BLName LIKE '%" & filterCriteria & "%'"
        End Select

        Dim theViewNFIP As DataView
        Dim theViewAssessment As DataView
        Dim theViewProperty As DataView
        Dim theViewStructureType As DataView
        Dim theViewPercetange As DataView

        ' Each filter is applied through its own DataView and ToTable copy. The ORs inside the
        ' address and owner filters therefore never mix with the other conditions, and the order
        ' of the five steps does not change the result. An empty filter string keeps every row.
        theViewStructureType = New DataView(theResult, filterByStructureType, "", DataViewRowState.CurrentRows)
        theResult = theViewStructureType.ToTable()

        theViewAssessment = New DataView(theResult, filterByAssessmentDate, "", DataViewRowState.CurrentRows)
        theResult = theViewAssessment.ToTable()

        theViewNFIP = New DataView(theResult, filterByNFIPInfo, "", DataViewRowState.CurrentRows)
        theResult = theViewNFIP.ToTable()

        theViewProperty = New DataView(theResult, filterByPropertyInfo, "", DataViewRowState.CurrentRows)
        theResult = theViewProperty.ToTable()

        theViewPercetange = New DataView(theResult, filterByPercentaDamaged, "", DataViewRowState.CurrentRows)
        theResult = theViewPercetange.ToTable()

        ' If there are no properties in the property table then dont show
        ' NFIP info and Assessment info when exiting out of the progress form.
        incrementProgress = 0
        onePercentValue = 0
        maxProgressValue = 0
        inProgress = False
        incrementProgressValue = False

        ' This checks the unfiltered table, so it is set even when the filters leave no rows. It
        ' is never set back to False here.
        If theData.Tables(0).Rows.Count > 0 Then
            PropertyTableNotEmpty = True
        End If

    End Sub

    Private Shared Function EscapeLikeValue(ByVal value As String) As String
        If String.IsNullOrEmpty(value) Then Return value
        Dim sb As New System.Text.StringBuilder()
        For Each c As Char In value
            If c = "*"c OrElse c = "%"c OrElse c = "["c OrElse c = "]"c Then
                sb.Append("["c).Append(c).Append("]"c)
            Else
                sb.Append(c)
            End If
        Next
        Return sb.ToString()
    End Function

#End Region

End Class
