' Handles each committed edit in the bulk editor's record grid: it checks a depreciation
' percentage, maps the edited column key to a table, a key column and the row's key value, and
' saves the value through the BELMETEC utility update calls. Edits that feed the valuation then
' recalculate base cost, refinements, replacement cost, computed cash value, computed damage and
' two damage percentages from the edited row, and write them to tblAssessmentPreview. The form
' supplies what this relies on: the Recalculate functions, the residential and non-residential
' damage builders and adjusters, getGroupID, tblDamageTypes, theMessage and loadGrid. Order
' matters: the routed save comes first, each recalculation branch ends with loadGrid(True), and a
' rejected percentage stops everything after its prompt.
Imports BELMETEC
Partial Public Class frmNewBulkEditor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs after the grid has committed the new value, so e.Cell.Value and every other cell of
    ''' e.Cell.Row already hold the edited state when they are read. Everything sits inside one
    ''' outer Try. Any exception, such as CDbl on a non-numeric percentage or CInt on an empty ID
    ''' cell, stops the remaining steps and is shown as a message box. Database writes made before
    ''' that point stay in place.
    ''' </summary>
    Private Sub ugRecords_AfterCellUpdate(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles ugRecords.AfterCellUpdate
        Try
            ' The fourteen component amounts start at zero so that a missing or unreadable cell
            ' adds nothing to computed damage. They are filled once, here at the top, and every
            ' recalculation branch below reuses them. The residential adjuster receives thirteen
            ' of them (all but gypsumValue), and the non-residential adjuster receives seven.
            Dim foundationValue As Double = 0
            Dim superstructureValue As Double = 0
            Dim roofValue As Double = 0
            Dim exteriorValue As Double = 0
            Dim interiorValue As Double = 0
            Dim gypsumValue As Double = 0
            Dim doorsNWindowsValue As Double = 0
            Dim cabinetsNCountersValue As Double = 0
            Dim floorValue As Double = 0
            Dim plumbingValue As Double = 0
            Dim electricalValue As Double = 0
            Dim appliancesValue As Double = 0
            Dim hvacValue As Double = 0
            Dim skirtingValue As Double = 0

            ' Starts True and is cleared only by a rejected depreciation percentage. When it is
            ' False the handler skips every save and every recalculation. The rejected value then
            ' stays in the grid cell but reaches no table.
            Dim bHasDamageItem As Boolean = True

            If e.Cell.Column.Key = "DepreciationPercentage" Then
                ' Turns the shown percentage into the remaining-value fraction, which is the same
                ' form later stored as DepreciationValue. Example: "25%" gives 100 - 25 = 75, then
                ' 0.75.
                Dim x2 As Double = 100 - CDbl(e.Cell.Value.ToString.Replace("%", ""))
                Dim x As Double = x2 / 100
                ' Accepts percentages above 0.9 and up to 100. "0%" gives x = 1 and "0.5%" gives
                ' 0.995, so both are at or above 0.991 and are rejected. "120%" gives -0.2 and is
                ' rejected. "100%" gives 0 and passes. Text that CDbl cannot read throws before
                ' this test and goes to the outer Catch.
                If x >= 0.991 Or x < 0 Then
                    bHasDamageItem = False
                    ' theMessage is a form-level frmMessage field that the handler's prompts
                    ' share. A fresh instance is created for each prompt and shown modally, so the
                    ' handler waits here until the user closes it.
                    theMessage = New frmMessage
                    theMessage.BannerText = "Depreciation Percentage"
                    theMessage.theMessage = "This is not a valid depreciation percentage for a structure that has physical damage. Please try again. (Note: 0% is used for those structures who have been marked as 'No Physical Damage' whose cause of damage was due to flooding.)"
                    theMessage.ShowDialog()
                End If
            End If
            Try
                ' Each component read has its own Try because assigning an Object cell value to a
                ' Double throws when the cell holds DBNull or non-numeric text. One bad cell then
                ' becomes 0 without aborting the remaining reads. The reads happen after the edit,
                ' so an edited damage column already contributes its new amount.
                foundationValue = e.Cell.Row.Cells("Foundation").Value
            Catch ex As Exception
                foundationValue = 0
            End Try
            Try
                superstructureValue = e.Cell.Row.Cells("Superstructure").Value
            Catch ex As Exception
                superstructureValue = 0
            End Try
            Try
                roofValue = e.Cell.Row.Cells("Roof Covering").Value
            Catch ex As Exception
                roofValue = 0
            End Try
            Try
                exteriorValue = e.Cell.Row.Cells("Exterior Finish").Value
            Catch ex As Exception
                exteriorValue = 0
            End Try
            Try
                interiorValue = e.Cell.Row.Cells("Interior Finish").Value
            Catch ex As Exception
                interiorValue = 0
            End Try
            Try
                ' The Interiors column fills gypsumValue, which only the non-residential adjuster
                ' receives. Interior Finish fills interiorValue, which only the residential
                ' adjuster receives.
                gypsumValue = e.Cell.Row.Cells("Interiors").Value
            Catch ex As Exception
                gypsumValue = 0
            End Try
            Try
                doorsNWindowsValue = e.Cell.Row.Cells("Doors and Windows").Value
            Catch ex As Exception
                doorsNWindowsValue = 0
            End Try
            Try
                cabinetsNCountersValue = e.Cell.Row.Cells("Cabinets and Countertops").Value
            Catch ex As Exception
                cabinetsNCountersValue = 0
            End Try
            Try
                floorValue = e.Cell.Row.Cells("Floor Finish").Value
            Catch ex As Exception
                floorValue = 0
            End Try
            Try
                plumbingValue = e.Cell.Row.Cells("Plumbing").Value
            Catch ex As Exception
                plumbingValue = 0
            End Try
            Try
                electricalValue = e.Cell.Row.Cells("Electrical").Value
            Catch ex As Exception
                electricalValue = 0
            End Try
            Try
                appliancesValue = e.Cell.Row.Cells("Appliances").Value
            Catch ex As Exception
                appliancesValue = 0
            End Try
            Try
                hvacValue = e.Cell.Row.Cells("HVAC").Value
            Catch ex As Exception
                hvacValue = 0
            End Try
            Try
                ' Cell keys must match the grid's column keys exactly, including spaces and the
                ' slash. A key that does not exist throws, and that read falls back to 0 like an
                ' empty cell.
                skirtingValue = e.Cell.Row.Cells("Skirting / Forms Piers").Value
            Catch ex As Exception
                skirtingValue = 0
            End Try


            ' Routing, saving and every recalculation below run only for an accepted edit.
            ' Non-percentage edits always reach this point because the flag can only be cleared by
            ' the DepreciationPercentage check.
            If bHasDamageItem Then

                ' Set when the edited column is a damage type. It diverts the save to the
                ' damaged-item update, blocks the generic save, and later selects the damage
                ' recalculation branch.
                Dim bIsDamageType As Boolean = False

                ' Filled by whichever column list below matches. sWhereClause holds the key value
                ' of the row to update, taken from an ID cell as text, not a condition. An empty
                ' table name means no list matched, and the generic save is then skipped.
                Dim sTableName As String = ""
                Dim sPrimaryKey As String = ""
                Dim sWhereClause As String = ""

                ' Starts as the grid key but can be renamed to a database column; for example,
                ' StructureBuildingNumber becomes AddressLine1 and DepreciationPercentage becomes
                ' DepreciationValue. The recalculation branches below test this renamed value, not
                ' the grid key, so a rename also changes which branch runs.
                Dim sColumnName As String = e.Cell.Column.Key.ToString

                ' Taken from Value rather than Text, so a drop-down cell yields its stored data
                ' value, not the shown label. The inspector phone and depreciation cases below
                ' replace it with other text before it is saved.
                Dim sFieldValue As String = e.Cell.Value.ToString

                ' This is Property Information
                Dim ppColumn As String() = {"Datum", "FloorElevation", "Latitude", "Longitude", "LotNumber", "ParcelNumber", "Subdivision", "YearOfConstruction"}
                ' Each list ties grid keys to one table and the ID column that identifies the row.
                ' For example, editing Latitude passes tblProperty, PropertyID and this row's
                ' PropertyID text to the generic save. No key appears in two lists, so at most one
                ' list sets the routing.
                For Each strPP As String In ppColumn
                    If strPP = e.Cell.Column.Key Then
                        sTableName = "tblProperty"
                        sPrimaryKey = "PropertyID"
                        sWhereClause = e.Cell.Row.Cells("PropertyID").Text
                        Exit For
                    End If
                Next

                ' Property Address
                Dim paColumn As String() = {"StructureBuildingNumber", "StructuresStreetName", "City", "FirstName", "LastName", "StreetSuffix", "Zip", "StateAbb", "County"}
                ' Address edits go to tblPropertyAddress, keyed by the row's PropertyAddressID.
                ' Five keys are renamed to database columns in the Select below. City, FirstName,
                ' LastName and Zip keep the grid key as the column name.
                For Each strPA In paColumn
                    If strPA = e.Cell.Column.Key Then
                        sTableName = "tblPropertyAddress"
                        sPrimaryKey = "PropertyAddressID"
                        sWhereClause = e.Cell.Row.Cells("PropertyAddressID").Text

                        Select Case strPA
                            Case "StructureBuildingNumber"
                                sColumnName = "AddressLine1"
                            Case "StructuresStreetName"
                                sColumnName = "AddressLine2"
                            Case "StreetSuffix"
                                sColumnName = "StreetSuffixID"
                            Case "StateAbb"
                                sColumnName = "StateID"
                                ' A state change rebuilds the County drop-down for this row only,
                                ' from the counties returned for the new state ID. The StateAbb
                                ' cell's Value must be a numeric state ID, or CInt throws and the
                                ' outer Catch reports it before anything is saved.
                                Dim countyValueList As New Infragistics.Win.ValueList
                                Dim counties As New BELMETEC.CALMEVIO.BELMETEC.CountyCollection
                                counties = BELMETEC.CALMEVIO.BELMETEC.County.getCountyByStateID(CInt(e.Cell.Value.ToString))
                                For Each county As BELMETEC.CALMEVIO.BELMETEC.County In counties
                                    ' Each item stores CountyID as its data value and the county
                                    ' name as its display text. The County cell's Value therefore
                                    ' reads as an ID, which matches the rename of County to
                                    ' CountyID below.
                                    countyValueList.ValueListItems.Add(county.CountyID, county.County)
                                Next
                                e.Cell.Row.Cells("County").ValueList = countyValueList
                                e.Cell.Row.Cells("County").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList
                                ' Resetting the County value keeps a county of the previous state
                                ' from staying selected under the new state. The state itself is
                                ' still saved afterwards through the generic update as StateID.
                                e.Cell.Row.Cells("County").Value = 0
                            Case "County"
                                sColumnName = "CountyID"
                        End Select

                        Exit For
                    End If
                Next

                ' NFIP
                Dim nfipColumn As String() = {"CommunityName", "CommunityID", "FirmPanelNumber", "FirmPanelDate", "BaseFloodElevation"}
                ' NFIP fields go to tblNFIPInfo, keyed by the row's NFIPInfoID. None of these keys
                ' is renamed, so each grid key is also the saved column name.
                For Each strNFIP As String In nfipColumn
                    If strNFIP = e.Cell.Column.Key Then
                        sTableName = "tblNFIPInfo"
                        sPrimaryKey = "NFIPInfoID"
                        sWhereClause = e.Cell.Row.Cells("NFIPInfoID").Text
                        Exit For
                    End If
                Next

                ' Assessment
                Dim aColumn As String() = {"DateOfAssessment", "LocalMultiplier", "BaseCostPerSqFt"}
                ' Assessment rows are keyed by the cell whose key carries the query prefix,
                ' qryAssessments.AssessmentID. That same cell identifies the row for every preview
                ' and summary write below. Editing LocalMultiplier or BaseCostPerSqFt is saved
                ' here first and then also triggers its own recalculation further down.
                For Each strA As String In aColumn
                    If strA = e.Cell.Column.Key Then
                        sTableName = "tblAssessment"
                        sPrimaryKey = "AssessmentID"
                        sWhereClause = e.Cell.Row.Cells("qryAssessments.AssessmentID").Text
                        Exit For
                    End If
                Next

                ' Inspector
                Dim iColumn As String() = {"InspectorName", "InspectorPhone"}
                For Each strI As String In iColumn
                    If strI = e.Cell.Column.Key Then
                        sTableName = "tblInspector"
                        sPrimaryKey = "InspectorID"
                        sWhereClause = e.Cell.Row.Cells("InspectorID").Text
                        If strI = "InspectorPhone" Then
                            ' The phone is saved from the cell's display text rather than its
                            ' underlying value, so the stored phone is what the grid shows. The
                            ' inspector name keeps the Value read above.
                            sFieldValue = e.Cell.Text
                        End If
                        Exit For
                    End If
                Next

                ' Depreciation
                Dim dColumn As String() = {"DepreciationValueID", "Explanation", "DepreciationValue", "DepreciationDetermination", "DepreciationPercentage"}
                ' Depreciation rows are found by AssessmentID, not by a depreciation ID, so the
                ' row's assessment key alone selects the depreciation record. DepreciationValueID
                ' and Explanation edits are saved here as they are, before any later branch acts
                ' on them.
                For Each strD As String In dColumn
                    If strD = e.Cell.Column.Key Then
                        If e.Cell.Column.Key = "DepreciationPercentage" Then
                            ' The shown percentage is converted before saving: "30%" becomes (100
                            ' - 30) / 100 = 0.7 and is stored as DepreciationValue. Because of
                            ' this rename, the edit reaches the DepreciationValue recalculation at
                            ' the end and is never saved under the name DepreciationPercentage.
                            sFieldValue = CStr(((100.0 - CDbl(sFieldValue.Replace("%", ""))) / 100))
                            sColumnName = "DepreciationValue"
                        End If
                        sTableName = "tblDepreciation"
                        sPrimaryKey = "AssessmentID"
                        sWhereClause = e.Cell.Row.Cells("qryAssessments.AssessmentID").Text
                        Exit For
                    End If
                Next

                ' Damage Information
                For Each drDamages As DataRow In tblDamageTypes.Rows
                    'giving changes to the damageid as per the columnname
                    If drDamages.Item("Damage") = e.Cell.Column.Key Then
                        bIsDamageType = True
                        ' Damage columns are matched by name against the Damage field of the
                        ' form's damage-type table and saved with that row's DamageID, instead of
                        ' through the generic save. Because of Exit For, the first matching
                        ' damage-type row wins.
                        BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEditsForDamagedItems(e.Cell.Value.ToString, e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, drDamages.Item("DamageID").ToString)
                        ' To handle HVAC damage with Plumbing
                        If e.Cell.Column.Key = "HVAC" Then
                            ' HVAC is saved a second time for the same assessment, with the same
                            ' cell value, under the fixed damage ID 19.
                            BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEditsForDamagedItems(e.Cell.Value.ToString, e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "19")
                        End If
                        Exit For
                    End If
                Next

                ' Len(Trim(...)) treats a name made only of spaces like an empty one.
                ' AppraisalValue, TaxAssessment, FactorAdjustment, ContractorValue and
                ' CommunityValue are in none of the lists above. They skip this save and are
                ' written by the valuation block that follows.
                If Len(Trim(sTableName)) > 0 Then
                    If Not bIsDamageType Then

                        ' Runs before any branch below, so the edited value is already stored
                        ' before a branch recalculates and calls loadGrid(True). Damage columns
                        ' are excluded because the damaged-item update above has already saved
                        ' them.
                        BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits(sColumnName, sFieldValue, sTableName, sWhereClause, sPrimaryKey)

                    End If
                End If

                'If it's an Appraisal Value, Tax Assessment or Factor Adjustment, we need to recalculate the ValueHierarchy
                If sColumnName = "AppraisalValue" Or sColumnName = "TaxAssessment" Or sColumnName = "FactorAdjustment" Or sColumnName = "ContractorValue" Or sColumnName = "CommunityValue" Then
                    'Recalculate Computed Value

                    Dim percentDepreciated As Double = (100.0 - CDbl(e.Cell.Row.Cells("DepreciationPercentage").Text.Replace("%", ""))) / 100
                    ' The inputs chain together in this order. Base cost comes from square
                    ' footage, local multiplier and cost per square foot. Refinements come from
                    ' the multiplier plus the property and assessment IDs. Replacement cost
                    ' combines the two, and computed cash value applies the remaining fraction
                    ' taken from the row's DepreciationPercentage text, so "20%" gives 0.8.
                    Dim baseCost As Double = RecalculateBaseCost(e.Cell.Row.Cells("TotalSquareFoot").Value, e.Cell.Row.Cells("LocalMultiplier").Value, e.Cell.Row.Cells("BaseCostPerSqFt").Value)
                    Dim totalRefinements As Double = RecalculateTotalRefinements(e.Cell.Row.Cells("LocalMultiplier").Value, e.Cell.Row.Cells("PropertyID").Text, e.Cell.Row.Cells("qryAssessments.AssessmentID").Text)
                    Dim replacementCost As Double = RecalculateReplacementCost(baseCost, totalRefinements)
                    Dim computedValue As Double = RecalculateComputedCashValue(percentDepreciated, replacementCost)

                    ' Handle damage items
                    ' Replacement cost is dependent on the stories and the structure use
                    Dim damageItems As ArrayList = New ArrayList
                    ' Each recalculation branch declares its own set of these locals with fresh
                    ' zero values. Nothing carries over when more than one branch runs for the
                    ' same edit.
                    Dim computedDamage As Double = 0
                    Dim taxAssessment As Double = 0
                    Dim taxValue As Double = 0
                    Dim factorAdjustment As Double = 0
                    Dim appraisalValue As Double = 0
                    Dim contractorValue As Double = 0
                    Dim communityValue As Double = 0
                    Dim groupNumber As Integer
                    Dim percentDamaged As Double = 0
                    Dim percentageDamaged As Double = 0

                    Try
                        ' The estimate cells are often empty. A DBNull or non-numeric value throws
                        ' on conversion and becomes 0, so an unused estimate simply contributes 0.
                        taxAssessment = e.Cell.Row.Cells("TaxAssessment").Value
                    Catch ex As Exception
                        taxAssessment = 0
                    End Try

                    Try
                        factorAdjustment = e.Cell.Row.Cells("FactorAdjustment").Value
                    Catch ex As Exception
                        factorAdjustment = 0
                    End Try

                    Try
                        appraisalValue = e.Cell.Row.Cells("AppraisalValue").Value
                    Catch ex As Exception
                        appraisalValue = 0
                    End Try

                    Try
                        contractorValue = e.Cell.Row.Cells("ContractorValue").Value
                    Catch ex As Exception
                        contractorValue = 0
                    End Try

                    Try
                        communityValue = e.Cell.Row.Cells("CommunityValue").Value
                    Catch ex As Exception
                        communityValue = 0
                    End Try

                    ' Example: a tax assessment of 80000 with a factor adjustment of 1.25 gives a
                    ' tax value of 100000. If either cell could not be read, the product is 0.
                    taxValue = taxAssessment * factorAdjustment

                    ' Rows whose StructureType text is exactly Residential build their damage
                    ' items from ResidenceTypeID. Any other text, including an empty one, takes
                    ' the non-residential path, which first derives a group number from StoriesID
                    ' and StructureUseID. Both builders receive the replacementCost just computed.
                    If e.Cell.Row.Cells("StructureType").Text = "Residential" Then
                        damageItems = populateDamageItems(CInt(e.Cell.Row.Cells("ResidenceTypeID").Value), replacementCost)
                        ' The residential adjuster takes five component IDs plus StoryID and
                        ' ResidenceTypeID from the row, then the thirteen amounts read at the top.
                        ' CInt on an empty ID cell throws, and the outer Catch then skips every
                        ' write below.
                        computedDamage = handleAdjustmentsRes(replacementCost, damageItems, CInt(e.Cell.Row.Cells("FoundationID").Value), CInt(e.Cell.Row.Cells("RoofingID").Value), CInt(e.Cell.Row.Cells("SuperStructureID").Value), CInt(e.Cell.Row.Cells("HVACID").Value), CInt(e.Cell.Row.Cells("ExteriorFinishID").Value), CInt(e.Cell.Row.Cells("StoryID").Value), CInt(e.Cell.Row.Cells("ResidenceTypeID").Value), foundationValue, superstructureValue, roofValue, exteriorValue, interiorValue, doorsNWindowsValue, cabinetsNCountersValue, floorValue, plumbingValue, electricalValue, appliancesValue, hvacValue, skirtingValue)
                    Else
                        groupNumber = getGroupID(CInt(e.Cell.Row.Cells("StoriesID").Value), CInt(e.Cell.Row.Cells("StructureUseID").Value))
                        damageItems = populateDamageItemsNonRes(groupNumber, replacementCost)
                        ' The non-residential adjuster takes SprinklerID, ConveyanceID, StoriesID
                        ' and the group number, then seven amounts. gypsumValue, from the
                        ' Interiors column, takes the place of the residential finish amounts.
                        computedDamage = handleAdjustmentsNonRes(replacementCost, damageItems, CInt(e.Cell.Row.Cells("SprinklerID").Value), CInt(e.Cell.Row.Cells("ConveyanceID").Value), CInt(e.Cell.Row.Cells("StoriesID").Value), groupNumber, foundationValue, superstructureValue, roofValue, plumbingValue, electricalValue, gypsumValue, hvacValue)
                    End If

                    ' Always compares computed damage with computed cash value, whatever the row's
                    ' determination choices are. The result is stored as RepairRecontstruction.
                    percentageDamaged = RecalculateRepairPercentage(computedDamage, computedValue)

                    ' percentDamaged takes its first argument from CostDetermination (computed
                    ' damage, contractor estimate or community estimate). It takes its second from
                    ' ValueDetermination (computed cash value, tax value or appraisal). Text that
                    ' matches no case leaves it at 0, which is stored as "0%".
                    Select Case e.Cell.Row.Cells("CostDetermination").Value
                        Case "Computed Damages"
                            Select Case e.Cell.Row.Cells("ValueDetermination").Value
                                Case "Computed Actual Cash Value"
                                    percentDamaged = RecalculateRepairPercentage(computedDamage, computedValue)
                                Case "Adjusted Tax Assessed Value"
                                    percentDamaged = RecalculateRepairPercentage(computedDamage, taxValue)
                                Case "Professional Appraisal"
                                    percentDamaged = RecalculateRepairPercentage(computedDamage, appraisalValue)
                            End Select
                        Case "Contractor's Estimate"
                            Select Case e.Cell.Row.Cells("ValueDetermination").Value
                                Case "Computed Actual Cash Value"
                                    percentDamaged = RecalculateRepairPercentage(contractorValue, computedValue)
                                Case "Adjusted Tax Assessed Value"
                                    percentDamaged = RecalculateRepairPercentage(contractorValue, taxValue)
                                Case "Professional Appraisal"
                                    percentDamaged = RecalculateRepairPercentage(contractorValue, appraisalValue)
                            End Select
                        Case "Community's Estimate"
                            Select Case e.Cell.Row.Cells("ValueDetermination").Value
                                Case "Computed Actual Cash Value"
                                    percentDamaged = RecalculateRepairPercentage(communityValue, computedValue)
                                Case "Adjusted Tax Assessed Value"
                                    percentDamaged = RecalculateRepairPercentage(communityValue, taxValue)
                                Case "Professional Appraisal"
                                    percentDamaged = RecalculateRepairPercentage(communityValue, appraisalValue)
                            End Select
                    End Select

                    ' Each derived figure goes to tblAssessmentPreview, keyed by this row's
                    ' AssessmentID. Money is written as currency text through {0:C}, so its form
                    ' follows the current culture.
                    BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("ComputedValue", String.Format("{0:C}", computedValue), "tblAssessmentPreview", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")
                    ' Fractions are stored as percentage text: 0.375 becomes "37.5%".
                    BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("PercentDamaged", CStr(percentDamaged * 100) & "%", "tblAssessmentPreview", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")
                    BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("RepairRecontstruction", CStr(percentageDamaged * 100) & "%", "tblAssessmentPreview", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")
                    BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("ReplacementCost", String.Format("{0:C}", replacementCost), "tblAssessmentPreview", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")
                    BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("ComputedDamage", String.Format("{0:C}", computedDamage), "tblAssessmentPreview", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")

                    ' The edited value is also copied twice: to tblAssessmentPreview under its own
                    ' name, and to tblOutputSummary under that table's name for it. Those names
                    ' are ProfessionalAppraisal, ContractorEstimate, CommunityEstimate, or
                    ' TaxAssessment plus FactorAdjustment. A number is stored as currency text; a
                    ' blank stays blank, as the assessment forms store it.
                    If IsNumeric(sFieldValue) Then sFieldValue = String.Format("{0:C}", CDbl(sFieldValue))
                    Select Case sColumnName
                        Case "AppraisalValue"
                            ' sFieldValue is already currency text or a blank here. A String
                            ' argument ignores the C specifier in String.Format, so it passes
                            ' through unchanged.
                            BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits(sColumnName, String.Format("{0:C}", sFieldValue), "tblAssessmentPreview", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")
                            BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("ProfessionalAppraisal", String.Format("{0:C}", sFieldValue), "tblOutputSummary", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")
                        Case "TaxAssessment", "FactorAdjustment"
                            ' A change to either tax input rewrites their product in the preview.
                            ' Both inputs are read again from the row and written to the summary,
                            ' so the summary holds both factors even when only one was edited.
                            BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("TaxValue", String.Format("{0:C}", taxValue), "tblAssessmentPreview", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")
                            BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("TaxAssessment", String.Format("{0:C}", CDbl(e.Cell.Row.Cells("TaxAssessment").Value)), "tblOutputSummary", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")
                            BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("FactorAdjustment", String.Format("{0:C}", CDbl(e.Cell.Row.Cells("FactorAdjustment").Value)), "tblOutputSummary", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")
                        Case "ContractorValue"
                            BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits(sColumnName, String.Format("{0:C}", sFieldValue), "tblAssessmentPreview", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")
                            BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("ContractorEstimate", String.Format("{0:C}", sFieldValue), "tblOutputSummary", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")
                        Case "CommunityValue"
                            BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits(sColumnName, String.Format("{0:C}", sFieldValue), "tblAssessmentPreview", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")
                            BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("CommunityEstimate", String.Format("{0:C}", sFieldValue), "tblOutputSummary", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")
                    End Select

                    ' Called only after every write for this edit, so the grid is refreshed from
                    ' what was just stored.
                    loadGrid(True)
                End If

                ' Reached after the generic save has already stored the new multiplier in
                ' tblAssessment. The row's LocalMultiplier cell holds the edited value, and both
                ' the base-cost step and the refinements step receive it, so both parts of the
                ' replacement cost follow the change.
                If sColumnName = "LocalMultiplier" Then

                    ' Depreciation
                    Dim percentDepreciated As Double = (100.0 - CDbl(e.Cell.Row.Cells("DepreciationPercentage").Text.Replace("%", ""))) / 100
                    Dim baseCost As Double = RecalculateBaseCost(e.Cell.Row.Cells("TotalSquareFoot").Value, e.Cell.Row.Cells("LocalMultiplier").Value, e.Cell.Row.Cells("BaseCostPerSqFt").Value)
                    Dim totalRefinements As Double = RecalculateTotalRefinements(e.Cell.Row.Cells("LocalMultiplier").Value, e.Cell.Row.Cells("PropertyID").Text, e.Cell.Row.Cells("qryAssessments.AssessmentID").Text)
                    Dim replacementCost As Double = RecalculateReplacementCost(baseCost, totalRefinements)
                    Dim computedValue As Double = RecalculateComputedCashValue(percentDepreciated, replacementCost)

                    ' Handle damage items
                    ' Replacement cost is dependent on the stories and the structure use
                    Dim damageItems As ArrayList = New ArrayList
                    ' The same locals are declared again because this branch can run independently
                    ' of the valuation block. Their zero defaults matter here: with
                    ' ValueDetermination set to Professional Appraisal and no appraisal entered,
                    ' RecalculateRepairPercentage receives 0 as its second argument.
                    Dim computedDamage As Double = 0
                    Dim taxAssessment As Double = 0
                    Dim taxValue As Double = 0
                    Dim factorAdjustment As Double = 0
                    Dim appraisalValue As Double = 0
                    Dim contractorValue As Double = 0
                    Dim communityValue As Double = 0
                    Dim groupNumber As Integer
                    Dim percentDamaged As Double = 0
                    Dim percentageDamaged As Double = 0

                    Try
                        taxAssessment = e.Cell.Row.Cells("TaxAssessment").Value
                    Catch ex As Exception
                        taxAssessment = 0
                    End Try

                    Try
                        factorAdjustment = e.Cell.Row.Cells("FactorAdjustment").Value
                    Catch ex As Exception
                        factorAdjustment = 0
                    End Try

                    Try
                        appraisalValue = e.Cell.Row.Cells("AppraisalValue").Value
                    Catch ex As Exception
                        appraisalValue = 0
                    End Try

                    Try
                        contractorValue = e.Cell.Row.Cells("ContractorValue").Value
                    Catch ex As Exception
                        contractorValue = 0
                    End Try

                    Try
                        communityValue = e.Cell.Row.Cells("CommunityValue").Value
                    Catch ex As Exception
                        communityValue = 0
                    End Try

                    ' taxValue is recomputed here only to feed the percent-damaged choice. This
                    ' branch does not write it back anywhere.
                    taxValue = taxAssessment * factorAdjustment

                    If e.Cell.Row.Cells("StructureType").Text = "Residential" Then
                        damageItems = populateDamageItems(CInt(e.Cell.Row.Cells("ResidenceTypeID").Value), replacementCost)
                        computedDamage = handleAdjustmentsRes(replacementCost, damageItems, CInt(e.Cell.Row.Cells("FoundationID").Value), CInt(e.Cell.Row.Cells("RoofingID").Value), CInt(e.Cell.Row.Cells("SuperStructureID").Value), CInt(e.Cell.Row.Cells("HVACID").Value), CInt(e.Cell.Row.Cells("ExteriorFinishID").Value), CInt(e.Cell.Row.Cells("StoryID").Value), CInt(e.Cell.Row.Cells("ResidenceTypeID").Value), foundationValue, superstructureValue, roofValue, exteriorValue, interiorValue, doorsNWindowsValue, cabinetsNCountersValue, floorValue, plumbingValue, electricalValue, appliancesValue, hvacValue, skirtingValue)
                    Else
                        ' getGroupID receives the integer IDs from StoriesID and StructureUseID.
                        ' The depreciation lookup further down sends the same pair as text to
                        ' getGroupIDForCommercial.
                        groupNumber = getGroupID(CInt(e.Cell.Row.Cells("StoriesID").Value), CInt(e.Cell.Row.Cells("StructureUseID").Value))
                        damageItems = populateDamageItemsNonRes(groupNumber, replacementCost)
                        computedDamage = handleAdjustmentsNonRes(replacementCost, damageItems, CInt(e.Cell.Row.Cells("SprinklerID").Value), CInt(e.Cell.Row.Cells("ConveyanceID").Value), CInt(e.Cell.Row.Cells("StoriesID").Value), groupNumber, foundationValue, superstructureValue, roofValue, plumbingValue, electricalValue, gypsumValue, hvacValue)
                    End If

                    ' Both percentages are recomputed because a new multiplier moves
                    ' replacementCost, which feeds both computedValue and computedDamage.
                    percentageDamaged = RecalculateRepairPercentage(computedDamage, computedValue)

                    Select Case e.Cell.Row.Cells("CostDetermination").Value
                        Case "Computed Damages"
                            Select Case e.Cell.Row.Cells("ValueDetermination").Value
                                Case "Computed Actual Cash Value"
                                    percentDamaged = RecalculateRepairPercentage(computedDamage, computedValue)
                                Case "Adjusted Tax Assessed Value"
                                    percentDamaged = RecalculateRepairPercentage(computedDamage, taxValue)
                                Case "Professional Appraisal"
                                    percentDamaged = RecalculateRepairPercentage(computedDamage, appraisalValue)
                            End Select
                        Case "Contractor's Estimate"
                            Select Case e.Cell.Row.Cells("ValueDetermination").Value
                                Case "Computed Actual Cash Value"
                                    percentDamaged = RecalculateRepairPercentage(contractorValue, computedValue)
                                Case "Adjusted Tax Assessed Value"
                                    percentDamaged = RecalculateRepairPercentage(contractorValue, taxValue)
                                Case "Professional Appraisal"
                                    percentDamaged = RecalculateRepairPercentage(contractorValue, appraisalValue)
                            End Select
                        Case "Community's Estimate"
                            Select Case e.Cell.Row.Cells("ValueDetermination").Value
                                Case "Computed Actual Cash Value"
                                    percentDamaged = RecalculateRepairPercentage(communityValue, computedValue)
                                Case "Adjusted Tax Assessed Value"
                                    percentDamaged = RecalculateRepairPercentage(communityValue, taxValue)
                                Case "Professional Appraisal"
                                    percentDamaged = RecalculateRepairPercentage(communityValue, appraisalValue)
                            End Select
                    End Select

                    ' Only the five derived figures are written. The multiplier itself was stored
                    ' in tblAssessment by the generic save, and the estimate columns are left
                    ' untouched.
                    BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("ComputedValue", String.Format("{0:C}", computedValue), "tblAssessmentPreview", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")
                    BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("PercentDamaged", CStr(percentDamaged * 100) & "%", "tblAssessmentPreview", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")
                    BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("RepairRecontstruction", CStr(percentageDamaged * 100) & "%", "tblAssessmentPreview", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")
                    BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("ReplacementCost", String.Format("{0:C}", replacementCost), "tblAssessmentPreview", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")
                    BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("ComputedDamage", String.Format("{0:C}", computedDamage), "tblAssessmentPreview", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")

                    loadGrid(True)
                End If

                ' The damage column was saved through the damaged-item update above. The component
                ' amounts read at the top already include the new amount, so computedDamage
                ' reflects it without reading the cell again.
                If bIsDamageType Then

                    Dim percentDepreciated As Double = (100.0 - CDbl(e.Cell.Row.Cells("DepreciationPercentage").Text.Replace("%", ""))) / 100
                    ' Replacement cost and computed value are rebuilt from the same row cells as
                    ' in the other branches, so the damage ratios below use current figures.
                    Dim baseCost As Double = RecalculateBaseCost(e.Cell.Row.Cells("TotalSquareFoot").Value, e.Cell.Row.Cells("LocalMultiplier").Value, e.Cell.Row.Cells("BaseCostPerSqFt").Value)
                    Dim totalRefinements As Double = RecalculateTotalRefinements(e.Cell.Row.Cells("LocalMultiplier").Value, e.Cell.Row.Cells("PropertyID").Text, e.Cell.Row.Cells("qryAssessments.AssessmentID").Text)
                    Dim replacementCost As Double = RecalculateReplacementCost(baseCost, totalRefinements)
                    Dim computedValue As Double = RecalculateComputedCashValue(percentDepreciated, replacementCost)

                    ' Handle damage items
                    ' Replacement cost is dependent on the stories and the structure use
                    Dim damageItems As ArrayList = New ArrayList
                    Dim computedDamage As Double = 0
                    Dim taxAssessment As Double = 0
                    Dim taxValue As Double = 0
                    Dim factorAdjustment As Double = 0
                    Dim appraisalValue As Double = 0
                    Dim contractorValue As Double = 0
                    Dim communityValue As Double = 0
                    Dim groupNumber As Integer
                    Dim percentDamaged As Double = 0
                    Dim percentageDamaged As Double = 0

                    ' Needed even for a damage edit, because a ValueDetermination of Adjusted Tax
                    ' Assessed Value or Professional Appraisal takes its second argument from
                    ' these cells.
                    Try
                        taxAssessment = e.Cell.Row.Cells("TaxAssessment").Value
                    Catch ex As Exception
                        taxAssessment = 0
                    End Try

                    Try
                        factorAdjustment = e.Cell.Row.Cells("FactorAdjustment").Value
                    Catch ex As Exception
                        factorAdjustment = 0
                    End Try

                    Try
                        appraisalValue = e.Cell.Row.Cells("AppraisalValue").Value
                    Catch ex As Exception
                        appraisalValue = 0
                    End Try

                    Try
                        contractorValue = e.Cell.Row.Cells("ContractorValue").Value
                    Catch ex As Exception
                        contractorValue = 0
                    End Try

                    Try
                        communityValue = e.Cell.Row.Cells("CommunityValue").Value
                    Catch ex As Exception
                        communityValue = 0
                    End Try

                    taxValue = taxAssessment * factorAdjustment

                    If e.Cell.Row.Cells("StructureType").Text = "Residential" Then
                        damageItems = populateDamageItems(CInt(e.Cell.Row.Cells("ResidenceTypeID").Value), replacementCost)
                        ' On a residential row the edited damage column reaches the adjuster
                        ' through its amount variable. For example, if Roof Covering is the edited
                        ' column, its new amount arrives as roofValue.
                        computedDamage = handleAdjustmentsRes(replacementCost, damageItems, CInt(e.Cell.Row.Cells("FoundationID").Value), CInt(e.Cell.Row.Cells("RoofingID").Value), CInt(e.Cell.Row.Cells("SuperStructureID").Value), CInt(e.Cell.Row.Cells("HVACID").Value), CInt(e.Cell.Row.Cells("ExteriorFinishID").Value), CInt(e.Cell.Row.Cells("StoryID").Value), CInt(e.Cell.Row.Cells("ResidenceTypeID").Value), foundationValue, superstructureValue, roofValue, exteriorValue, interiorValue, doorsNWindowsValue, cabinetsNCountersValue, floorValue, plumbingValue, electricalValue, appliancesValue, hvacValue, skirtingValue)
                    Else
                        groupNumber = getGroupID(CInt(e.Cell.Row.Cells("StoriesID").Value), CInt(e.Cell.Row.Cells("StructureUseID").Value))
                        damageItems = populateDamageItemsNonRes(groupNumber, replacementCost)
                        ' Only seven amounts go to the non-residential adjuster. A damage edit to
                        ' Exterior Finish, Doors and Windows, Cabinets and Countertops, Floor
                        ' Finish, Appliances or Skirting / Forms Piers is saved but does not enter
                        ' computedDamage on this path.
                        computedDamage = handleAdjustmentsNonRes(replacementCost, damageItems, CInt(e.Cell.Row.Cells("SprinklerID").Value), CInt(e.Cell.Row.Cells("ConveyanceID").Value), CInt(e.Cell.Row.Cells("StoriesID").Value), groupNumber, foundationValue, superstructureValue, roofValue, plumbingValue, electricalValue, gypsumValue, hvacValue)
                    End If

                    percentageDamaged = RecalculateRepairPercentage(computedDamage, computedValue)

                    ' Example: with Contractor's Estimate and Adjusted Tax Assessed Value, a
                    ' contractor value of 25000 and a tax value of 100000 go to
                    ' RecalculateRepairPercentage as (25000, 100000). computedDamage then affects
                    ' only RepairRecontstruction, not PercentDamaged.
                    Select Case e.Cell.Row.Cells("CostDetermination").Value
                        Case "Computed Damages"
                            Select Case e.Cell.Row.Cells("ValueDetermination").Value
                                Case "Computed Actual Cash Value"
                                    percentDamaged = RecalculateRepairPercentage(computedDamage, computedValue)
                                Case "Adjusted Tax Assessed Value"
                                    percentDamaged = RecalculateRepairPercentage(computedDamage, taxValue)
                                Case "Professional Appraisal"
                                    percentDamaged = RecalculateRepairPercentage(computedDamage, appraisalValue)
                            End Select
                        Case "Contractor's Estimate"
                            Select Case e.Cell.Row.Cells("ValueDetermination").Value
                                Case "Computed Actual Cash Value"
                                    percentDamaged = RecalculateRepairPercentage(contractorValue, computedValue)
                                Case "Adjusted Tax Assessed Value"
                                    percentDamaged = RecalculateRepairPercentage(contractorValue, taxValue)
                                Case "Professional Appraisal"
                                    percentDamaged = RecalculateRepairPercentage(contractorValue, appraisalValue)
                            End Select
                        Case "Community's Estimate"
                            Select Case e.Cell.Row.Cells("ValueDetermination").Value
                                Case "Computed Actual Cash Value"
                                    percentDamaged = RecalculateRepairPercentage(communityValue, computedValue)
                                Case "Adjusted Tax Assessed Value"
                                    percentDamaged = RecalculateRepairPercentage(communityValue, taxValue)
                                Case "Professional Appraisal"
                                    percentDamaged = RecalculateRepairPercentage(communityValue, appraisalValue)
                            End Select
                    End Select

                    BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("ComputedValue", String.Format("{0:C}", computedValue), "tblAssessmentPreview", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")
                    BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("PercentDamaged", CStr(percentDamaged * 100) & "%", "tblAssessmentPreview", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")
                    BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("RepairRecontstruction", CStr(percentageDamaged * 100) & "%", "tblAssessmentPreview", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")
                    BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("ReplacementCost", String.Format("{0:C}", replacementCost), "tblAssessmentPreview", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")
                    BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("ComputedDamage", String.Format("{0:C}", computedDamage), "tblAssessmentPreview", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")

                    ' The damaged-item save, the five preview writes and this reload all happen
                    ' within the one edit event.
                    loadGrid(True)

                End If

                ' Check Base Cost
                If sColumnName = "BaseCostPerSqFt" Then

                    ' Recalculate Computed Value
                    Dim percentDepreciated As Double = (100.0 - CDbl(e.Cell.Row.Cells("DepreciationPercentage").Text.Replace("%", ""))) / 100
                    ' Uses the edited text converted with CDbl in place of the BaseCostPerSqFt
                    ' cell. Both hold the new value here, and the generic save has already stored
                    ' it in tblAssessment. A blank entry makes CDbl throw, so nothing below is
                    ' written for that edit.
                    Dim baseCost As Double = RecalculateBaseCost(e.Cell.Row.Cells("TotalSquareFoot").Value, e.Cell.Row.Cells("LocalMultiplier").Value, CDbl(sFieldValue))
                    Dim totalRefinements As Double = RecalculateTotalRefinements(e.Cell.Row.Cells("LocalMultiplier").Value, e.Cell.Row.Cells("PropertyID").Text, e.Cell.Row.Cells("qryAssessments.AssessmentID").Text)
                    Dim replacementCost As Double = RecalculateReplacementCost(baseCost, totalRefinements)
                    Dim computedValue As Double = RecalculateComputedCashValue(percentDepreciated, replacementCost)

                    ' Handle damage items
                    ' Replacement cost is dependent on the stories and the structure use
                    Dim damageItems As ArrayList = New ArrayList
                    Dim computedDamage As Double = 0
                    Dim taxAssessment As Double = 0
                    Dim taxValue As Double = 0
                    Dim factorAdjustment As Double = 0
                    Dim appraisalValue As Double = 0
                    Dim contractorValue As Double = 0
                    Dim communityValue As Double = 0
                    Dim groupNumber As Integer
                    Dim percentDamaged As Double = 0
                    Dim percentageDamaged As Double = 0

                    ' A changed base cost leaves the estimate cells as they were. They are read
                    ' only because a ValueDetermination choice may use one of them as its second
                    ' argument.
                    Try
                        taxAssessment = e.Cell.Row.Cells("TaxAssessment").Value
                    Catch ex As Exception
                        taxAssessment = 0
                    End Try

                    Try
                        factorAdjustment = e.Cell.Row.Cells("FactorAdjustment").Value
                    Catch ex As Exception
                        factorAdjustment = 0
                    End Try

                    Try
                        appraisalValue = e.Cell.Row.Cells("AppraisalValue").Value
                    Catch ex As Exception
                        appraisalValue = 0
                    End Try

                    Try
                        contractorValue = e.Cell.Row.Cells("ContractorValue").Value
                    Catch ex As Exception
                        contractorValue = 0
                    End Try

                    Try
                        communityValue = e.Cell.Row.Cells("CommunityValue").Value
                    Catch ex As Exception
                        communityValue = 0
                    End Try

                    taxValue = taxAssessment * factorAdjustment

                    If e.Cell.Row.Cells("StructureType").Text = "Residential" Then
                        damageItems = populateDamageItems(CInt(e.Cell.Row.Cells("ResidenceTypeID").Value), replacementCost)
                        computedDamage = handleAdjustmentsRes(replacementCost, damageItems, CInt(e.Cell.Row.Cells("FoundationID").Value), CInt(e.Cell.Row.Cells("RoofingID").Value), CInt(e.Cell.Row.Cells("SuperStructureID").Value), CInt(e.Cell.Row.Cells("HVACID").Value), CInt(e.Cell.Row.Cells("ExteriorFinishID").Value), CInt(e.Cell.Row.Cells("StoryID").Value), CInt(e.Cell.Row.Cells("ResidenceTypeID").Value), foundationValue, superstructureValue, roofValue, exteriorValue, interiorValue, doorsNWindowsValue, cabinetsNCountersValue, floorValue, plumbingValue, electricalValue, appliancesValue, hvacValue, skirtingValue)
                    Else
                        groupNumber = getGroupID(CInt(e.Cell.Row.Cells("StoriesID").Value), CInt(e.Cell.Row.Cells("StructureUseID").Value))
                        damageItems = populateDamageItemsNonRes(groupNumber, replacementCost)
                        computedDamage = handleAdjustmentsNonRes(replacementCost, damageItems, CInt(e.Cell.Row.Cells("SprinklerID").Value), CInt(e.Cell.Row.Cells("ConveyanceID").Value), CInt(e.Cell.Row.Cells("StoriesID").Value), groupNumber, foundationValue, superstructureValue, roofValue, plumbingValue, electricalValue, gypsumValue, hvacValue)
                    End If

                    ' The new base cost flows through replacementCost into computedValue and into
                    ' the damage items built from it, so both percentages can change.
                    percentageDamaged = RecalculateRepairPercentage(computedDamage, computedValue)

                    Select Case e.Cell.Row.Cells("CostDetermination").Value
                        Case "Computed Damages"
                            Select Case e.Cell.Row.Cells("ValueDetermination").Value
                                Case "Computed Actual Cash Value"
                                    percentDamaged = RecalculateRepairPercentage(computedDamage, computedValue)
                                Case "Adjusted Tax Assessed Value"
                                    percentDamaged = RecalculateRepairPercentage(computedDamage, taxValue)
                                Case "Professional Appraisal"
                                    percentDamaged = RecalculateRepairPercentage(computedDamage, appraisalValue)
                            End Select
                        Case "Contractor's Estimate"
                            Select Case e.Cell.Row.Cells("ValueDetermination").Value
                                Case "Computed Actual Cash Value"
                                    percentDamaged = RecalculateRepairPercentage(contractorValue, computedValue)
                                Case "Adjusted Tax Assessed Value"
                                    percentDamaged = RecalculateRepairPercentage(contractorValue, taxValue)
                                Case "Professional Appraisal"
                                    percentDamaged = RecalculateRepairPercentage(contractorValue, appraisalValue)
                            End Select
                        Case "Community's Estimate"
                            Select Case e.Cell.Row.Cells("ValueDetermination").Value
                                Case "Computed Actual Cash Value"
                                    percentDamaged = RecalculateRepairPercentage(communityValue, computedValue)
                                Case "Adjusted Tax Assessed Value"
                                    percentDamaged = RecalculateRepairPercentage(communityValue, taxValue)
                                Case "Professional Appraisal"
                                    percentDamaged = RecalculateRepairPercentage(communityValue, appraisalValue)
                            End Select
                    End Select

                    ' Example of the stored form: a computed value of 152340.5 is written as
                    ' "$152,340.50" under an en-US culture.
                    BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("ComputedValue", String.Format("{0:C}", computedValue), "tblAssessmentPreview", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")
                    BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("PercentDamaged", CStr(percentDamaged * 100) & "%", "tblAssessmentPreview", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")
                    BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("RepairRecontstruction", CStr(percentageDamaged * 100) & "%", "tblAssessmentPreview", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")
                    BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("ReplacementCost", String.Format("{0:C}", replacementCost), "tblAssessmentPreview", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")
                    BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("ComputedDamage", String.Format("{0:C}", computedDamage), "tblAssessmentPreview", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")

                    loadGrid(True)
                End If

                ' Auto-depreciation applies only when the row's DepreciationValueID is 1. With any
                ' other choice the new year is still saved to tblProperty by the generic update,
                ' but nothing is recalculated.
                If sColumnName = "YearOfConstruction" AndAlso e.Cell.Row.Cells("DepreciationValueID").Value = 1 Then

                    ' Calculate the depreciation percentage with a preselected choice or with a user selected choice.
                    ' This is the case where we auto-calculate the depreciation percentage.
                    ' A valid year of construction is needed.
                    Dim dep As String
                    Dim percentDepreciated As Double

                    ' Residential
                    If e.Cell.Row.Cells("StructureType").Text = "Residential" Then
                        ' The calculator returns percentage text. "35%" becomes (100 - 35) / 100 =
                        ' 0.65, the same remaining-value fraction the other branches derive from
                        ' DepreciationPercentage.
                        dep = CalculateDeprciationForRes(e.Cell.Row.Cells("YearOfConstruction").Text)
                        ' convert only the percentage itself to a double
                        percentDepreciated = (100.0 - CDbl(dep.Replace("%", ""))) / 100
                        ' It's commercial
                    Else
                        ' Any StructureType other than Residential uses the commercial calculator
                        ' with the same year text.
                        dep = CalculateDeprciationForCommercial(e.Cell.Row.Cells("YearOfConstruction").Text)
                        percentDepreciated = (100.0 - CDbl(dep.Replace("%", ""))) / 100
                    End If

                    ' The computed value below uses the freshly calculated fraction, not the row's
                    ' DepreciationPercentage cell, which this handler does not change.
                    Dim baseCost As Double = RecalculateBaseCost(e.Cell.Row.Cells("TotalSquareFoot").Value, e.Cell.Row.Cells("LocalMultiplier").Value, e.Cell.Row.Cells("BaseCostPerSqFt").Value)
                    Dim totalRefinements As Double = RecalculateTotalRefinements(e.Cell.Row.Cells("LocalMultiplier").Value, e.Cell.Row.Cells("PropertyID").Text, e.Cell.Row.Cells("qryAssessments.AssessmentID").Text)
                    Dim replacementCost As Double = RecalculateReplacementCost(baseCost, totalRefinements)
                    Dim computedValue As Double = RecalculateComputedCashValue(percentDepreciated, replacementCost)

                    ' Handle damage items
                    ' Replacement cost is dependent on the stories and the structure use
                    Dim damageItems As ArrayList = New ArrayList
                    Dim computedDamage As Double = 0
                    Dim taxAssessment As Double = 0
                    Dim taxValue As Double = 0
                    Dim factorAdjustment As Double = 0
                    Dim appraisalValue As Double = 0
                    Dim contractorValue As Double = 0
                    Dim communityValue As Double = 0
                    Dim groupNumber As Integer
                    Dim percentDamaged As Double = 0
                    Dim percentageDamaged As Double = 0

                    Try
                        taxAssessment = e.Cell.Row.Cells("TaxAssessment").Value
                    Catch ex As Exception
                        taxAssessment = 0
                    End Try

                    Try
                        factorAdjustment = e.Cell.Row.Cells("FactorAdjustment").Value
                    Catch ex As Exception
                        factorAdjustment = 0
                    End Try

                    Try
                        appraisalValue = e.Cell.Row.Cells("AppraisalValue").Value
                    Catch ex As Exception
                        appraisalValue = 0
                    End Try

                    Try
                        contractorValue = e.Cell.Row.Cells("ContractorValue").Value
                    Catch ex As Exception
                        contractorValue = 0
                    End Try

                    Try
                        communityValue = e.Cell.Row.Cells("CommunityValue").Value
                    Catch ex As Exception
                        communityValue = 0
                    End Try

                    ' The tax product feeds only the percent-damaged choice in this branch and is
                    ' not stored.
                    taxValue = taxAssessment * factorAdjustment

                    If e.Cell.Row.Cells("StructureType").Text = "Residential" Then
                        damageItems = populateDamageItems(CInt(e.Cell.Row.Cells("ResidenceTypeID").Value), replacementCost)
                        computedDamage = handleAdjustmentsRes(replacementCost, damageItems, CInt(e.Cell.Row.Cells("FoundationID").Value), CInt(e.Cell.Row.Cells("RoofingID").Value), CInt(e.Cell.Row.Cells("SuperStructureID").Value), CInt(e.Cell.Row.Cells("HVACID").Value), CInt(e.Cell.Row.Cells("ExteriorFinishID").Value), CInt(e.Cell.Row.Cells("StoryID").Value), CInt(e.Cell.Row.Cells("ResidenceTypeID").Value), foundationValue, superstructureValue, roofValue, exteriorValue, interiorValue, doorsNWindowsValue, cabinetsNCountersValue, floorValue, plumbingValue, electricalValue, appliancesValue, hvacValue, skirtingValue)
                    Else
                        groupNumber = getGroupID(CInt(e.Cell.Row.Cells("StoriesID").Value), CInt(e.Cell.Row.Cells("StructureUseID").Value))
                        damageItems = populateDamageItemsNonRes(groupNumber, replacementCost)
                        computedDamage = handleAdjustmentsNonRes(replacementCost, damageItems, CInt(e.Cell.Row.Cells("SprinklerID").Value), CInt(e.Cell.Row.Cells("ConveyanceID").Value), CInt(e.Cell.Row.Cells("StoriesID").Value), groupNumber, foundationValue, superstructureValue, roofValue, plumbingValue, electricalValue, gypsumValue, hvacValue)
                    End If

                    percentageDamaged = RecalculateRepairPercentage(computedDamage, computedValue)

                    Select Case e.Cell.Row.Cells("CostDetermination").Value
                        Case "Computed Damages"
                            Select Case e.Cell.Row.Cells("ValueDetermination").Value
                                Case "Computed Actual Cash Value"
                                    percentDamaged = RecalculateRepairPercentage(computedDamage, computedValue)
                                Case "Adjusted Tax Assessed Value"
                                    percentDamaged = RecalculateRepairPercentage(computedDamage, taxValue)
                                Case "Professional Appraisal"
                                    percentDamaged = RecalculateRepairPercentage(computedDamage, appraisalValue)
                            End Select
                        Case "Contractor's Estimate"
                            Select Case e.Cell.Row.Cells("ValueDetermination").Value
                                Case "Computed Actual Cash Value"
                                    percentDamaged = RecalculateRepairPercentage(contractorValue, computedValue)
                                Case "Adjusted Tax Assessed Value"
                                    percentDamaged = RecalculateRepairPercentage(contractorValue, taxValue)
                                Case "Professional Appraisal"
                                    percentDamaged = RecalculateRepairPercentage(contractorValue, appraisalValue)
                            End Select
                        Case "Community's Estimate"
                            Select Case e.Cell.Row.Cells("ValueDetermination").Value
                                Case "Computed Actual Cash Value"
                                    percentDamaged = RecalculateRepairPercentage(communityValue, computedValue)
                                Case "Adjusted Tax Assessed Value"
                                    percentDamaged = RecalculateRepairPercentage(communityValue, taxValue)
                                Case "Professional Appraisal"
                                    percentDamaged = RecalculateRepairPercentage(communityValue, appraisalValue)
                            End Select
                    End Select

                    ' And also Depreciation Value
                    BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("DepreciationValue", percentDepreciated, "tblDepreciation", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")
                    BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("ComputedValue", String.Format("{0:C}", computedValue), "tblAssessmentPreview", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")
                    BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("PercentDamaged", CStr(percentDamaged * 100) & "%", "tblAssessmentPreview", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")
                    BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("RepairRecontstruction", CStr(percentageDamaged * 100) & "%", "tblAssessmentPreview", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")
                    BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("ReplacementCost", String.Format("{0:C}", replacementCost), "tblAssessmentPreview", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")
                    BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("ComputedDamage", String.Format("{0:C}", computedDamage), "tblAssessmentPreview", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")

                    loadGrid(True)

                End If

                ' Handle depreciation
                If sColumnName = "DepreciationValueID" Then
                    ' This is an anticipated choice  so don't replace the percent with the user input
                    If CDbl(sFieldValue) <> 2 And CDbl(sFieldValue) <> 9 Then
                        ' Choices 2 and 9 skip everything here and only prompt for an explanation;
                        ' the choice itself was already stored by the generic update. Choice 1
                        ' recomputes from the year of construction. The remaining choices are
                        ' looked up through the utility depreciation functions.
                        Dim percentDepreciated As Double
                        If CDbl(sFieldValue) = 1 Then
                            Dim dep As String
                            ' Residential
                            If e.Cell.Row.Cells("StructureType").Text = "Residential" Then
                                ' The same year-based calculation as the YearOfConstruction
                                ' branch, triggered here by choosing option 1 instead of by
                                ' editing the year.
                                dep = CalculateDeprciationForRes(e.Cell.Row.Cells("YearOfConstruction").Text)
                                ' convert only the percentage itself to a double
                                percentDepreciated = (100.0 - CDbl(dep.Replace("%", ""))) / 100
                                ' It's commercial
                            Else
                                dep = CalculateDeprciationForCommercial(e.Cell.Row.Cells("YearOfConstruction").Text)
                                percentDepreciated = (100.0 - CDbl(dep.Replace("%", ""))) / 100
                            End If
                        Else
                            ' Need to translate from the visual value to the page value
                            Select Case sFieldValue
                                ' The grid choice is shifted down by two before the lookup: 3
                                ' becomes 1, 5 becomes 3 and 8 becomes 6. Any value outside 3 to 8
                                ' that reaches this Select, such as 10, is passed to the lookup
                                ' unchanged.
                                Case 3
                                    sFieldValue = 1
                                Case 4
                                    sFieldValue = 2
                                Case 5
                                    sFieldValue = 3
                                Case 6
                                    sFieldValue = 4
                                Case 7
                                    sFieldValue = 5
                                Case 8
                                    sFieldValue = 6
                            End Select
                            Dim dep As String
                            ' Residential
                            If e.Cell.Row.Cells("StructureType").Text = "Residential" Then
                                ' The looked-up value is the depreciated share, so the remaining
                                ' fraction is 1 minus it; 0.2 gives 0.8. dep is declared as a
                                ' String, so the subtraction relies on implicit numeric
                                ' conversion.
                                dep = BELMETEC.CALMEVIO.BELMETEC.Utilities.getDepreciationPercentageForRes(sFieldValue)
                                percentDepreciated = 1 - dep
                            Else
                                ' Commercial lookups also need a group ID, derived from the
                                ' StoriesID and StructureUseID cell text and passed on as text.
                                Dim groupingID As Integer = BELMETEC.CALMEVIO.BELMETEC.Utilities.getGroupIDForCommercial(CType(e.Cell.Row.Cells("StoriesID").Text, String), CType(e.Cell.Row.Cells("StructureUseID").Text, String))
                                dep = BELMETEC.CALMEVIO.BELMETEC.Utilities.getDepreciationPercentageForCommercial(sFieldValue, CStr(groupingID))
                                percentDepreciated = 1 - dep
                            End If

                        End If
                        ' Both writes reuse the tblDepreciation routing that the depreciation list
                        ' set for this edit, keyed by AssessmentID. Explanation is cleared for
                        ' these choices, while choices 2 and 9 prompt for one instead.
                        BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("DepreciationValue", percentDepreciated, sTableName, sWhereClause, sPrimaryKey)
                        BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("Explanation", "", sTableName, sWhereClause, sPrimaryKey)

                        Dim baseCost As Double = RecalculateBaseCost(e.Cell.Row.Cells("TotalSquareFoot").Value, e.Cell.Row.Cells("LocalMultiplier").Value, e.Cell.Row.Cells("BaseCostPerSqFt").Value)
                        Dim totalRefinements As Double = RecalculateTotalRefinements(e.Cell.Row.Cells("LocalMultiplier").Value, e.Cell.Row.Cells("PropertyID").Text, e.Cell.Row.Cells("qryAssessments.AssessmentID").Text)
                        Dim replacementCost As Double = RecalculateReplacementCost(baseCost, totalRefinements)
                        ' Uses the fraction just determined rather than the DepreciationPercentage
                        ' cell, which still holds its earlier figure at this point.
                        Dim computedValue As Double = RecalculateComputedCashValue(percentDepreciated, replacementCost)

                        ' Handle damage items
                        ' Replacement cost is dependent on the stories and the structure use
                        Dim damageItems As ArrayList = New ArrayList
                        Dim computedDamage As Double = 0
                        Dim taxAssessment As Double = 0
                        Dim taxValue As Double = 0
                        Dim factorAdjustment As Double = 0
                        Dim appraisalValue As Double = 0
                        Dim contractorValue As Double = 0
                        Dim communityValue As Double = 0
                        Dim groupNumber As Integer
                        Dim percentDamaged As Double = 0
                        Dim percentageDamaged As Double = 0

                        Try
                            taxAssessment = e.Cell.Row.Cells("TaxAssessment").Value
                        Catch ex As Exception
                            taxAssessment = 0
                        End Try

                        Try
                            factorAdjustment = e.Cell.Row.Cells("FactorAdjustment").Value
                        Catch ex As Exception
                            factorAdjustment = 0
                        End Try

                        Try
                            appraisalValue = e.Cell.Row.Cells("AppraisalValue").Value
                        Catch ex As Exception
                            appraisalValue = 0
                        End Try

                        Try
                            contractorValue = e.Cell.Row.Cells("ContractorValue").Value
                        Catch ex As Exception
                            contractorValue = 0
                        End Try

                        Try
                            communityValue = e.Cell.Row.Cells("CommunityValue").Value
                        Catch ex As Exception
                            communityValue = 0
                        End Try

                        ' As in the other branches, an unreadable tax cell makes this product 0.
                        taxValue = taxAssessment * factorAdjustment

                        If e.Cell.Row.Cells("StructureType").Text = "Residential" Then
                            damageItems = populateDamageItems(CInt(e.Cell.Row.Cells("ResidenceTypeID").Value), replacementCost)
                            computedDamage = handleAdjustmentsRes(replacementCost, damageItems, CInt(e.Cell.Row.Cells("FoundationID").Value), CInt(e.Cell.Row.Cells("RoofingID").Value), CInt(e.Cell.Row.Cells("SuperStructureID").Value), CInt(e.Cell.Row.Cells("HVACID").Value), CInt(e.Cell.Row.Cells("ExteriorFinishID").Value), CInt(e.Cell.Row.Cells("StoryID").Value), CInt(e.Cell.Row.Cells("ResidenceTypeID").Value), foundationValue, superstructureValue, roofValue, exteriorValue, interiorValue, doorsNWindowsValue, cabinetsNCountersValue, floorValue, plumbingValue, electricalValue, appliancesValue, hvacValue, skirtingValue)
                        Else
                            groupNumber = getGroupID(CInt(e.Cell.Row.Cells("StoriesID").Value), CInt(e.Cell.Row.Cells("StructureUseID").Value))
                            damageItems = populateDamageItemsNonRes(groupNumber, replacementCost)
                            computedDamage = handleAdjustmentsNonRes(replacementCost, damageItems, CInt(e.Cell.Row.Cells("SprinklerID").Value), CInt(e.Cell.Row.Cells("ConveyanceID").Value), CInt(e.Cell.Row.Cells("StoriesID").Value), groupNumber, foundationValue, superstructureValue, roofValue, plumbingValue, electricalValue, gypsumValue, hvacValue)
                        End If

                        ' Recomputed because a new depreciation choice changes computedValue,
                        ' which both percentages use.
                        percentageDamaged = RecalculateRepairPercentage(computedDamage, computedValue)

                        Select Case e.Cell.Row.Cells("CostDetermination").Value
                            Case "Computed Damages"
                                Select Case e.Cell.Row.Cells("ValueDetermination").Value
                                    Case "Computed Actual Cash Value"
                                        percentDamaged = RecalculateRepairPercentage(computedDamage, computedValue)
                                    Case "Adjusted Tax Assessed Value"
                                        percentDamaged = RecalculateRepairPercentage(computedDamage, taxValue)
                                    Case "Professional Appraisal"
                                        percentDamaged = RecalculateRepairPercentage(computedDamage, appraisalValue)
                                End Select
                            Case "Contractor's Estimate"
                                Select Case e.Cell.Row.Cells("ValueDetermination").Value
                                    Case "Computed Actual Cash Value"
                                        percentDamaged = RecalculateRepairPercentage(contractorValue, computedValue)
                                    Case "Adjusted Tax Assessed Value"
                                        percentDamaged = RecalculateRepairPercentage(contractorValue, taxValue)
                                    Case "Professional Appraisal"
                                        percentDamaged = RecalculateRepairPercentage(contractorValue, appraisalValue)
                                End Select
                            Case "Community's Estimate"
                                Select Case e.Cell.Row.Cells("ValueDetermination").Value
                                    Case "Computed Actual Cash Value"
                                        percentDamaged = RecalculateRepairPercentage(communityValue, computedValue)
                                    Case "Adjusted Tax Assessed Value"
                                        percentDamaged = RecalculateRepairPercentage(communityValue, taxValue)
                                    Case "Professional Appraisal"
                                        percentDamaged = RecalculateRepairPercentage(communityValue, appraisalValue)
                                End Select
                        End Select

                        BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("ComputedValue", String.Format("{0:C}", computedValue), "tblAssessmentPreview", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")
                        BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("PercentDamaged", CStr(percentDamaged * 100) & "%", "tblAssessmentPreview", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")
                        BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("RepairRecontstruction", CStr(percentageDamaged * 100) & "%", "tblAssessmentPreview", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")
                        BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("ReplacementCost", String.Format("{0:C}", replacementCost), "tblAssessmentPreview", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")
                        BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("ComputedDamage", String.Format("{0:C}", computedDamage), "tblAssessmentPreview", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")

                        loadGrid(True)
                    Else
                        ' Choices 2 and 9 end here. The choice is stored, DepreciationValue and
                        ' the preview are left as they were, no reload follows, and the user is
                        ' asked for an explanation.
                        theMessage = New frmMessage
                        theMessage.BannerText = "Depreciation Explanation"
                        theMessage.theMessage = "Please enter an explanation for the depreciation."
                        theMessage.ShowDialog()
                    End If

                End If

                ' Handle the depreciation percentage
                If sColumnName = "DepreciationValue" Then
                    ' Reached when DepreciationValue is edited directly or, after the rename
                    ' above, when DepreciationPercentage is edited. In the second case sFieldValue
                    ' already holds the fraction; "40%" arrives as 0.6.
                    Dim baseCost As Double = RecalculateBaseCost(e.Cell.Row.Cells("TotalSquareFoot").Value, e.Cell.Row.Cells("LocalMultiplier").Value, e.Cell.Row.Cells("BaseCostPerSqFt").Value)
                    Dim totalRefinements As Double = RecalculateTotalRefinements(e.Cell.Row.Cells("LocalMultiplier").Value, e.Cell.Row.Cells("PropertyID").Text, e.Cell.Row.Cells("qryAssessments.AssessmentID").Text)
                    Dim replacementCost As Double = RecalculateReplacementCost(baseCost, totalRefinements)
                    ' The fraction goes straight in without reading DepreciationPercentage, so the
                    ' figure just saved and the one used here are the same.
                    Dim computedValue As Double = RecalculateComputedCashValue(CDbl(sFieldValue), replacementCost)

                    ' Handle damage items
                    ' Replacement cost is dependent on the stories and the structure use
                    Dim damageItems As ArrayList = New ArrayList
                    Dim computedDamage As Double = 0
                    Dim taxAssessment As Double = 0
                    Dim taxValue As Double = 0
                    Dim factorAdjustment As Double = 0
                    Dim appraisalValue As Double = 0
                    Dim contractorValue As Double = 0
                    Dim communityValue As Double = 0
                    Dim groupNumber As Integer
                    Dim percentDamaged As Double = 0
                    Dim percentageDamaged As Double = 0

                    Try
                        taxAssessment = e.Cell.Row.Cells("TaxAssessment").Value
                    Catch ex As Exception
                        taxAssessment = 0
                    End Try

                    Try
                        factorAdjustment = e.Cell.Row.Cells("FactorAdjustment").Value
                    Catch ex As Exception
                        factorAdjustment = 0
                    End Try

                    Try
                        appraisalValue = e.Cell.Row.Cells("AppraisalValue").Value
                    Catch ex As Exception
                        appraisalValue = 0
                    End Try

                    Try
                        contractorValue = e.Cell.Row.Cells("ContractorValue").Value
                    Catch ex As Exception
                        contractorValue = 0
                    End Try

                    Try
                        communityValue = e.Cell.Row.Cells("CommunityValue").Value
                    Catch ex As Exception
                        communityValue = 0
                    End Try

                    ' The tax product is used only in the percent-damaged choice below.
                    taxValue = taxAssessment * factorAdjustment

                    If e.Cell.Row.Cells("StructureType").Text = "Residential" Then
                        damageItems = populateDamageItems(CInt(e.Cell.Row.Cells("ResidenceTypeID").Value), replacementCost)
                        computedDamage = handleAdjustmentsRes(replacementCost, damageItems, CInt(e.Cell.Row.Cells("FoundationID").Value), CInt(e.Cell.Row.Cells("RoofingID").Value), CInt(e.Cell.Row.Cells("SuperStructureID").Value), CInt(e.Cell.Row.Cells("HVACID").Value), CInt(e.Cell.Row.Cells("ExteriorFinishID").Value), CInt(e.Cell.Row.Cells("StoryID").Value), CInt(e.Cell.Row.Cells("ResidenceTypeID").Value), foundationValue, superstructureValue, roofValue, exteriorValue, interiorValue, doorsNWindowsValue, cabinetsNCountersValue, floorValue, plumbingValue, electricalValue, appliancesValue, hvacValue, skirtingValue)
                    Else
                        groupNumber = getGroupID(CInt(e.Cell.Row.Cells("StoriesID").Value), CInt(e.Cell.Row.Cells("StructureUseID").Value))
                        damageItems = populateDamageItemsNonRes(groupNumber, replacementCost)
                        computedDamage = handleAdjustmentsNonRes(replacementCost, damageItems, CInt(e.Cell.Row.Cells("SprinklerID").Value), CInt(e.Cell.Row.Cells("ConveyanceID").Value), CInt(e.Cell.Row.Cells("StoriesID").Value), groupNumber, foundationValue, superstructureValue, roofValue, plumbingValue, electricalValue, gypsumValue, hvacValue)
                    End If

                    ' A new depreciation changes computedValue, so RepairRecontstruction changes
                    ' even when computedDamage does not.
                    percentageDamaged = RecalculateRepairPercentage(computedDamage, computedValue)

                    Select Case e.Cell.Row.Cells("CostDetermination").Value
                        Case "Computed Damages"
                            Select Case e.Cell.Row.Cells("ValueDetermination").Value
                                Case "Computed Actual Cash Value"
                                    percentDamaged = RecalculateRepairPercentage(computedDamage, computedValue)
                                Case "Adjusted Tax Assessed Value"
                                    percentDamaged = RecalculateRepairPercentage(computedDamage, taxValue)
                                Case "Professional Appraisal"
                                    percentDamaged = RecalculateRepairPercentage(computedDamage, appraisalValue)
                            End Select
                        Case "Contractor's Estimate"
                            Select Case e.Cell.Row.Cells("ValueDetermination").Value
                                Case "Computed Actual Cash Value"
                                    percentDamaged = RecalculateRepairPercentage(contractorValue, computedValue)
                                Case "Adjusted Tax Assessed Value"
                                    percentDamaged = RecalculateRepairPercentage(contractorValue, taxValue)
                                Case "Professional Appraisal"
                                    percentDamaged = RecalculateRepairPercentage(contractorValue, appraisalValue)
                            End Select
                        Case "Community's Estimate"
                            Select Case e.Cell.Row.Cells("ValueDetermination").Value
                                Case "Computed Actual Cash Value"
                                    percentDamaged = RecalculateRepairPercentage(communityValue, computedValue)
                                Case "Adjusted Tax Assessed Value"
                                    percentDamaged = RecalculateRepairPercentage(communityValue, taxValue)
                                Case "Professional Appraisal"
                                    percentDamaged = RecalculateRepairPercentage(communityValue, appraisalValue)
                            End Select
                    End Select

                    ' Written after the DepreciationValue save made by the generic update, so the
                    ' stored fraction and the preview figures agree.
                    BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("ComputedValue", String.Format("{0:C}", computedValue), "tblAssessmentPreview", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")
                    BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("PercentDamaged", CStr(percentDamaged * 100) & "%", "tblAssessmentPreview", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")
                    BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("RepairRecontstruction", CStr(percentageDamaged * 100) & "%", "tblAssessmentPreview", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")
                    BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("ReplacementCost", String.Format("{0:C}", replacementCost), "tblAssessmentPreview", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")
                    BELMETEC.CALMEVIO.BELMETEC.Utilities.UpdateBulkDataEdits("ComputedDamage", String.Format("{0:C}", computedDamage), "tblAssessmentPreview", e.Cell.Row.Cells("qryAssessments.AssessmentID").Text, "AssessmentID")

                    loadGrid(True)

                End If
            End If

        Catch ex As Exception
            ' Shows only the exception text. Writes made before the failure are not undone, and
            ' loadGrid is not called on this path.
            MsgBox(ex.Message)
        End Try
    End Sub


End Class
