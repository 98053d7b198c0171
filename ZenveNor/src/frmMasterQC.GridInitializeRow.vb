' Sets per-row edit rules and dropdown lists for the ugRecords grid, and on clicks and on focus
' leaving it highlights cells and warns about locked ones. InitializeRow reads column 201 to tell
' whether the row has an assessment. It then walks the row's cells, setting Activation and
' italics, and builds county and structure-use lists through getStateID, getStoriesID and the
' library lookups. ClickCell stores the clicked position in the form fields lastRow and
' lastColumn, and Leave reads them back, so Leave depends on an earlier click. CheckFileName is a
' separate helper that picks a free .xls name on the desktop.
Option Strict Off
Option Explicit On

Imports BELMETEC.CALMEVIO.BELMETEC
Imports BELMETEC.CALMEVIO
Imports BELMETEC.CALMEVIO.BELMETEC.Valuation
Imports BELMETEC.CALMEVIO.BELMETEC.Assessment
Imports BELMETEC.CALMEVIO.BELMETEC.Assessment.DocumentTypes
Imports BELMETEC.CALMEVIO.SAL
Imports BELMETEC.CALMEVIO.SAL.Valuation
Imports Infragistics.Win

Partial Public Class frmMasterQC

    Inherits System.Windows.Forms.Form
    'this form is designed to pull records together and add missing information to existing determinations

    Private Sub ugRecords_InitializeRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles ugRecords.InitializeRow
        'this sub is used to activate all fields in the grid that can be edited
        Dim i As Integer = 0
        Dim currentAssessmentID As String

        ' Read once per row. Empty text means the row has no assessment, and every cell then goes
        ' through the smaller rule set in the Else branch instead of the Try block.
        currentAssessmentID = e.Row.Cells(201).Text 'this is OBJECTID
        ' The loop variable cell is not used. i is counted alongside it and used as the cell
        ' position, and rules are chosen by the Column.Index of Cells(i). In the assessment branch
        ' i is incremented after the Try/Catch, so a failing cell does not shift the later cells.
        For Each cell As Infragistics.Win.UltraWinGrid.UltraGridCell In e.Row.Cells
            If currentAssessmentID.Length > 0 Then
                Try
                    ' This first Select sets only Activation and italics. A fixed set of columns
                    ' is always editable, some depend on other cells in the same row, and any
                    ' column not listed is locked and shown in italics.
                    Select Case e.Row.Cells(i).Column.Index
                        Case 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24, 25, 26, 27, 28, 29, 30, 31, 43, 44, 45, 46, 47, 48, 49, 50, 51, 52, 53, 54, 55, 56, 57, 58, 59, 60, 61, 62, 102, 108
                            e.Row.Cells(i).Activation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
                        ' Columns 98 and 100 open only when column 97 has text. For example, an
                        ' empty 97 leaves both locked and italic.
                        Case 98, 100
                            If e.Row.Cells(97).Text <> "" Then
                                e.Row.Cells(i).Activation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
                            Else
                                e.Row.Cells(i).Activation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
                                e.Row.Cells(i).Appearance.FontData.Italic = Infragistics.Win.DefaultableBoolean.True
                            End If
                        ' Columns 32-38 open only when column 0 reads exactly "Residential", and
                        ' 39-42 only when it reads "NonResidential". The comparison is on exact
                        ' text, so any other value locks both groups.
                        Case 32, 33, 34, 35, 36, 37, 38
                            If e.Row.Cells(0).Text <> "Residential" Then
                                e.Row.Cells(i).Activation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
                                e.Row.Cells(i).Appearance.FontData.Italic = Infragistics.Win.DefaultableBoolean.True
                            Else
                                e.Row.Cells(i).Activation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
                            End If
                        Case 39, 40, 41, 42
                            If e.Row.Cells(0).Text <> "NonResidential" Then
                                e.Row.Cells(i).Activation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
                                e.Row.Cells(i).Appearance.FontData.Italic = Infragistics.Win.DefaultableBoolean.True
                            Else
                                e.Row.Cells(i).Activation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
                            End If
                        Case 64, 65, 68, 70, 73, 75, 78, 80, 83, 85, 88, 90, 93, 95, 97, 103, 104, 106, 107, 110, 111, 112, 114, 115, 116, 117, 121, 122, 123, 125, 128, 133, 138, 143, 148, 153, 158, 163, 168, 173, 178, 183
                            ' All four tests must match to lock the group: cell 64 "$1.00", 65
                            ' "1", 124 "0 %" or "0.0 %", and 125 the no-damage sentence. One
                            ' differing value, such as 65 reading "2", leaves the whole group
                            ' editable. Because this is a text comparison, an amount displayed as
                            ' "$1" does not match.
                            If e.Row.Cells(64).Text = "$1.00" And e.Row.Cells(65).Text = "1" And (e.Row.Cells(124).Text = "0 %" Or e.Row.Cells(124).Text = "0.0 %") And e.Row.Cells(125).Text = "No physical damage for this structure." Then
                                e.Row.Cells(i).Activation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
                                e.Row.Cells(i).Appearance.FontData.Italic = Infragistics.Win.DefaultableBoolean.True
                            Else
                                e.Row.Cells(i).Activation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
                            End If
                        Case 124
                            ' Column 124 opens only when 123 is "Other" and none of 64, 65 or 125
                            ' holds the value that would lock the group above.
                            If e.Row.Cells(123).Text = "Other" And (e.Row.Cells(64).Text <> "$1.00" And e.Row.Cells(65).Text <> "1" And (e.Row.Cells(124).Text <> "0 %" Or e.Row.Cells(124).Text <> "0.0 %") And e.Row.Cells(125).Text <> "No physical damage for this structure.") Then
                                e.Row.Cells(i).Activation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
                            Else
                                e.Row.Cells(i).Activation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
                                e.Row.Cells(i).Appearance.FontData.Italic = Infragistics.Win.DefaultableBoolean.True
                            End If
                        Case Else
                            e.Row.Cells(i).Activation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
                            e.Row.Cells(i).Appearance.FontData.Italic = Infragistics.Win.DefaultableBoolean.True
                    End Select
                    ' Drops any value list on these columns for this row. The columns not rebuilt
                    ' in the next Select are left with no list.
                    Select Case e.Row.Cells(i).Column.Index
                        Case 14, 16, 18, 19, 20, 25, 27, 32, 33, 34, 35, 36, 37, 38, 39, 40, 41, 42, 57, 59, 61
                            e.Row.Cells(e.Row.Cells(i).Column.Index).ValueList = Nothing
                    End Select
                    ' Dropdowns are rebuilt per row because the county and structure-use options
                    ' depend on other values in the same row.
                    Select Case e.Row.Cells(i).Column.Index

                        Case 20  'county drop down
                            e.Row.Cells(20).ValueList = Nothing
                            ' countyValueList is a form field that gets a new list each time. Each
                            ' row's cell keeps its own list while the field points only to the
                            ' latest one.
                            countyValueList = New ValueList
                            Dim countyCollection As New BELMETEC.CALMEVIO.BELMETEC.CountyCollection
                            ' The state name sits in column 16 (20 - 4 = 16). getStateID turns
                            ' that text into an ID, and the counties for that ID fill the list,
                            ' with CountyID as the stored value and the county name as the display
                            ' text.
                            Dim state_Name As Integer = e.Row.Cells(i).Column.Index - 4
                            Dim stateID As Integer = getStateID(e.Row.Cells(state_Name).Text)
                            Dim countyCt As Integer = 0
                            Dim county As Object
                            countyCollection = BELMETEC.CALMEVIO.BELMETEC.County.getCountyByStateID(stateID)
                            ' The loop variable is unused. countyCt indexes item() in step with
                            ' the enumeration, so the list gets one entry per county in the
                            ' collection.
                            For Each county In countyCollection
                                countyValueList.ValueListItems.Add(countyCollection.item(countyCt).CountyID, countyCollection.item(countyCt).County)
                                countyCt = countyCt + 1
                            Next
                            e.Row.Cells(20).ValueList = countyValueList
                            ' Here the style is set on this cell only, while the cases for 30 and
                            ' 40 set it on the whole column of band 0, so it applies to every row.
                            e.Row.Cells(20).Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList
                        Case 30
                            'county drop down
                            e.Row.Cells(30).ValueList = Nothing
                            countyValueList = New ValueList
                            Dim countyCollection As New BELMETEC.CALMEVIO.BELMETEC.CountyCollection
                            ' For this county column the state name comes from column 27 (30 - 3 =
                            ' 27).
                            Dim state_Name As Integer = e.Row.Cells(i).Column.Index - 3
                            Dim stateID As Integer = getStateID(e.Row.Cells(state_Name).Text)
                            Dim countyCt As Integer = 0
                            Dim county As Object
                            countyCollection = BELMETEC.CALMEVIO.BELMETEC.County.getCountyByStateID(stateID)
                            For Each county In countyCollection
                                countyValueList.ValueListItems.Add(countyCollection.item(countyCt).CountyID, countyCollection.item(countyCt).County)
                                countyCt = countyCt + 1
                            Next
                            e.Row.Cells(30).ValueList = countyValueList
                            ugRecords.DisplayLayout.Bands(0).Columns(30).Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList
                        Case 40
                            'structure use drop down
                            e.Row.Cells(40).ValueList = Nothing
                            structureUseNumStoriesValueList = New ValueList
                            Dim structureUseNumStoriesCollection As New BELMETEC.CALMEVIO.BELMETEC.StructureUseCollection
                            ' Column 39 holds the stories text. The structure uses returned for
                            ' that stories ID fill the list for column 40, keyed by StructureUseID
                            ' with StructureUseType shown.
                            Dim numStories_Name As Integer = e.Row.Cells(i).Column.Index - 1
                            Dim storiesID As Integer = getStoriesID(e.Row.Cells(numStories_Name).Text)
                            Dim structureUseNumStoriesCt As Integer = 0
                            Dim structureUseNumStories As Object
                            structureUseNumStoriesCollection = BELMETEC.CALMEVIO.BELMETEC.StructureUse.getStructureUse(storiesID)
                            For Each structureUseNumStories In structureUseNumStoriesCollection
                                structureUseNumStoriesValueList.ValueListItems.Add(structureUseNumStoriesCollection.item(structureUseNumStoriesCt).StructureUseID, structureUseNumStoriesCollection.item(structureUseNumStoriesCt).StructureUseType)
                                structureUseNumStoriesCt = structureUseNumStoriesCt + 1
                            Next
                            e.Row.Cells(40).ValueList = structureUseNumStoriesValueList
                            ugRecords.DisplayLayout.Bands(0).Columns(40).Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList
                    End Select
                Catch ex As Exception
                End Try
                ' Any exception in the steps above is swallowed. A failed lookup can therefore
                ' leave a cell with its value list cleared and not replaced, but i still advances.
                i = i + 1
            Else
                'no assessment so we can only edit a few fields these parcels might not show up in the grid but we have it written anyway
                Select Case e.Row.Cells(i).Column.Index
                    ' Without an assessment only columns 1-31, 43 and 56-61 open. There is no Try
                    ' here, so an exception in the lookups below reaches the grid event.
                    Case 1 To 31, 43, 56 To 61
                        e.Row.Cells(i).Activation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
                    Case Else
                        e.Row.Cells(i).Activation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
                        e.Row.Cells(i).Appearance.FontData.Italic = Infragistics.Win.DefaultableBoolean.True
                End Select

                ' Only the two county lists are rebuilt for rows without an assessment, and column
                ' 40 gets no list in this branch.
                Select Case e.Row.Cells(i).Column.Index

                    Case 20  'county drop down
                        e.Row.Cells(20).ValueList = Nothing
                        countyValueList = New ValueList
                        Dim countyCollection As New BELMETEC.CALMEVIO.BELMETEC.CountyCollection
                        Dim state_Name As Integer = e.Row.Cells(i).Column.Index - 4
                        Dim stateID As Integer = getStateID(e.Row.Cells(state_Name).Text)
                        Dim countyCt As Integer = 0
                        Dim county As Object
                        countyCollection = BELMETEC.CALMEVIO.BELMETEC.County.getCountyByStateID(stateID)
                        For Each county In countyCollection
                            countyValueList.ValueListItems.Add(countyCollection.item(countyCt).CountyID, countyCollection.item(countyCt).County)
                            countyCt = countyCt + 1
                        Next
                        e.Row.Cells(20).ValueList = countyValueList
                        e.Row.Cells(20).Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList
                    Case 30
                        'county drop down
                        e.Row.Cells(30).ValueList = Nothing
                        countyValueList = New ValueList
                        Dim countyCollection As New BELMETEC.CALMEVIO.BELMETEC.CountyCollection
                        Dim state_Name As Integer = e.Row.Cells(i).Column.Index - 3
                        Dim stateID As Integer = getStateID(e.Row.Cells(state_Name).Text)
                        Dim countyCt As Integer = 0
                        Dim county As Object
                        countyCollection = BELMETEC.CALMEVIO.BELMETEC.County.getCountyByStateID(stateID)
                        For Each county In countyCollection
                            countyValueList.ValueListItems.Add(countyCollection.item(countyCt).CountyID, countyCollection.item(countyCt).County)
                            countyCt = countyCt + 1
                        Next
                        e.Row.Cells(30).ValueList = countyValueList
                        ugRecords.DisplayLayout.Bands(0).Columns(30).Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList
                End Select

                i = i + 1

            End If

        Next

    End Sub

    ''' <summary>
    ''' Returns whatever State.getState_Name gives for the name. InitializeRow uses that value as
    ''' the key for County.getCountyByStateID.
    ''' </summary>
    Private Function getStateID(ByVal stateName As String) As Integer
        Dim state_ID As Integer
        'set state id dropdown to match current state name
        state_ID = BELMETEC.CALMEVIO.BELMETEC.State.getState_Name(stateName)
        getStateID = state_ID

    End Function
    ''' <summary>
    ''' Works the same way for the stories text, and the result feeds StructureUse.getStructureUse.
    ''' </summary>
    Private Function getStoriesID(ByVal stories As String) As Integer
        Dim stories_ID As Integer
        'set stories id to match current number of stories
        stories_ID = BELMETEC.CALMEVIO.BELMETEC.StoriesDB.getStories_Name(stories)
        getStoriesID = stories_ID

    End Function

    'change file name if it exists
    Private Function CheckFileName(ByVal theFileName As String) As String
        Dim OK As Boolean = False
        Dim x As Integer
        ' Existence is checked in the desktop folder, but the function returns only the bare file
        ' name with its suffix and extension, not the full path.
        Dim temp As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        Dim theFolder As String
        temp = temp + "\" + theFileName

        x = 1
        theFolder = ""

        ' Tries name.xls first, then name_2.xls, name_3.xls and so on. x = 1 stands for the
        ' unsuffixed name, so "_1" is never produced. For example, if report.xls and report_2.xls
        ' exist, x goes 1, 2, 3 and "report_3.xls" is returned. The loop ends only when a free
        ' name is found.
        Do   'check to see if file currently exists

            If x = 1 Then
                If System.IO.File.Exists(temp + ".xls") = True Then
                    x = x + 1
                Else
                    theFileName = theFileName + ".xls"
                    OK = True
                End If
            Else
                If System.IO.File.Exists(temp & "_" & x & ".xls") = True Then
                    x = x + 1
                Else
                    theFileName = theFileName + "_" + CStr(x) + ".xls"
                    OK = True
                End If

            End If
        Loop Until OK
        CheckFileName = theFileName
    End Function

    Private Sub ugRecords_ClickCell(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.ClickCellEventArgs) Handles ugRecords.ClickCell
        ' Empty text in column 201 selects the "no assessment" message for locked cells below.
        Dim assessmentID As String = e.Cell.Row.Cells(201).Text.ToString 'this is OBJECTID, assessment is not null if OBJECTID is not null

        Select Case e.Cell.Column.Index
            ' Columns 16, 20, 27 and 30 are highlighted without checking Activation. The
            ' previously stored cell's active colour becomes DodgerBlue and the clicked cell's
            ' becomes LightYellow. Its position is then stored for the next click and for Leave.
            Case 16, 20, 27, 30
                ugRecords.Rows(lastRow).Cells(lastColumn).ActiveAppearance.BackColor = Color.DodgerBlue
                e.Cell.Row.Cells(e.Cell.Column.Index).ActiveAppearance.BackColor = Color.LightYellow
                lastRow = e.Cell.Row.Index
                lastColumn = e.Cell.Column.Index

            Case Else
                ' Locked cells (NoEdit or Disabled) only show a message and do not update lastRow
                ' or lastColumn. Leave then still refers to the last editable or dropdown cell
                ' that was clicked.
                Select Case e.Cell.Row.Cells(e.Cell.Column.Index).Activation
                    Case Infragistics.Win.UltraWinGrid.Activation.NoEdit, Infragistics.Win.UltraWinGrid.Activation.Disabled
                        If assessmentID = "" Then
                            MsgBox("You have selected a value to edit for a property that has no assessment. You must create the assessment before trying to edit here.")
                        Else
                            MsgBox("You can not edit this value from this form. To edit you must be inside the actual assessment.")
                        End If

                    Case Else
                        Select Case e.Cell.Column.Index
                            ' Both branches highlight the clicked cell in LightYellow and store
                            ' its position for Leave.
                            Case 14, 16, 20, 25, 27, 30
                                e.Cell.Row.Cells(e.Cell.Column.Index).ActiveAppearance.BackColor = Color.LightYellow
                                lastRow = e.Cell.Row.Index
                                lastColumn = e.Cell.Column.Index
                            Case Else
                                e.Cell.Row.Cells(e.Cell.Column.Index).ActiveAppearance.BackColor = Color.LightYellow
                                lastRow = e.Cell.Row.Index
                                lastColumn = e.Cell.Column.Index

                        End Select
                End Select
        End Select


    End Sub

    Private Sub ugRecords_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugRecords.Leave

        'this is screwing up when we click on the datepicker in the grid, because the datepicker has no activation property and it reverts back, if it gets caught in here
        ' Leave carries no cell: the cell is the one ClickCell last stored.
        If lastRow >= ugRecords.Rows.Count Then Exit Sub
        ' A locked stored cell gets a warning like ClickCell's. Otherwise its active colour, set
        ' to LightYellow on click, goes back to the default control colour.
        Select Case ugRecords.Rows(lastRow).Cells(lastColumn).Activation

            Case Infragistics.Win.UltraWinGrid.Activation.NoEdit, Infragistics.Win.UltraWinGrid.Activation.Disabled
                MsgBox("You can not edit this vlaue from this form. To edit you must be inside the actual assessment.")
            Case Else
                ugRecords.Rows(lastRow).Cells(lastColumn).ActiveAppearance.BackColor = Control.DefaultBackColor
        End Select

    End Sub


End Class
