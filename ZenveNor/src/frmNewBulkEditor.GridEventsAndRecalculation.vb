' Adds grid handling and cost arithmetic to the bulk editor form. When the grid lays out, each
' column is auto-sized. As each row initialises, cells are made editable, read-only or disabled
' according to the row's structure type, depreciation method, depreciation percentage and chosen
' cost and value sources. The export button writes the grid to an Excel file on the desktop. The
' private functions form a cost chain: base cost and refinement total add up to replacement cost,
' a depreciation factor turns that into cash value, and damages over cash value give the repair
' percentage.
Option Explicit On
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports BELMETEC.CALMEVIO.BELMETEC
Partial Public Class frmNewBulkEditor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Converts a construction year into a residential depreciation percentage by adding 1.14 for
    ''' each year of age. The implicit String-to-Integer conversion throws for non-numeric text. Age
    ''' is zero or negative for the current or a future year, so the result is 0. For example, 10
    ''' years gives 11.4, which rounds to 11. 89 years gives 101.46, which rounds to 101 and is
    ''' capped at 100.
    ''' </summary>
    Private Function CalculateDeprciationForRes(ByVal DateOfConstruction As String) As Double
        Dim counter As Integer = 0
        Dim Age As Integer = 0
        Dim Depreciation As Double = 0
        Dim YearBuilt As Integer
        Dim CurrentYear As Integer
        YearBuilt = DateOfConstruction
        CurrentYear = Today.Year
        Age = CurrentYear - YearBuilt
        If Age > 0 Then
            For counter = 1 To Age
                Depreciation += 1.14
            Next counter
        End If
        ' Math.Round with no mode rounds halves to the even integer, and the cap is applied after
        ' rounding.
        Depreciation = Math.Round(Depreciation)
        If Depreciation > 100 Then
            Depreciation = 100
        End If

        Return Depreciation
    End Function

    ''' <summary>
    ''' Works the same way as the residential version but adds 2.08 per year of age. For example, 10
    ''' years gives 20.8, which rounds to 21. 48 years gives 99.84, which rounds to 100. 49 years
    ''' gives 101.92, which rounds to 102 and is capped at 100.
    ''' </summary>
    Private Function CalculateDeprciationForCommercial(ByVal DateOfConstruction As String) As Double
        Dim Age As Integer = 0
        Dim Depreciation As Double = 0
        Dim YearBuilt As Integer
        Dim CurrentYear As Integer
        YearBuilt = DateOfConstruction
        CurrentYear = Today.Year
        Age = CurrentYear - YearBuilt
        If Age > 0 Then
            For counter As Integer = 1 To Age
                Depreciation += 2.08
            Next counter
        End If
        Depreciation = Math.Round(Depreciation)
        If Depreciation > 100 Then
            Depreciation = 100
        End If

        Return Depreciation
    End Function

    ''' <summary>
    ''' Runs once when the grid's layout is set up. It walks every band, including child bands, so
    ''' that each column's width fits its content.
    ''' </summary>
    Private Sub ugRecords_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugRecords.InitializeLayout
        ' For each band and each column in the band...
        Dim band As Infragistics.Win.UltraWinGrid.UltraGridBand
        Dim column As Infragistics.Win.UltraWinGrid.UltraGridColumn
        For Each band In e.Layout.Bands
            For Each column In band.Columns

                ' Set the column to auto-resize
                column.PerformAutoResize()
            Next
        Next
    End Sub

    ''' <summary>
    ''' Called for each grid row as it is created or refreshed. It reads the row's own cell values
    ''' and sets the Activation of dependent cells, so a row's editability always follows its
    ''' current choices. The work is done only when the first cell has text; rows with an empty
    ''' first cell are left untouched.
    ''' </summary>
    Private Sub ugRecords_InitializeRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles ugRecords.InitializeRow

        ' index walks the row's cells in step with the For Each loop. Each pass looks at the
        ' column at that position, so every column gets one chance to match a case.
        Dim index As Integer = 0
        Dim cell As Infragistics.Win.UltraWinGrid.UltraGridCell

        Dim mvlVals As Infragistics.Win.ValueList
        Dim mvlValsRef As Infragistics.Win.ValueList
        Dim PropName As String
        ' The first cell's text acts as the gate: an empty string skips every cell of the row.
        PropName = e.Row.Cells(0).Text

        For Each cell In e.Row.Cells
            If PropName.Length > 0 Then

                ' Any exception inside a case abandons the rest of that case for this cell only;
                ' index still advances and the loop moves on to the next cell.
                Try
                    ' The column's string form is compared with column key names, so a case runs
                    ' only when the loop reaches that column.
                    Select Case e.Row.Cells(index).Column.ToString

                        Case "StructureType"
                            If e.Row.Cells("StructureType").Text = "Residential" Then
                                ' Each component column sits in its own Try, because some grids
                                ' lack some of these columns. A missing column is then skipped
                                ' without stopping the remaining assignments.
                                Try
                                    e.Row.Cells("Appliances").Activation = Activation.AllowEdit
                                Catch ex As Exception
                                End Try
                                Try
                                    e.Row.Cells("Cabinets and Countertops").Activation = Activation.AllowEdit
                                Catch ex As Exception
                                End Try
                                Try
                                    e.Row.Cells("Doors and Windows").Activation = Activation.AllowEdit
                                Catch ex As Exception
                                End Try
                                Try
                                    e.Row.Cells("Exterior Finish").Activation = Activation.AllowEdit
                                Catch ex As Exception
                                End Try
                                Try
                                    e.Row.Cells("Floor Finish").Activation = Activation.AllowEdit
                                Catch ex As Exception
                                End Try

                                'BELMETEC 3 Piers, BELMETEC 2 Forms
                                If e.Row.Cells("ResidenceTypeID").Value = 3 Then
                                    Try
                                        e.Row.Cells("Skirting / Forms Piers").Activation = Activation.AllowEdit
                                    Catch ex As Exception
                                    End Try
                                    Try
                                        e.Row.Cells("Foundation").Activation = Activation.NoEdit
                                    Catch ex As Exception
                                    End Try
                                Else
                                    Try
                                        e.Row.Cells("Skirting / Forms Piers").Activation = Activation.NoEdit
                                    Catch ex As Exception
                                    End Try
                                    Try
                                        e.Row.Cells("Foundation").Activation = Activation.AllowEdit
                                    Catch ex As Exception
                                    End Try
                                End If

                                Try
                                    e.Row.Cells("Interior Finish").Activation = Activation.AllowEdit
                                Catch ex As Exception
                                End Try
                                Try
                                    e.Row.Cells("Interiors").Activation = Activation.NoEdit
                                Catch ex As Exception
                                End Try

                            Else
                                ' Any structure type other than Residential locks the residential
                                ' component columns and opens Interiors instead.
                                Try
                                    e.Row.Cells("Appliances").Activation = Activation.NoEdit
                                Catch ex As Exception
                                End Try
                                Try
                                    e.Row.Cells("Cabinets and Countertops").Activation = Activation.NoEdit
                                Catch ex As Exception
                                End Try
                                Try
                                    e.Row.Cells("Doors and Windows").Activation = Activation.NoEdit
                                Catch ex As Exception
                                End Try
                                Try
                                    e.Row.Cells("Exterior Finish").Activation = Activation.NoEdit
                                Catch ex As Exception
                                End Try
                                Try
                                    e.Row.Cells("Floor Finish").Activation = Activation.NoEdit
                                Catch ex As Exception
                                End Try
                                Try
                                    e.Row.Cells("Interior Finish").Activation = Activation.NoEdit
                                Catch ex As Exception
                                End Try
                                Try
                                    e.Row.Cells("Interiors").Activation = Activation.AllowEdit
                                Catch ex As Exception
                                End Try
                            End If

                        Case "DepreciationValueID"
                            ' Methods 1 and 2 belong to the age-based list and every other value
                            ' gets the condition scale 3 to 9. A fresh ValueList is built per row,
                            ' because the offered choices depend on the row's current value.
                            If e.Row.Cells("DepreciationValueID").Value = "1" Or e.Row.Cells("DepreciationValueID").Value = "2" Then
                                mvlVals = New Infragistics.Win.ValueList
                                mvlVals.ValueListItems.Add("0", "Select One...")
                                mvlVals.ValueListItems.Add("1", "Based on age of structure")
                                mvlVals.ValueListItems.Add("2", "Other")
                                e.Row.Cells("DepreciationValueID").ValueList = mvlVals
                                e.Row.Cells("DepreciationValueID").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList
                                ' Only the "Other" entry (2 here, 9 in the condition list) lets
                                ' the user type an explanation and a percentage. Other entries
                                ' keep Explanation read-only in italics and disable the
                                ' percentage.
                                If e.Row.Cells("DepreciationValueID").Value <> "2" Then
                                    e.Row.Cells("Explanation").Activation = Activation.NoEdit
                                    e.Row.Cells("DepreciationPercentage").Activation = Activation.Disabled
                                    e.Row.Cells("Explanation").Appearance.FontData.Italic = Infragistics.Win.DefaultableBoolean.True
                                Else
                                    e.Row.Cells("Explanation").Activation = Activation.AllowEdit
                                    e.Row.Cells("DepreciationPercentage").Activation = Activation.AllowEdit
                                    e.Row.Cells("Explanation").Appearance.FontData.Italic = Infragistics.Win.DefaultableBoolean.Default
                                End If

                            Else
                                ' This list also receives values 0 and anything outside 1 and 2,
                                ' so a row with no method yet shows the condition scale.
                                mvlValsRef = New Infragistics.Win.ValueList
                                mvlValsRef.ValueListItems.Add("0", "Select One...")
                                mvlValsRef.ValueListItems.Add("3", "1-Very Poor Condition")
                                mvlValsRef.ValueListItems.Add("4", "2- Requires Extensive Repairs")
                                mvlValsRef.ValueListItems.Add("5", "3- Requires Some Repairs")
                                mvlValsRef.ValueListItems.Add("6", "4- Average Condition")
                                mvlValsRef.ValueListItems.Add("7", "5- Above Average Condition")
                                mvlValsRef.ValueListItems.Add("8", "6- Excellent Condition")
                                mvlValsRef.ValueListItems.Add("9", "Other")
                                e.Row.Cells("DepreciationValueID").ValueList = mvlValsRef
                                e.Row.Cells("DepreciationValueID").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList
                                If e.Row.Cells("DepreciationValueID").Value <> "9" Then
                                    e.Row.Cells("Explanation").Activation = Activation.NoEdit
                                    e.Row.Cells("DepreciationPercentage").Activation = Activation.Disabled
                                    e.Row.Cells("Explanation").Appearance.FontData.Italic = Infragistics.Win.DefaultableBoolean.True
                                Else
                                    e.Row.Cells("Explanation").Activation = Activation.AllowEdit
                                    e.Row.Cells("DepreciationPercentage").Activation = Activation.AllowEdit
                                    e.Row.Cells("Explanation").Appearance.FontData.Italic = Infragistics.Win.DefaultableBoolean.Default
                                End If
                            End If

                        Case "DepreciationPercentage"
                            ' A percentage of exactly the text "0.0" combined with an "Other"
                            ' method (2 or 9) locks the whole row's value and component cells.
                            ' These first assignments are not individually guarded, so a missing
                            ' column among them ends the case through the outer Catch.
                            If e.Row.Cells("DepreciationPercentage").Value = "0.0" And (e.Row.Cells("DepreciationValueID").Value = "2" Or e.Row.Cells("DepreciationValueID").Value = "9") Then
                                e.Row.Cells("LocalMultiplier").Activation = Activation.NoEdit
                                e.Row.Cells("BaseCostPerSqFt").Activation = Activation.NoEdit
                                e.Row.Cells("DepreciationValueID").Activation = Activation.NoEdit
                                e.Row.Cells("Explanation").Activation = Activation.NoEdit
                                e.Row.Cells("DepreciationPercentage").Activation = Activation.NoEdit
                                e.Row.Cells("ComputedDamage").Activation = Activation.NoEdit
                                e.Row.Cells("PercentDamaged").Activation = Activation.NoEdit
                                e.Row.Cells("AppraisalValue").Activation = Activation.NoEdit
                                e.Row.Cells("TaxValue").Activation = Activation.NoEdit
                                e.Row.Cells("ContractorValue").Activation = Activation.NoEdit
                                e.Row.Cells("RepairRecontstruction").Activation = Activation.NoEdit
                                e.Row.Cells("CommunityValue").Activation = Activation.NoEdit
                                e.Row.Cells("TaxAssessment").Activation = Activation.NoEdit
                                e.Row.Cells("FactorAdjustment").Activation = Activation.NoEdit
                                e.Row.Cells("CostDetermination").Activation = Activation.NoEdit
                                e.Row.Cells("ValueDetermination").Activation = Activation.NoEdit
                                e.Row.Cells("ComputedValue").Activation = Activation.NoEdit
                                ' The component columns are guarded one by one, as in the
                                ' StructureType case, because not every grid has all of them.
                                Try
                                    e.Row.Cells("Appliances").Activation = Activation.NoEdit
                                Catch ex As Exception
                                End Try
                                Try
                                    e.Row.Cells("Cabinets and Countertops").Activation = Activation.NoEdit
                                Catch ex As Exception
                                End Try
                                Try
                                    e.Row.Cells("Doors and Windows").Activation = Activation.NoEdit
                                Catch ex As Exception
                                End Try
                                Try
                                    e.Row.Cells("Electrical").Activation = Activation.NoEdit
                                Catch ex As Exception
                                End Try
                                Try
                                    e.Row.Cells("Exterior Finish").Activation = Activation.NoEdit
                                Catch ex As Exception
                                End Try
                                Try
                                    e.Row.Cells("Floor Finish").Activation = Activation.NoEdit
                                Catch ex As Exception
                                End Try
                                Try
                                    e.Row.Cells("Foundation").Activation = Activation.NoEdit
                                Catch ex As Exception
                                End Try
                                Try
                                    e.Row.Cells("HVAC").Activation = Activation.NoEdit
                                Catch ex As Exception
                                End Try
                                Try
                                    e.Row.Cells("Interior Finish").Activation = Activation.NoEdit
                                Catch ex As Exception
                                End Try
                                Try
                                    e.Row.Cells("Interiors").Activation = Activation.NoEdit
                                Catch ex As Exception
                                End Try
                                Try
                                    e.Row.Cells("Plumbing").Activation = Activation.NoEdit
                                Catch ex As Exception
                                End Try
                                Try
                                    e.Row.Cells("Roof Covering").Activation = Activation.NoEdit
                                Catch ex As Exception
                                End Try
                                Try
                                    e.Row.Cells("Skirting / Forms Piers").Activation = Activation.NoEdit
                                Catch ex As Exception
                                End Try
                                Try
                                    e.Row.Cells("Superstructure").Activation = Activation.NoEdit
                                Catch ex As Exception
                                End Try
                            End If

                        Case "CostDetermination"

                            ' Only the chosen estimate source is editable. Computed Damages
                            ' disables both manual estimates. A value matching none of the three
                            ' strings leaves both cells as they were.
                            If e.Row.Cells("CostDetermination").Value = "Computed Damages" Then
                                e.Row.Cells("ContractorValue").Activation = Activation.Disabled
                                e.Row.Cells("CommunityValue").Activation = Activation.Disabled
                            ElseIf e.Row.Cells("CostDetermination").Value = "Contractor's Estimate" Then
                                e.Row.Cells("ContractorValue").Activation = Activation.AllowEdit
                                e.Row.Cells("CommunityValue").Activation = Activation.Disabled
                            ElseIf e.Row.Cells("CostDetermination").Value = "Community's Estimate" Then
                                e.Row.Cells("ContractorValue").Activation = Activation.Disabled
                                e.Row.Cells("CommunityValue").Activation = Activation.AllowEdit
                            End If
                        Case "ValueDetermination"
                            ' Mirrors the cost choice: Professional Appraisal opens
                            ' AppraisalValue, and Adjusted Tax Assessed Value opens both the
                            ' assessment and its adjustment factor. Any other value leaves the
                            ' cells unchanged.
                            If e.Row.Cells("ValueDetermination").Value = "Computed Actual Cash Value" Then
                                e.Row.Cells("AppraisalValue").Activation = Activation.Disabled
                                e.Row.Cells("TaxAssessment").Activation = Activation.Disabled
                                e.Row.Cells("FactorAdjustment").Activation = Activation.Disabled
                            ElseIf e.Row.Cells("ValueDetermination").Value = "Adjusted Tax Assessed Value" Then
                                e.Row.Cells("AppraisalValue").Activation = Activation.Disabled
                                e.Row.Cells("TaxAssessment").Activation = Activation.AllowEdit
                                e.Row.Cells("FactorAdjustment").Activation = Activation.AllowEdit
                            ElseIf e.Row.Cells("ValueDetermination").Value = "Professional Appraisal" Then
                                e.Row.Cells("AppraisalValue").Activation = Activation.AllowEdit
                                e.Row.Cells("TaxAssessment").Activation = Activation.Disabled
                                e.Row.Cells("FactorAdjustment").Activation = Activation.Disabled
                            End If
                    End Select
                Catch ex As Exception

                End Try
                index += 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Exports the grid to a fixed file name on the current user's desktop. Application styling is
    ''' switched off for the export and turned back on both on success and inside the Catch. Any
    ''' error is shown to the user as its message.
    ''' </summary>
    Private Sub btnExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExport.Click
        Try
            ugRecords.UseAppStyling = False
            Me.UltraGridExcelExporter1.Export(ugRecords, Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\FullSDEData.xls")
            ' This line runs only when Export returns normally. If Export throws, control passes
            ' to the Catch, which switches styling back on.
            ugRecords.UseAppStyling = True
            MsgBox("Data has been successfully exported to " & Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\FullSDEData.xls.")
        Catch ex As Exception
            ugRecords.UseAppStyling = True
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Function RecalcuateValues(ByVal DateOfConstruction As String) As Double

        Return 1

    End Function

    ''' <summary>
    ''' Multiplies square footage by the local multiplier and the per-square-foot base cost, rounded
    ''' to cents. For example, 1500 sq ft × (1.1 × 80) gives 132000.
    ''' </summary>
    Private Function RecalculateBaseCost(ByVal SqFootage As Double, ByVal LocalMultiplier As Double, ByVal BaseCostPerSqFt As Double) As Double
        Dim value As Double = 0
        value = SqFootage * (LocalMultiplier * BaseCostPerSqFt)

        Return Math.Round(value, 2)
    End Function

    ''' <summary>
    ''' Builds the refinement total for one assessment from two stores. The first is every
    ''' refinement record's Quantity × UnitCost. The second is the assessment's adjustment record,
    ''' which adds three quantity-times-unit-cost pairs and two lump sums. The whole sum is then
    ''' scaled by the local multiplier. For example, refinements 2×500 and 1×300 make 1300; adding a
    ''' lump sum of 200 gives 1500, and a multiplier of 1.1 gives 1650.
    ''' </summary>
    Private Function RecalculateTotalRefinements(ByVal LocalMultiplier As Double, ByVal PropertyID As String, ByVal assessmentID As String) As Double
        'Sum of all refinements
        'Times Local Multiplier
        'AdditionalAdjustments.AddRefine1Qty * AdditionalAdjustment.AddRefine1UnitCost
        'AddRefine2Qty * AddRefine2UnitCost
        'AddRefine3Qty * AddRefine3UnitCost

        Dim refinementTotal As Double = 0
        Dim refinementQty, counter As Integer
        Dim refinements As ArrayList
        Dim refinementItems As AdditionalAdjustments

        counter = 0

        ' Need to get the sum of refinements by refinement type for this record.
        refinements = Refinement.getRefinements_AssessmentID(assessmentID)
        refinementItems = AdditionalAdjustments.getAdditionalAdjustments(assessmentID)

        ' The ArrayList holds Object items, so Quantity and UnitCost are resolved late-bound at
        ' run time. An empty list skips the loop and leaves the total at 0.
        Do While refinements.Count > counter
            refinementTotal += (refinements(counter).Quantity * refinements(counter).UnitCost)
            counter += 1
        Loop

        counter = 0

        refinementTotal = refinementTotal + (refinementItems.AddRefine1Qty * refinementItems.AddRefine1UnitCost) + (refinementItems.AddRefine2Qty * refinementItems.AddRefine2UnitCost) + (refinementItems.AddRefine3Qty * refinementItems.AddRefine3UnitCost) + refinementItems.LumpSumRefine1Value + refinementItems.LumpSumRefine2Value
        ' The multiplier is applied after the lump sums are added, so lump sums are scaled as
        ' well.
        refinementTotal = refinementTotal * LocalMultiplier

        Return Math.Round(refinementTotal, 2)
    End Function

    ''' <summary>
    ''' The result is not rounded, but both inputs come from functions that already round to cents.
    ''' </summary>
    Private Function RecalculateReplacementCost(ByVal base As Double, ByVal refinements As Double) As Double
        'Sum of Refinement total and base cost.
        Return base + refinements
    End Function

    ''' <summary>
    ''' For example, a factor of 0.8 on a replacement cost of 150000 gives 120000.00.
    ''' </summary>
    Private Function RecalculateComputedCashValue(ByVal depFactor As Double, ByVal replacementCost As Double) As Double
        'Dep factor times replacement cost
        Return Math.Round(depFactor * replacementCost, 2)
    End Function

    ''' <summary>
    ''' For example, 150000 over 1500 sq ft gives 100.00. A square footage of 0 is not checked: the
    ''' Double division yields Infinity, or NaN when the cost is also 0, and Math.Round returns that
    ''' unchanged.
    ''' </summary>
    Private Function RecalculateReplacementCostSqFt(ByVal replacementCost As Double, ByVal sqft As Double) As Double
        ' Replacement cost divided by sq ft.
        Return Math.Round(replacementCost / sqft, 2)
    End Function

    ''' <summary>
    ''' Returns damages as a fraction of cash value, rounded to three places and capped at 1.0. For
    ''' example, 30000 / 120000 gives 0.25, and 10000 / 30000 gives 0.333. 150000 / 120000 would be
    ''' 1.25 and is returned as 1.0.
    ''' </summary>
    Private Function RecalculateRepairPercentage(ByVal computedDamages As Double, ByVal computedCashValue As Double) As Double

        Dim value As Decimal
        ' A cash value of 0 is handled first, because the division would yield Infinity or NaN,
        ' which the Decimal cannot hold.
        If computedCashValue = 0 Then
            ' With no cash value, any positive damage counts as total loss (1.0), and zero or
            ' negative damage counts as 0.0.
            Return If(computedDamages > 0, 1.0, 0.0)
        End If
        ' The Double result of Math.Round is converted implicitly to Decimal here, after the zero
        ' case has been handled, so no non-finite value can reach the Decimal.
        value = Math.Round(computedDamages / computedCashValue, 3)
        If Convert.ToDouble(value) > 1.0 Then
            value = 1.0
        End If
        Return Convert.ToDouble(value)
    End Function

    ''' <summary>
    ''' Looks up the damage items defined for a residence type and copies them one by one into a new
    ''' ArrayList. An empty collection returns an empty list.
    ''' </summary>
    Private Function populateDamageItems(ByVal resTypeID As Integer, ByVal replacementCost As Double) As ArrayList
        Dim damageItemList As New ArrayList
        Dim damageItems As DamageItemCollection
        Dim damageItem As DamageItem

        damageItems = DamageItem.getDamageItemByTypeID(resTypeID)
        For Each damageItem In damageItems
            damageItemList.Add(damageItem)
        Next

        Return damageItemList
    End Function

End Class
