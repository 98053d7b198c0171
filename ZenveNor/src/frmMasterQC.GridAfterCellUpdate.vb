Imports System.ComponentModel
Imports System.Data.SqlClient
Imports BELMETEC.CALMEVIO
Imports BELMETEC.CALMEVIO.BELMETEC.Utilities
Imports BELMETEC.CALMEVIO.DataDictionary
Imports Infragistics.Win.UltraWinGrid
Imports Microsoft.ApplicationBlocks.ExceptionManagement


Partial Public Class frmMasterQC
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Handles each committed cell edit in the grid. It first cleans up phone and date input by
    ''' column index. If the input is accepted, it builds one or more SQL UPDATE statements for the
    ''' table that owns the column and hands them to preformMasterQCUpdateForCell. For columns that
    ''' feed the valuation totals, it starts the background worker. It ends by re-syncing the
    ''' depreciation percent in cell 124. Every case depends on the grid's column order.
    ''' </summary>
    Private Sub ugRecords_AfterCellUpdate(ByVal sender As Object, ByVal e As CellEventArgs) Handles ugRecords.AfterCellUpdate



        ' Columns are picked by position rather than by key, so inserting or moving a grid column
        ' shifts every case below.
        Select Case e.Cell.Column.Index

            ' Phone columns. Only text that is exactly 10 or 7 characters long is reformatted. A
            ' value already shown as "(123) 456-7890" is 14 characters, so it passes through
            ' unchanged.
            Case 18, 19, 55
                Dim phoneNumber As String = ""
                If Len(e.Cell.Row.Cells(e.Cell.Column.Index).Text) = 10 Then
                    phoneNumber = e.Cell.Row.Cells(e.Cell.Column.Index).Text
                    ' For example, "1234567890" parses to a Long and becomes "(123) 456-7890". The
                    ' "#" placeholders fill from the right.
                    e.Cell.Row.Cells(e.Cell.Column.Index).Value = String.Format("{0:(###) ###-####}", Long.Parse(phoneNumber))
                Else
                    If Len(e.Cell.Row.Cells(e.Cell.Column.Index).Text) = 7 Then
                        phoneNumber = e.Cell.Row.Cells(e.Cell.Column.Index).Text
                        ' For example, "1234567" becomes "123-4567".
                        e.Cell.Row.Cells(e.Cell.Column.Index).Value = String.Format("{0:###-####}", Long.Parse(phoneNumber))
                    End If
                End If
                phoneNumber = ""
                ' proceedWithUpdate is a form-level field, so each branch must set it before the
                ' save block below reads it.
                proceedWithUpdate = True
            ' Date columns. Text that IsDate accepts is normalised to slashes. Text it rejects is
            ' either validated part by part or reformatted from bare digits.
            Case 47, 54, 58, 122
                Dim enterdDate As String = ""

                If IsDate(e.Cell.Row.Cells(e.Cell.Column.Index).Text) = False Then

                    ' A slash means the user tried a month/day/year layout that IsDate still
                    ' rejected. The loop only works out which part is out of range so the message
                    ' can say so.
                    If e.Cell.Row.Cells(e.Cell.Column.Index).Text.Contains("/") = True Then
                        Dim dateParts As String() = e.Cell.Row.Cells(e.Cell.Column.Index).Text.Split("/"c)
                        Dim month As String = ""
                        Dim day As String = ""
                        Dim year As String = ""
                        Dim count As Integer = 0
                        Dim errorMessage As String = ""



                        ' Parts are taken in order: first month, then day, then year. count
                        ' indexes dateParts alongside the loop variable.
                        For Each part As Integer In dateParts

                            If month = "" Then
                                month = dateParts(count)
                                ' The month must be 1 to 12.
                                If CDbl(month) < 1 Or CDbl(month) > 12 Then
                                    errorMessage = "Invalid month was entered."
                                End If
                            ElseIf day = "" Then
                                day = dateParts(count)
                                ' February is capped at 28 days, so a 29 in that position is
                                ' reported as an invalid day.
                                If CDbl(month) = 2 Then
                                    If CDbl(day) < 1 Or CDbl(day) > 28 Then
                                        errorMessage = "Invalid day was entered."
                                    End If
                                ElseIf CDbl(month) = 1 Or CDbl(month) = 3 Or CDbl(month) = 5 Or CDbl(month) = 7 Or CDbl(month) = 8 Or CDbl(month) = 10 Or CDbl(month) = 12 Then
                                    If CDbl(day) < 1 Or CDbl(day) > 31 Then
                                        errorMessage = "Invalid day was entered."
                                    End If
                                Else
                                    If CDbl(day) < 1 Or CDbl(day) > 30 Then
                                        errorMessage = "Invalid day was entered."
                                    End If
                                End If
                            Else
                                year = dateParts(count)

                                ' The year must be between 1700 and the current year, inclusive.
                                If CDbl(year) < 1700 Or CDbl(year) > DateTime.Now.Year Then
                                    errorMessage = "Invalid year was entered."
                                End If

                            End If
                            count += 1
                        Next
                        ' Whatever the loop found, a slash-containing entry that IsDate rejected
                        ' is never saved. errorMessage only adds detail, and it stays empty when
                        ' every part is in range.
                        proceedWithUpdate = False
                        MsgBox("Not a valid date format this value will not be updated. " & errorMessage & " To update this value please enter a valid date using this format: '01/01/1900'")

                    Else
                        ' Digits-only entries are turned into month/day/year by length. Long.Parse
                        ' drops leading zeros, and the "#" placeholders fill from the right.
                        Select Case Len(e.Cell.Row.Cells(e.Cell.Column.Index).Text)
                            Case 8
                                ' formatted stays True until the save block resets it. While it is
                                ' True, the error branch for other lengths stays silent.
                                formatted = True
                                proceedWithUpdate = True
                                enterdDate = e.Cell.Row.Cells(e.Cell.Column.Index).Text
                                ' For example, "12252000" becomes "12/25/2000", and "01012000"
                                ' becomes "1/01/2000" because the leading zero is dropped.
                                e.Cell.Row.Cells(e.Cell.Column.Index).Value = String.Format("{0:##/##/####}", Long.Parse(enterdDate))
                            Case 7
                                formatted = True
                                proceedWithUpdate = True
                                enterdDate = e.Cell.Row.Cells(e.Cell.Column.Index).Text
                                ' For example, "1252000" becomes "1/25/2000".
                                e.Cell.Row.Cells(e.Cell.Column.Index).Value = String.Format("{0:#/##/####}", Long.Parse(enterdDate))
                            Case 6
                                formatted = True
                                proceedWithUpdate = True
                                enterdDate = e.Cell.Row.Cells(e.Cell.Column.Index).Text
                                ' For example, "112000" becomes "1/1/2000".
                                e.Cell.Row.Cells(e.Cell.Column.Index).Value = String.Format("{0:#/#/####}", Long.Parse(enterdDate))
                            ' These lengths cannot be read as a date. Lengths above 15 match no
                            ' case and leave proceedWithUpdate as it was.
                            Case 1, 2, 3, 4, 5, 9, 10, 11, 12, 13, 14, 15
                                If formatted = False Then
                                    proceedWithUpdate = False
                                    MsgBox("Not a valid date format this value will not be updated. To update this value please enter a valid date using this format: '01/01/1900'")
                                End If
                        End Select
                    End If

                Else

                    ' Only the first separator type found is replaced. For example, "2000-12-25"
                    ' is stored as "2000/12/25", and a dotted date gets the same treatment.
                    If e.Cell.Row.Cells(e.Cell.Column.Index).Text.Contains("-") = True Then
                        e.Cell.Row.Cells(e.Cell.Column.Index).Value = e.Cell.Row.Cells(e.Cell.Column.Index).Text.Replace("-", "/")
                    ElseIf e.Cell.Row.Cells(e.Cell.Column.Index).Text.Contains(".") = True Then
                        e.Cell.Row.Cells(e.Cell.Column.Index).Value = e.Cell.Row.Cells(e.Cell.Column.Index).Text.Replace(".", "/")
                    End If

                    proceedWithUpdate = True
                End If
                enterdDate = ""
            Case Else
                proceedWithUpdate = True

        End Select

        ' Everything from here on runs only for accepted input. Rejected input has already shown
        ' its message and leaves the database untouched.
        If proceedWithUpdate Then

            ' The flag is cleared so that the next date edit is checked afresh.
            formatted = False

            Dim updateColumn As Integer = e.Cell.Column.Index 'declare variable to hold value of updated column
            Dim newValue As String = "" 'new text that has been entered into the cell to be updated in the database.
            Dim assessmentId As String = ""
            Dim computedValue As String = ""
            Dim refinementJoinId As String = ""
            Dim depreciationPercent As String = ""


            Select Case updateColumn
            ' These columns carry drop-down value lists, so Value holds the stored ID, such as a
            ' CountyID, rather than the displayed text.
            Case 14, 16, 20, 25, 27, 30, 44, 46, 59, 61
                newValue = CStr(e.Cell.Row.Cells(e.Cell.Column.Index).Value)
            ' Column 123 selects the depreciation method. When Value is 1, the percent is
            ' calculated from cell 0 and the construction year in cell 43. Otherwise it stays "0".
            Case 123
                depreciationPercent = "0"
                If e.Cell.Row.Cells(e.Cell.Column.Index).Value = 1 Then
                    depreciationPercent = CalculateDepreciation(e.Cell.Row.Cells(0).Text, e.Cell.Row.Cells(43).Text)
                End If


                ' depreciationPercentage is a form field. The re-sync at the end of this method
                ' reads it.
                depreciationPercentage = populateDepreciationPercentage(depreciationPercent, CStr(e.Cell.Row.Cells(123).Value), e.Cell.Row.Cells(125).Text)


                newValue = CStr(e.Cell.Row.Cells(e.Cell.Column.Index).Value)
            ' Columns 32 to 42 feed the valuation. The depreciation percent and the computed cash
            ' value are recalculated before the damage figures are refreshed through
            ' GetPercentDamaged.
            Case 32 To 42
                If e.Cell.Row.Cells(123).Text = "Based on age of structure" Then
                    depreciationPercent = CalculateDepreciation(e.Cell.Row.Cells(0).Text, e.Cell.Row.Cells(43).Text)
                    depreciationPercentage = populateDepreciationPercentage(depreciationPercent, CStr(e.Cell.Row.Cells(123).Value), e.Cell.Row.Cells(125).Text)
                End If
                ' Cell 119 holds the damaged flag that calculateComputedCashValue uses.
                Dim sIsDamaged As String = e.Cell.Row.Cells(119).Text
                computedValue = calculateComputedCashValue(sIsDamaged)
                GetPercentDamaged(e.Cell.Row.Cells(198).Text, e.Cell.Row.Cells(187).Text, e.Cell.Row.Cells(188).Text, computedValue, depreciationPercent, e.Cell.Row.Cells(123).Text)
                newValue = CStr(e.Cell.Row.Cells(e.Cell.Column.Index).Value)
            ' Column 43 is the construction year itself, so the depreciation is calculated from
            ' the new text in this cell.
            Case 43
                If e.Cell.Row.Cells(123).Text = "Based on age of structure" Then
                    depreciationPercent = CalculateDepreciation(e.Cell.Row.Cells(0).Text, e.Cell.Row.Cells(e.Cell.Column.Index).Text)
                    depreciationPercentage = populateDepreciationPercentage(depreciationPercent, CStr(e.Cell.Row.Cells(123).Value), e.Cell.Row.Cells(125).Text)
                End If
                Dim sIsDamaged As String = e.Cell.Row.Cells(119).Text
                computedValue = calculateComputedCashValue(sIsDamaged)
                GetPercentDamaged(e.Cell.Row.Cells(198).Text, e.Cell.Row.Cells(187).Text, e.Cell.Row.Cells(188).Text, computedValue, depreciationPercent, e.Cell.Row.Cells(123).Text)
                newValue = e.Cell.Row.Cells(e.Cell.Column.Index).Text
            ' The percent text is stored as its complement fraction. For example, "20 %" gives 20,
            ' then 0.2, then -0.8, and times -1 gives "0.8". Unparsable text falls to the Catch
            ' and stores "0".
            Case 124
                Try
                    If e.Cell.Row.Cells(123).Text = "Based on age of structure" Then
                        depreciationPercent = CalculateDepreciation(e.Cell.Row.Cells(0).Text, e.Cell.Row.Cells(43).Text)
                        depreciationPercentage = populateDepreciationPercentage(depreciationPercent, CStr(e.Cell.Row.Cells(123).Value), e.Cell.Row.Cells(125).Text)
                    End If
                    newValue = CStr(((CDbl(e.Cell.Row.Cells(124).Text.Replace("%", "")) / 100) - 1) * -1)
                    refinementJoinId = depreciationPercentage.Replace("%", "") + "%"
                Catch ex As Exception
                    newValue = "0"
                    refinementJoinId = depreciationPercentage.Replace("%", "") + "%"
                End Try


            Case Else
                newValue = e.Cell.Row.Cells(e.Cell.Column.Index).Text
            End Select

            ' Single quotes are doubled because every statement below places newValue inside a
            ' quoted SQL literal. For example, O'Neil becomes O''Neil.
            newValue = Replace(newValue, "'", "''")

            ' Cells 200 and 201 hold the record and assessment IDs that build the WHERE clauses.
            ' An empty assessmentId skips the assessment-wide statements further down.
            Dim recordId As String = e.Cell.Row.Cells(200).Text
            assessmentId = e.Cell.Row.Cells(201).Text
            Dim columnName As String = e.Cell.Column.ToString 'declare variable to hold the name of the column being updated has been changed.

            ' An empty table name means the column has no database mapping, and the user sees "Can
            ' not update this field."
            Dim refinementTable As String = findTableForColumn(columnName)

            Dim whereClause As String = ""
            Dim queryArray() As Object = {""}
            Dim newQueryArray As New ArrayList

            ' This holds the TryParse result used when building the PercentDamage statement.
            Dim testIfNumeric As Double = 7


            If refinementTable <> "" Then

                whereClause = getWhereValue(refinementTable, recordId, assessmentId)

                ' The column name may be changed to its database form here. Every check below
                ' compares against the returned name.
                columnName = validateColumnName(columnName)
                If refinementTable = "tblAssessment_Refinement" Then

                    Dim refinementId As Integer

                    ' Refinement rows are keyed by the column plus the texts one and three columns
                    ' to the left, so those neighbours must keep their places.
                    refinementId = getRefinmentID(e.Cell.Column.ToString, e.Cell.Row.Cells(updateColumn - 1).Text, e.Cell.Row.Cells(updateColumn - 3).Text)
                    whereClause = addRefinmentToWhereClause(whereClause, refinementId)

                End If


                If refinementTable = "tblAssessment_Damage" Then

                    Dim damageId As Integer

                    ' Damage rows are keyed by the column plus the text one column to the left.
                    damageId = getDamageID(e.Cell.Column.ToString, e.Cell.Row.Cells(updateColumn - 1).Text)
                    whereClause = addDamagedIdToWhereClause(whereClause, damageId)

                End If


                If columnName = "CountyID" Then
                    ' CountyID is written only when the value is numeric. Otherwise no statement
                    ' is queued, and because the list stays empty nothing is saved.
                    If Double.TryParse(newValue, testIfNumeric) Then
                        newQueryArray.Add("Update " & refinementTable & " Set " & columnName & " = '" & newValue & "' " & whereClause & ";")
                    End If
                ElseIf refinementTable = "tblAssessment_Damage" And columnName = "PercentDamage" Then
                    If Double.TryParse(newValue, testIfNumeric) Then
                        ' PercentDamage is written unquoted, using the invariant culture so that
                        ' the decimal separator is always a dot. For example, "12.5" is written as
                        ' 12.5.
                        newQueryArray.Add("Update " & refinementTable & " Set " & columnName & " = " & testIfNumeric.ToString(System.Globalization.CultureInfo.InvariantCulture) & " " & whereClause & ";")
                    End If
                Else
                    newQueryArray.Add("Update " & refinementTable & " Set " & columnName & " = '" & newValue & "' " & whereClause & ";")
                End If

                'This section of code is added to make all updates into the tblAssessmentPreview Table also.

                If refinementTable = "tblAssessment" Then
                    Select Case columnName
                        Case "DateOfDamage"
                            ' These assessment columns are mirrored into tblAssessmentPreview,
                            ' some of them under different column names there.
                            newQueryArray.Add(" Update tblAssessmentPreview Set " & columnName & " = '" & newValue & "' " & whereClause & ";")
                        Case "DurationOfFlood"
                            'Duration 
                            Dim day As String = ""
                            ' Duration joins this cell with the next column's text. For example,
                            ' "3" and "Days" give "3 Days". The result is re-escaped because it
                            ' comes from raw grid text, not from newValue.
                            day = e.Cell.Row.Cells(e.Cell.Column.Index).Text & " " & e.Cell.Row.Cells(e.Cell.Column.Index + 1).Text
                            day = Replace(day, "'", "''")
                            newQueryArray.Add(" Update tblAssessmentPreview Set Duration = '" & day & "' " & whereClause & ";")
                        Case "DepthOfFlood"
                            newQueryArray.Add(" Update tblAssessmentPreview Set FloodDepth = '" & newValue & "' " & whereClause & ";")
                        Case "DateOfAssessment"
                            newQueryArray.Add(" Update tblAssessmentPreview Set InspectionDate = '" & newValue & "' " & whereClause & ";")
                    End Select

                ElseIf refinementTable = "tblInspector" Then
                    Select Case columnName
                        Case "InspectorName"
                            newQueryArray.Add(" Update tblAssessmentPreview Set " & columnName & " = '" & newValue & "' " & whereClause & ";")
                        Case "InspectorPhone"
                            newQueryArray.Add(" Update tblAssessmentPreview Set " & columnName & " = '" & newValue & "' " & whereClause & ";")
                    End Select


                ElseIf refinementTable = "tblPropertyAddress" Then
                    If columnName = "StateID" Then
                        ' Changing a state resets the stored county to a fixed CountyID. The
                        ' grid's county cell shows "Not Selected" so that it matches.
                        newQueryArray.Add(" Update " & refinementTable & " Set CountyID = '3252' " & whereClause & ";")
                        e.Cell.Row.Cells(20).SetValue("Not Selected", True)
                    End If

                ElseIf refinementTable = "tblOwnerAddress" Then
                    If columnName = "StateID" Then
                        newQueryArray.Add(" Update " & refinementTable & " Set CountyID = '3252' " & whereClause & ";")
                        ' The second address works the same way, with its county in column 30.
                        e.Cell.Row.Cells(30).SetValue("Not Selected", True)
                    End If
                End If

                If refinementTable = "tblProperty" Then

                    If columnName = "StoriesID" Then
                        ' The story count is also copied to tblAdjustments, and the structure use
                        ' is reset to a fixed ID. This is needed because the structure-use choices
                        ' depend on the number of stories.
                        newQueryArray.Add(" Update tblAdjustments Set StoryID = '" & newValue & "' " & whereClause & ";")
                        newQueryArray.Add(" Update " & refinementTable & " Set StructureUseID = '24' " & whereClause & ";")

                    ElseIf columnName = "YearOfConstruction" And assessmentId <> "" Then

                        If e.Cell.Row.Cells(123).Text = "Based on age of structure" Then
                            ' DepreciationValue is the form field as it stands when this runs.
                            newQueryArray.Add("Update tblDepreciation Set DepreciationValue = '" & DepreciationValue & "'  Where AssessmentId = '" & assessmentId & "';")
                        End If

                        ' computedValue is filled only in the 32 to 43 column branches above. When
                        ' it is empty, the preview totals are not rewritten.
                        If computedValue <> "" Then

                            ' The gpd_ values are the form fields as they stand after
                            ' GetPercentDamaged. RepairRecon is written to both tables so they
                            ' stay in step.
                            newQueryArray.Add("Update tblAssessmentPreview Set ComputedValue = '" & computedValue & "'  Where AssessmentId = '" & assessmentId & "';")
                            newQueryArray.Add("Update tblAssessmentPreview Set ComputedDamage = '" & gpd_totalRepairs & "'  Where AssessmentId = '" & assessmentId & "';")
                            newQueryArray.Add("Update tblAssessmentPreview Set PercentDamaged = '" & gpd_percentDamaged & "'  Where AssessmentId = '" & assessmentId & "';")
                            newQueryArray.Add("Update tblAssessmentPreview Set RepairRecontstruction = '" & gpd_repairReconstruction & "'  Where AssessmentId = '" & assessmentId & "';")
                            newQueryArray.Add("Update tblAssessment Set RepairRecon = '" & gpd_repairReconstruction & "'  Where AssessmentId = '" & assessmentId & "';")
                        End If

                    ElseIf (columnName = "ResidenceTypeID" Or columnName = "StoriesID") And assessmentId <> "" Then

                        ' For these columns the totals are written whenever an assessment exists,
                        ' whatever computedValue holds.
                        newQueryArray.Add("Update tblAssessmentPreview Set ComputedValue = '" & computedValue & "'  Where AssessmentId = '" & assessmentId & "';")
                        newQueryArray.Add("Update tblAssessmentPreview Set ComputedDamage = '" & gpd_totalRepairs & "'  Where AssessmentId = '" & assessmentId & "';")
                        newQueryArray.Add("Update tblAssessmentPreview Set PercentDamaged = '" & gpd_percentDamaged & "'  Where AssessmentId = '" & assessmentId & "';")
                        newQueryArray.Add("Update tblAssessmentPreview Set RepairRecontstruction = '" & gpd_repairReconstruction & "'  Where AssessmentId = '" & assessmentId & "';")
                        newQueryArray.Add("Update tblAssessment Set RepairRecon = '" & gpd_repairReconstruction & "'  Where AssessmentId = '" & assessmentId & "';")

                    End If

                End If

                ' Any adjustment edit rewrites all five derived totals for the assessment.
                If refinementTable = "tblAdjustments" Then

                    newQueryArray.Add("Update tblAssessmentPreview Set ComputedValue = '" & computedValue & "'  Where AssessmentId = '" & assessmentId & "';")
                    newQueryArray.Add("Update tblAssessmentPreview Set ComputedDamage = '" & gpd_totalRepairs & "'  Where AssessmentId = '" & assessmentId & "';")
                    newQueryArray.Add("Update tblAssessmentPreview Set PercentDamaged = '" & gpd_percentDamaged & "'  Where AssessmentId = '" & assessmentId & "';")
                    newQueryArray.Add("Update tblAssessmentPreview Set RepairRecontstruction = '" & gpd_repairReconstruction & "'  Where AssessmentId = '" & assessmentId & "';")
                    newQueryArray.Add("Update tblAssessment Set RepairRecon = '" & gpd_repairReconstruction & "'  Where AssessmentId = '" & assessmentId & "';")

                End If

                If refinementTable = "tblDepreciation" Then

                    ' The depreciation value is stored only when the method cell's Value is 1.
                    If columnName = "DepreciationValueID" Then

                        If e.Cell.Row.Cells(123).Value = 1 Then

                            newQueryArray.Add("Update " & refinementTable & " Set DepreciationValue = '" & DepreciationValue & "'  Where AssessmentId = '" & assessmentId & "';")

                        End If



                    End If

                End If

                ' The statements run in the order they were added, passed as a single array.
                queryArray = newQueryArray.ToArray
                ' The queue runs only when a WHERE clause was produced, so no statement is ever
                ' sent without one.
                If refinementTable <> "" And columnName <> "" And whereClause <> "" Then
                    Try
                        preformMasterQCUpdateForCell(queryArray) 'function was moved to the utilities class. It takes the array of queries.
                    Catch ex As Exception
                        ' On failure the grid keeps the edited value, and only the message reports
                        ' that the database was not changed.
                        MsgBox("Error when preforming update on table: '" & refinementTable & "' and column: '" & columnName & "'. Error message: " & ex.Message)
                    End Try
                End If


            Else
                MsgBox("Can not update this field.")

            End If

            ' Edits to these valuation columns start a background rebuild of the data set.
            Select Case e.Cell.Column.Index

                Case 32, 33, 34, 35, 36, 37, 38, 39, 40, 41, 42, 43, 44, 64, 65, 68, 70, 73, 75, 78, 80, 83, 85, 88, 90, 93, 95, 98, 100, 103, 104, 107, 108, 111, 112, 115, 117, 124, 128, 133, 138, 143, 148, 153, 158, 163, 168, 173, 178, 183

                    frmMDIParent.loadStatusBar()
                    ' RunWorkerAsync throws while the worker is busy. This check skips the restart
                    ' instead, so an edit made during a run does not queue a second one.
                    If bcgWorker1.IsBusy <> True Then

                        ' Start the asynchronous operation.

                        Dim controlLocation = Me.PointToScreen(New Point(0, 0))

                        ' This centres a 300-pixel square on the form. For example, a screen left
                        ' of 100 and a width of 1000 give 100 + 500 - 150 = 450.
                        Dim x2 As Integer = controlLocation.X + (Me.Width / 2) - 150
                        Dim y2 As Integer = controlLocation.Y + (Me.Height / 2) - 150

                        Dim newLocation As New System.Drawing.Point(x2, y2)

                        thePopup1 = New frmProcessing

                        thePopup1.BannerText = "Create Data Set..."
                        thePopup1.Show()
                        thePopup1.Location = newLocation

                        bcgWorker1.RunWorkerAsync()
                    End If

                Case 123

                    ' For the method column, only Value 1 starts the rebuild.
                    If e.Cell.Row.Cells(123).Value = 1 Then

                        frmMDIParent.loadStatusBar()
                        If bcgWorker1.IsBusy <> True Then

                            ' Start the asynchronous operation.

                            Dim controlLocation = Me.PointToScreen(New Point(0, 0))

                            Dim x2 As Integer = controlLocation.X + (Me.Width / 2) - 150
                            Dim y2 As Integer = controlLocation.Y + (Me.Height / 2) - 150

                            Dim newLocation As New System.Drawing.Point(x2, y2)

                            thePopup1 = New frmProcessing

                            thePopup1.BannerText = "Create Data Set..."
                            thePopup1.Show()
                            thePopup1.Location = newLocation

                            bcgWorker1.RunWorkerAsync()
                        End If
                    End If
            End Select

        End If

        ' This runs after every edit, including rejected ones. When the method is by age, the
        ' percent is recalculated and compared with cell 124, ignoring "%" and spaces.
        If e.Cell.Row.Cells(123).Text = "Based on age of structure" Then
            Dim deprecationPercent1 As String = ""
            Dim depreciationTextBoxPercentage As String = ""
            Dim depreciationTextBoxPercentage1 As String = ""
            deprecationPercent1 = CalculateDepreciation(e.Cell.Row.Cells(0).Text, e.Cell.Row.Cells(43).Text)
            depreciationPercentage = populateDepreciationPercentage(deprecationPercent1.ToString, CStr(e.Cell.Row.Cells(123).Value), e.Cell.Row.Cells(125).Text)
            depreciationTextBoxPercentage = depreciationPercentage.Replace("%", "")
            depreciationTextBoxPercentage = depreciationTextBoxPercentage.Replace(" ", "")

            depreciationTextBoxPercentage1 = e.Cell.Row.Cells(124).Text.Replace("%", "")
            depreciationTextBoxPercentage1 = depreciationTextBoxPercentage1.Replace(" ", "")
            ' For example, "25 %" and "25%" compare equal, so cell 124 is rewritten only when the
            ' number itself differs.
            If depreciationTextBoxPercentage <> depreciationTextBoxPercentage1 Then
                e.Cell.Row.Cells(124).SetValue(depreciationPercentage, True)

            End If
        End If

    End Sub

End Class
