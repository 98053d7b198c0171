' Fills the bulk editor grid with assessment records, optionally narrowed by the form's filter
' controls, then sets up how each column edits and displays. Records come from
' Utilities.getAllBulkEditorRecords into a fresh DataTable, which gets an extra numeric column for
' percent-damaged range tests. When filtering, a RowFilter expression is built from the combo
' boxes and search text. The table is then bound to ugRecords. The grid's columns exist only after
' binding, so dropdown lists, masks, hidden columns, read-only columns and captions are all
' applied afterwards. The label finally shows how many rows the grid holds.
Imports BELMETEC.CALMEVIO.BELMETEC

Partial Public Class frmNewBulkEditor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filter False shows every record. Each call builds a new table, so a filter from an earlier
    ''' call never carries over, and clearing the controls then calling with True also shows
    ''' everything.
    ''' </summary>
    Public Sub loadGrid(ByVal Filter As Boolean)
        Try
            Dim allAssessments As New DataTable
            allAssessments = Utilities.getAllBulkEditorRecords()
            ' PercentDamaged arrives as text with a " %" or "%" suffix, which a numeric range test cannot
            ' compare. This added Double column holds the parsed value for filtering only, and it
            ' is hidden further down.
            allAssessments.Columns.Add("PercentDamagedFilter", GetType(Double))

            For Each dr As DataRow In allAssessments.Rows
                ' Only "%" is removed, so "45 %" becomes "45 ", and IsNumeric and CDbl both accept
                ' the trailing space and give 45. Text that is not numeric, including an empty
                ' cell, leaves DBNull in the filter column, so such rows have no number for the
                ' range tests.
                If IsNumeric(dr.Item("PercentDamaged").ToString.Replace("%", "")) Then
                    dr.Item("PercentDamagedFilter") = CDbl(dr.Item("PercentDamaged").ToString.Replace("%", ""))
                Else
                    dr.Item("PercentDamagedFilter") = System.DBNull.Value
                End If
            Next
            ' Each condition is appended with a trailing " and " so conditions can be joined in
            ' any combination. The final " and " is cut off before the filter is applied.
            If Filter = True Then
                Dim FilterString As String = ""

                ' Index 0 counts as "no choice", so only a later item adds a structure-type
                ' condition, compared against the item's DataValue rather than its text.
                If cbStructureType.SelectedIndex > 0 Then
                    FilterString += "StructureType = '" & cbStructureType.SelectedItem.DataValue & "' and "
                End If

                ' The date's text form is placed inside quotes. It is left to the DataView
                ' expression parser to read it against the DateOfAssessment column.
                If cbAssessmentDate.Value IsNot Nothing Then
                    FilterString += "DateOfAssessment = '" & cbAssessmentDate.Value & "' and "
                End If

                ' The three min/max blocks exclude one another, and -1 means nothing is picked.
                ' Display text such as "10 %" and "50 %" gives "(PercentDamagedFilter >= 10 and
                ' PercentDamagedFilter <= 50) and ". Both bounds are inclusive.
                If cbMinDamaged.SelectedIndex > -1 And cbMaxDamaged.SelectedIndex > -1 Then
                    FilterString += "(PercentDamagedFilter >= " & CDbl(cbMinDamaged.SelectedItem.DisplayText.Replace(" %", "")) & " and "
                    FilterString += "PercentDamagedFilter <= " & CDbl(cbMaxDamaged.SelectedItem.DisplayText.Replace(" %", "")) & ") and "
                End If

                ' Only a minimum is picked, so rows at or above it are kept.
                If cbMinDamaged.SelectedIndex > -1 And cbMaxDamaged.SelectedIndex = -1 Then
                    FilterString += "PercentDamagedFilter >= " & CDbl(cbMinDamaged.SelectedItem.DisplayText.Replace(" %", "")) & " and "
                End If

                ' Only a maximum is picked, so rows at or below it are kept.
                If cbMinDamaged.SelectedIndex = -1 And cbMaxDamaged.SelectedIndex > -1 Then
                    FilterString += "PercentDamagedFilter <= " & CDbl(cbMaxDamaged.SelectedItem.DisplayText.Replace(" %", "")) & " and "
                End If


                ' A search needs both a field other than the first list item and text that is not
                ' blank after trimming. Otherwise the search box is ignored.
                If cbSearchItems.SelectedIndex > 0 And Len(Trim(tbSearchCriteria.Text)) > 0 Then
                    ' Doubling apostrophes keeps a quote in the search text from ending the string
                    ' literal in the filter expression, and bracketing *, %, [ and ] makes Like
                    ' match them as plain characters.
                    Dim SearchText As String = System.Text.RegularExpressions.Regex.Replace(tbSearchCriteria.Text.Replace("'", "''"), "[\[\]*%]", "[$0]")
                    ' Matching is on the item's exact display text, including the double space in
                    ' the community ID entry. Text that matches no case adds no condition.
                    Select Case cbSearchItems.SelectedItem.DisplayText
                        Case "County"
                            ' Wrapping the text in % on both sides makes Like match it anywhere in
                            ' the value. For example, "ville" matches "Knoxville".
                            FilterString += "County Like '%" & SearchText & "%' and "
                        Case "City"
                            FilterString += "City Like '%" & SearchText & "%' and "
                        Case "Zip Code"
                            FilterString += "Zip Like '%" & SearchText & "%' and "
                        Case "NFIP Community Name"
                            FilterString += "CommunityName Like '%" & SearchText & "%' and "
                        Case "NFIP Community  ID"
                            FilterString += "CommunityID Like '%" & SearchText & "%' and "
                        Case "Owner's Name"
                            ' A row matches when either the first or the last name contains the
                            ' text.
                            FilterString += "(FirstName Like '%" & SearchText & "%' or LastName Like '%" & SearchText & "%') and "
                        Case "Building Address"
                            ' One address search matches if any of six columns contains the text.
                            ' The group is parenthesised so the ORs do not escape the surrounding
                            ' ANDs.
                            FilterString += " (StructureBuildingNumber LIKE '%" & SearchText & "%'"
                            FilterString += " OR StructuresStreetName LIKE '%" & SearchText & "%'"
                            FilterString += " OR StreetSuffix LIKE '%" & SearchText & "%'"
                            FilterString += " OR City LIKE '%" & SearchText & "%'"
                            FilterString += " OR StateAbb LIKE '%" & SearchText & "%'"
                            FilterString += " OR Zip LIKE '%" & SearchText & "%') and "
                        Case "FIRM Panel"
                            FilterString += "FirmPanelNumber Like '%" & SearchText & "%' and "
                    End Select
                End If

                ' An empty string means no control was set, and RowFilter is left untouched.
                ' Otherwise the last five characters, " and ", are removed. For example, "City
                ' Like '%X%' and " becomes "City Like '%X%'".
                If Len(Trim(FilterString)) > 0 Then
                    FilterString = Mid(FilterString, 1, FilterString.Length - 5)
                    ' The filter goes on the table's DefaultView. Binding a DataTable shows rows
                    ' through that view, so the grid shows only matching rows.
                    allAssessments.DefaultView.RowFilter = FilterString
                End If
            End If

            ' This is set before binding so the grid allows edits to DepreciationPercentage.
            allAssessments.Columns("DepreciationPercentage").ReadOnly = False

            ' Binding creates the columns of band 0 from the table's column names. Every
            ' Columns("...") lookup below depends on this running first.
            ugRecords.DataSource = allAssessments
            ugRecords.DataBind()

            'Add a dropdown for Street Suffix's
            Dim StreetSuffixValueList As New Infragistics.Win.ValueList

            Dim SSAllSS As New StreetSuffixCollection
            SSAllSS = StreetSuffix.getStreetSuffixes()

            Dim SSss As StreetSuffix
            For Each SSss In SSAllSS
                ' Each item stores the ID as its data value and shows the suffix text. The
                ' StreetSuffix cells are therefore expected to hold IDs that match StreetSuffixID.
                StreetSuffixValueList.ValueListItems.Add(SSss.StreetSuffixID, SSss.StreetSuffix)
            Next

            ugRecords.DisplayLayout.Bands(0).Columns("StreetSuffix").ValueList = StreetSuffixValueList
            ' With DropDownList the user can only pick a listed suffix and cannot type free text.
            ugRecords.DisplayLayout.Bands(0).Columns("StreetSuffix").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList

            ''Add a dropdown for Counties
            Dim CountiesValueList As New Infragistics.Win.ValueList

            Dim stateTablesTNCounties As New BELMETEC.CALMEVIO.BELMETEC.CountyCollection
            stateTablesTNCounties = BELMETEC.CALMEVIO.BELMETEC.County.getAllCounties()

            Dim CountyTable As BELMETEC.CALMEVIO.BELMETEC.County
            For Each CountyTable In stateTablesTNCounties
                ' County cells map CountyID values to county names, the same way as the suffix
                ' list.
                CountiesValueList.ValueListItems.Add(CountyTable.CountyID, CountyTable.County)
            Next

            ugRecords.DisplayLayout.Bands(0).Columns("County").ValueList = CountiesValueList
            ugRecords.DisplayLayout.Bands(0).Columns("County").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList

            ''Add a dropdown for States
            Dim StatesValueList As New Infragistics.Win.ValueList

            Dim stateTables As New BELMETEC.CALMEVIO.BELMETEC.StateCollection
            stateTables = BELMETEC.CALMEVIO.BELMETEC.State.getStates()

            Dim StateTable As BELMETEC.CALMEVIO.BELMETEC.State
            For Each StateTable In stateTables
                ' The state list shows the abbreviation for each StateID stored in the cell.
                StatesValueList.ValueListItems.Add(StateTable.StateID, StateTable.StateAbb)
            Next

            ugRecords.DisplayLayout.Bands(0).Columns("StateAbb").ValueList = StatesValueList
            ugRecords.DisplayLayout.Bands(0).Columns("StateAbb").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList

            'Set DropDown Calendar for InspectionDate
            ugRecords.DisplayLayout.Bands(0).Columns("DateOfAssessment").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownCalendar
            ' Both date columns get a calendar dropdown for editing.
            ugRecords.DisplayLayout.Bands(0).Columns("FirmPanelDate").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownCalendar

            ugRecords.DisplayLayout.Bands(0).Columns("FloorElevation").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.MaskedEdit
            ugRecords.DisplayLayout.Bands(0).Columns("Latitude").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.MaskedEdit
            ' Each # is one digit position. Latitude takes up to two whole digits and five
            ' decimals.
            ugRecords.DisplayLayout.Bands(0).Columns("Latitude").MaskInput = "##.#####"
            ugRecords.DisplayLayout.Bands(0).Columns("Longitude").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.MaskedEdit
            ' The minus sign is a literal in the mask, so the user types only digits.
            ' IncludeLiterals makes the sign visible in display.
            ugRecords.DisplayLayout.Bands(0).Columns("Longitude").MaskInput = "-##.#####"
            ugRecords.DisplayLayout.Bands(0).Columns("Longitude").MaskDisplayMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeLiterals

            ugRecords.DisplayLayout.Bands(0).Columns("BaseFloodElevation").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.MaskedEdit
            ugRecords.DisplayLayout.Bands(0).Columns("LocalMultiplier").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.MaskedEdit
            ugRecords.DisplayLayout.Bands(0).Columns("BaseCostPerSqFt").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DoubleWithSpinButtons
            ugRecords.DisplayLayout.Bands(0).Columns("DepreciationPercentage").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.MaskedEdit
            ' The percent sign is a literal shown with up to three whole digits and one decimal.
            ugRecords.DisplayLayout.Bands(0).Columns("DepreciationPercentage").MaskInput = "###.#%"
            ugRecords.DisplayLayout.Bands(0).Columns("DepreciationPercentage").MaskDisplayMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeLiterals

            ugRecords.DisplayLayout.Bands(0).Columns("AppraisalValue").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DoubleWithSpinButtons
            ugRecords.DisplayLayout.Bands(0).Columns("TaxValue").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DoubleWithSpinButtons
            ugRecords.DisplayLayout.Bands(0).Columns("ContractorValue").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DoubleWithSpinButtons
            ugRecords.DisplayLayout.Bands(0).Columns("RepairRecontstruction").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.MaskedEdit
            ' This uses the same percentage mask as DepreciationPercentage.
            ugRecords.DisplayLayout.Bands(0).Columns("RepairRecontstruction").MaskInput = "###.#%"
            ugRecords.DisplayLayout.Bands(0).Columns("RepairRecontstruction").MaskDisplayMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeLiterals

            ugRecords.DisplayLayout.Bands(0).Columns("TaxAssessment").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DoubleWithSpinButtons
            ugRecords.DisplayLayout.Bands(0).Columns("FactorAdjustment").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.MaskedEdit
            ugRecords.DisplayLayout.Bands(0).Columns("ComputedValue").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DoubleWithSpinButtons
            ugRecords.DisplayLayout.Bands(0).Columns("ComputedDamage").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DoubleWithSpinButtons
            ugRecords.DisplayLayout.Bands(0).Columns("BaseCostPerSqFt").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DoubleWithSpinButtons

            ' The phone mask supplies the brackets, space and dash, and display mode keeps them
            ' visible.
            ugRecords.DisplayLayout.Bands(0).Columns("InspectorPhone").MaskInput = "(###) ###-####"
            ugRecords.DisplayLayout.Bands(0).Columns("InspectorPhone").MaskDisplayMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeLiterals

            'Format the Damaged Columns to show as Percent
            Dim Damageds As New DataTable
            ' This table is read only for its column names. Every name except AssessmentID is
            ' treated as a damage column in the grid.
            Damageds = Utilities.getAllDamagedItems()
            For Each dc As DataColumn In Damageds.Columns
                If dc.ColumnName <> "AssessmentID" Then
                    ' A damage column missing from band 0 throws here. The empty Catch lets the
                    ' loop go on styling the rest.
                    Try
                        ugRecords.DisplayLayout.Bands(0).Columns(dc.ColumnName).Style = Infragistics.Win.UltraWinGrid.ColumnStyle.MaskedEdit
                        ugRecords.DisplayLayout.Bands(0).Columns(dc.ColumnName).MaskInput = "nnn.n%"
                        ' Raw data mode stores the value without the mask's literals, while
                        ' display and clipboard keep the "%" sign.
                        ugRecords.DisplayLayout.Bands(0).Columns(dc.ColumnName).MaskDataMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.Raw
                        ugRecords.DisplayLayout.Bands(0).Columns(dc.ColumnName).MaskDisplayMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeLiterals
                        ugRecords.DisplayLayout.Bands(0).Columns(dc.ColumnName).MaskClipMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeLiterals
                    Catch
                    End Try
                End If
            Next
        Catch ex As Exception
            ' Any failure above shows its message. If binding never happened there are no columns
            ' to hide or rename, so the method stops. If binding did happen, it continues with the
            ' layout below.
            MsgBox(ex.Message)
            If ugRecords.DataSource Is Nothing Then Exit Sub
        End Try

        '----------------------------------------------------------------------
        ' Hide the unnecessary columns
        '----------------------------------------------------------------------
        ugRecords.DisplayLayout.Bands(0).Columns("qryAssessments.AssessmentID").Hidden = True
        ' These lines are outside the Try, so each named column must exist in band 0 or the
        ' exception leaves the method. The qualified names come from the record source's own
        ' column names.
        ugRecords.DisplayLayout.Bands(0).Columns("qryDamageItems.AssessmentID").Hidden = True
        ugRecords.DisplayLayout.Bands(0).Columns("PropertyID").Hidden = True
        ugRecords.DisplayLayout.Bands(0).Columns("PropertyAddressID").Hidden = True
        ugRecords.DisplayLayout.Bands(0).Columns("NFIPInfoID").Hidden = True
        ugRecords.DisplayLayout.Bands(0).Columns("DepreciationID").Hidden = True
        ugRecords.DisplayLayout.Bands(0).Columns("StateID").Hidden = True
        ugRecords.DisplayLayout.Bands(0).Columns("CountyID").Hidden = True
        ugRecords.DisplayLayout.Bands(0).Columns("StreetSuffixID").Hidden = True
        ugRecords.DisplayLayout.Bands(0).Columns("CountyID").Hidden = True


        ' The helper column stays in the table so RowFilter can use it, but users never see it.
        ugRecords.DisplayLayout.Bands(0).Columns("PercentDamagedFilter").Hidden = True
        ugRecords.DisplayLayout.Bands(0).Columns("InspectorID").Hidden = True
        ugRecords.DisplayLayout.Bands(0).Columns("StoriesID").Hidden = True
        ugRecords.DisplayLayout.Bands(0).Columns("StructureUseID").Hidden = True
        ugRecords.DisplayLayout.Bands(0).Columns("TotalSquareFoot").Hidden = True
        ugRecords.DisplayLayout.Bands(0).Columns("ResidenceTypeID").Hidden = True
        ugRecords.DisplayLayout.Bands(0).Columns("FoundationID").Hidden = True
        ugRecords.DisplayLayout.Bands(0).Columns("RoofingID").Hidden = True
        ugRecords.DisplayLayout.Bands(0).Columns("SuperStructureID").Hidden = True
        ugRecords.DisplayLayout.Bands(0).Columns("HVACID").Hidden = True
        ugRecords.DisplayLayout.Bands(0).Columns("ExteriorFinishID").Hidden = True
        ugRecords.DisplayLayout.Bands(0).Columns("StoryID").Hidden = True
        ugRecords.DisplayLayout.Bands(0).Columns("SprinklerID").Hidden = True
        ugRecords.DisplayLayout.Bands(0).Columns("ConveyanceID").Hidden = True

        '----------------------------------------------------------------------
        ' Set activation for the columns that are not editable within the grid.
        '----------------------------------------------------------------------
        ugRecords.DisplayLayout.Bands(0).Columns("StructureType").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        ' These NoEdit settings must come before the loop below, which colours only the columns
        ' that are still editable.
        ugRecords.DisplayLayout.Bands(0).Columns("ComputedDamage").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        ugRecords.DisplayLayout.Bands(0).Columns("PercentDamaged").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        ugRecords.DisplayLayout.Bands(0).Columns("TaxValue").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        ugRecords.DisplayLayout.Bands(0).Columns("RepairRecontstruction").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        ugRecords.DisplayLayout.Bands(0).Columns("CostDetermination").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        ugRecords.DisplayLayout.Bands(0).Columns("ValueDetermination").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        ugRecords.DisplayLayout.Bands(0).Columns("ComputedValue").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        ' Clicking a cell enters edit mode with its text selected, so typing replaces the value.
        ugRecords.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText

        ' Captions start as the column keys, so each test compares against a raw name. No new
        ' caption equals another raw name, so each column is renamed at most once. The Cornsilk
        ' background marks every column the user can edit.
        For Each col As Infragistics.Win.UltraWinGrid.UltraGridColumn In ugRecords.DisplayLayout.Bands(0).Columns
            If col.CellActivation <> Infragistics.Win.UltraWinGrid.Activation.NoEdit Then
                col.CellAppearance.BackColor = Drawing.Color.Cornsilk
            End If

            If col.Header.Caption = "YearOfConstruction" Then
                col.Header.Caption = "Year of Construction"
            End If
            If col.Header.Caption = "StructureType" Then
                col.Header.Caption = "Structure Type"
            End If
            If col.Header.Caption = "StateAbb" Then
                col.Header.Caption = "State"
            End If
            If col.Header.Caption = "ParcelNumber" Then
                col.Header.Caption = "Parcel"
            End If
            If col.Header.Caption = "LotNumber" Then
                col.Header.Caption = "Lot"
            End If
            If col.Header.Caption = "FloorElevation" Then
                col.Header.Caption = "First Floor Elevation"
            End If
            If col.Header.Caption = "CommunityID" Then
                col.Header.Caption = "Community NFIP ID"
            End If
            If col.Header.Caption = "CommunityName" Then
                col.Header.Caption = "Community Name"
            End If
            If col.Header.Caption = "DateOfAssessment" Then
                col.Header.Caption = "Inspection Date"
            End If
            If col.Header.Caption = "StructureBuildingNumber" Then
                col.Header.Caption = "Structure Building Number"
            End If
            If col.Header.Caption = "StructuresStreetName" Then
                col.Header.Caption = "Structures Street Name"
            End If
            If col.Header.Caption = "StreetSuffix" Then
                col.Header.Caption = "Street Suffix"
            End If
            If col.Header.Caption = "FirstName" Then
                col.Header.Caption = "First Name"
            End If
            If col.Header.Caption = "LastName" Then
                col.Header.Caption = "Last Name"
            End If
            If col.Header.Caption = "FirmPanelNumber" Then
                col.Header.Caption = "FIRM Panel Number"
            End If
            If col.Header.Caption = "FirmPanelDate" Then
                col.Header.Caption = "FIRM Panel Date"
            End If

            If col.Header.Caption = "BaseFloodElevation" Then
                col.Header.Caption = "Base Flood Elevation"
            End If
            If col.Header.Caption = "InspectorName" Then
                col.Header.Caption = "Inspector Name"
            End If
            If col.Header.Caption = "InspectorPhone" Then
                col.Header.Caption = "Inspector Phone"
            End If
            If col.Header.Caption = "LocalMultiplier" Then
                ' The displayed caption is not a spaced copy of the key, so a search by caption
                ' will not find LocalMultiplier.
                col.Header.Caption = "Geographic Adjustment"
            End If
            If col.Header.Caption = "BaseCostPerSqFt" Then
                col.Header.Caption = "Cost per Square Foot"
            End If
            If col.Header.Caption = "DepreciationValueID" Then
                col.Header.Caption = "Depreciation Determination"
            End If
            If col.Header.Caption = "DepreciationPercentage" Then
                col.Header.Caption = "Depreciation Percentage"
            End If

            If col.Header.Caption = "ComputedDamage" Then
                col.Header.Caption = "Total Estimated Damage"
            End If
            If col.Header.Caption = "PercentDamaged" Then
                col.Header.Caption = "Percent Damaged"
            End If

            ' These single-line Ifs rename in the same way as the blocks above.
            If col.Header.Caption = "AppraisalValue" Then col.Header.Caption = "Appraisal Value"
            If col.Header.Caption = "ContractorValue" Then col.Header.Caption = "Contractor's Estimate"
            If col.Header.Caption = "TaxValue" Then col.Header.Caption = "Adjusted Tax Value"
            If col.Header.Caption = "RepairRecontstruction" Then col.Header.Caption = "Repair Reconstruction Percentage"
            If col.Header.Caption = "CommunityValue" Then col.Header.Caption = "Community's Estimate"
            If col.Header.Caption = "FactorAdjustment" Then col.Header.Caption = "Tax Factor Adjustment"
            If col.Header.Caption = "TaxAssessment" Then col.Header.Caption = "Tax Assessment"

            If col.Header.Caption = "CostDetermination" Then
                col.Header.Caption = "Cost Determination"
            End If
            If col.Header.Caption = "ValueDetermination" Then
                col.Header.Caption = "Value Determination"
            End If
            If col.Header.Caption = "ComputedValue" Then
                col.Header.Caption = "Computed Value"
            End If
        Next

        ' Autosizing measures every row in the band, not only the visible ones, and long headers
        ' wrap instead of widening columns.
        ugRecords.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        ugRecords.DisplayLayout.Override.WrapHeaderText = Infragistics.Win.DefaultableBoolean.True

        ' The count comes from the grid's rows, which follow the RowFilter. After filtering it
        ' shows the number of matching records, not the table's total.
        lblRecordCount.Text = CStr(ugRecords.Rows.Count)
    End Sub
End Class
