' Computes the valuation and damage figures behind the assessment form, and maps grid column names
' to database tables and key filters. A depreciation percent, either derived from age by
' CalculateDepreciation or entered, passes through populateDepreciationPercentage, which stores
' the remaining-value fraction in the shared DepreciationValue field. calculateComputedCashValue
' multiplies a replacement cost by that field, so it has to run after the fraction is set.
' GetPercentDamaged and GetPercentDamagedOther return nothing; they publish the damage ratio, its
' display text, the substantial-damage verdict and a repair/reconstruction percent through the
' gpd_ fields. findTableForColumn and getWhereValue together give a table name and a WHERE clause
' keyed by property or assessment id.
Option Explicit On

Imports System
Imports BELMETEC
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win
Imports Microsoft.ApplicationBlocks.ExceptionManagement
Imports Microsoft.VisualBasic

Partial Public Class frmMasterQC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scales a replacement cost by DepreciationValue, the remaining-value fraction left by
    ''' populateDepreciationPercentage, and returns it as a currency string in the current culture.
    ''' For example, a fraction of 0.66 and a cost of "200000" give 132000, formatted as currency.
    ''' </summary>
    Private Function calculateComputedCashValue(ByVal TotalReplacementCost As String) As String

        Dim myComputedCash As String = ""

        ' An empty cost is treated as zero, so the result is a formatted zero rather than a
        ' conversion error.
        If TotalReplacementCost = "" Then
            TotalReplacementCost = "0"
        End If

        myComputedCash = String.Format("{0:C}", Math.Round((DepreciationValue * CDbl(TotalReplacementCost)), 2))

        ' The currency text is parsed back to a number, rounded again and reformatted, so the
        ' returned string always carries exactly two decimals.
        Dim finalValue As Double = Math.Round(CDbl(myComputedCash), 2)
        myComputedCash = String.Format("{0:C}", finalValue)

        Return myComputedCash

    End Function

    ''' <summary>
    ''' Multiplies a tax assessment by an adjustment factor and returns the product as currency. The
    ''' "%" is only stripped and the number is used as given, so "$100,000" with "1.2" yields
    ''' 120000.
    ''' </summary>
    Private Function HandleTaxValue(ByVal TaxAssessment As String, ByVal FactorAdjustment As String) As String
        Dim TaxAdjustmentValue As String = String.Empty

        Try
            ' Currency symbol and thousands separators are removed so that CDbl can read values
            ' already shown as currency.
            Dim tValue As Double = CDbl(TaxAssessment.Replace("$", "").Replace(",", ""))
            Dim TaxAdjustmentFactor As Double = CDbl(FactorAdjustment.Replace("%", ""))

            Dim ComputedFactor As Double = tValue * TaxAdjustmentFactor

            ' A negative product, or any parse failure swallowed by the Catch, leaves the result
            ' as String.Empty.
            If ComputedFactor >= 0 Then
                TaxAdjustmentValue = String.Format("{0:C}", ComputedFactor)
            End If

        Catch ex As Exception

        End Try

        Return TaxAdjustmentValue
    End Function


    ''' <summary>
    ''' Returns a whole-number depreciation percent from the age of the structure. Each year since
    ''' construction adds 2.08 for "NonResidential" or 1.14 for "Residential"; any other type yields
    ''' "0".
    ''' </summary>
    Private Function CalculateDepreciation(ByVal structureType As String, ByVal yearOfConstruction As String) As String

        Dim depreciation As Double = 0
        Dim startYear As Integer = CInt(yearOfConstruction)
        Dim endYear As Integer = System.DateTime.Today.Year
        Dim totalYears As Integer = endYear - startYear
        Dim i As Integer
        Try

            ' A construction year in the current year or later gives zero years, so no
            ' depreciation accrues.
            If totalYears > 0 Then
                If structureType = "NonResidential" Then
                    '2.08% per year
                    For i = 1 To totalYears
                        depreciation = depreciation + 2.08
                    Next
                ElseIf structureType = "Residential" Then
                    '1.14% per year
                    For i = 1 To totalYears
                        depreciation = depreciation + 1.14
                    Next
                End If
            End If

            ' Math.Round rounds to the nearest whole percent, using banker's rounding at
            ' midpoints. A residential building aged 30 years gives 34.2, which rounds to 34.
            depreciation = Math.Round(depreciation)

            ' Depreciation is capped at 100. A non-residential building aged 50 years gives 104,
            ' which is capped to 100.
            If depreciation > 100 Then
                depreciation = 100
            End If

            Return CType(depreciation, String)

        Catch ex As Exception
            Return CType(depreciation, String)
        End Try
    End Function

    ''' <summary>
    ''' Turns the chosen depreciation method into the percent text shown in the grid. For the
    ''' age-based method it also sets the shared DepreciationValue that calculateComputedCashValue
    ''' depends on.
    ''' </summary>
    Private Function populateDepreciationPercentage(ByVal DepBasedOnAge As String,
                                                    ByVal depDeterminationValue As String,
                                                    ByVal depExplanation As String) As String

        Dim DepPercentage As String = ""
        Dim depValue As Double = 0.0

        Select Case depDeterminationValue
            Case 1, "Based on age of structure"

                ' An age-based input of "34" becomes "34%" and sets DepreciationValue to (100 -
                ' 34) / 100 = 0.66. An input of "100" sets it to 0, which later makes the computed
                ' cash value zero. When the input is zero or less, DepreciationValue keeps its
                ' previous value.
                If CDbl(DepBasedOnAge) > 0 Then
                    DepPercentage = DepBasedOnAge + "%"
                    depValue = (100 - CInt(DepPercentage.Replace("%", ""))) / 100
                    DepreciationValue = depValue
                Else
                    DepPercentage = ""
                End If

            Case 2, "Other"
                ' For the "Other" method a modal prompt is raised when no explanation is given.
                ' DepPercentage stays empty and DepreciationValue is not changed.
                If depExplanation.Length < 1 Then
                    theMessage = New frmMessage
                    theMessage.BannerText = "Depreciation Explanation"
                    theMessage.theMessage = "Please enter an explanation for the depreciation in column 'Depreciation Explanation'."
                    theMessage.ShowDialog()
                End If
        End Select

        Try
            ' An empty, non-numeric or non-positive percent collapses to "", because CDbl("")
            ' throws and the Catch clears the value.
            If CDbl(DepPercentage.Replace("%", "")) <= 0 Then
                DepPercentage = ""
            End If
        Catch ex As Exception
            DepPercentage = ""
        End Try


        Return DepPercentage
    End Function

    ''' <summary>
    ''' Computes the damage ratio from computed repairs and computed cash value, then writes the
    ''' ratio, its text, the verdict, the formatted repair total and the repair/reconstruction
    ''' percent into the gpd_ fields. dMessage is the default verdict used when no ratio can be
    ''' computed.
    ''' </summary>
    Public Sub GetPercentDamaged(ByVal dMessage As String,
                                 ByVal computedDamages As String,
                                 ByVal valueOfBuilding As String,
                                 ByVal computedCashValue As String,
                                 ByVal DepBasedOnAge As String,
                                 ByVal depreciationDetermination As String)

        If computedDamages = "" Then
            computedDamages = "0"
        End If

        If DepBasedOnAge = "" Then
            DepBasedOnAge = "0"
        End If

        ' computedCashValue has no empty-string guard, unlike the two inputs above it, so it must
        ' already hold a number or currency text.
        gpd_totalRepairs = CDbl(computedDamages)
        gpd_totalValue = CDbl(computedCashValue)

        ' Get the Percent Damaged.
        gpd_DamageMessage = dMessage
        ' These are the defaults used when either total is zero. In that case the verdict stays as
        ' the caller's dMessage.
        gpd_percentDamaged = "0"
        gpd_PercentDamagedText = String.Format("{0:0.0 %}", gpd_percentDamaged)
        gpd_repairReconstruction = "0%"

        ' Make sure that there were values.
        If gpd_totalRepairs > 0 And gpd_totalValue > 0 Then
            gpd_percentDamaged = ""
            gpd_DamageMessage = ""
            gpd_repairReconstruction = ""

            Try
                ' The ratio is repairs over value, capped at 1. For example, 30000 / 120000 =
                ' 0.25. Because both totals are positive here, the negative guard below never
                ' fires from the division itself.
                gpd_percentDamaged = (gpd_totalRepairs / gpd_totalValue)
                If (CDbl(gpd_percentDamaged) * 100) > 100 Then
                    gpd_percentDamaged = 1
                End If
                If CDbl(gpd_percentDamaged) > 100 Then
                    gpd_percentDamaged = 1
                End If
                If CDbl(gpd_percentDamaged) < 0 Then
                    gpd_percentDamaged = 0
                End If
            Catch ex As Exception
                gpd_percentDamaged = 0
            End Try


            gpd_repairReconstruction = ""
        ElseIf CDbl(DepBasedOnAge.Replace("%", "")) = 100 And
            depreciationDetermination = "Based on age of structure" And
            gpd_totalRepairs > 0 Then
            ' This covers a building fully depreciated by age. Its computed cash value is zero, so
            ' the ratio above cannot be formed, yet any repair cost makes it 100% and
            ' substantially damaged.
            gpd_percentDamaged = 1.0
            gpd_PercentDamagedText = String.Format("{0:0.0 %}", gpd_percentDamaged)
            gpd_DamageMessage = "Substantially Damaged"
            gpd_repairReconstruction = "100%"
        End If

        ' When the caller passes "Data Entry Incomplete" and no ratio was computed, that message
        ' replaces the percent text. Otherwise the "0.0 %" format multiplies by 100, so 0.25 shows
        ' as "25.0 %".
        If gpd_percentDamaged = 0 And gpd_DamageMessage = "Data Entry Incomplete" Then
            gpd_PercentDamagedText = "Data Entry Incomplete"
        ElseIf gpd_DamageMessage <> "Data Entry Incomplete" Then
            gpd_PercentDamagedText = String.Format("{0:0.0 %}", gpd_percentDamaged)
        End If

        ' When a ratio exists, the verdict is recomputed from a threshold that is strictly above
        ' 50%. A ratio of exactly 0.5 therefore reads "Not Substantially Damaged", and 0.7 reads
        ' "Substantially Damaged".
        If gpd_totalRepairs > 0 And gpd_totalValue > 0 Then
            If (gpd_percentDamaged * 100) > 50 Then
                gpd_DamageMessage = "Substantially Damaged"
            Else
                gpd_DamageMessage = "Not Substantially Damaged"
            End If
        End If

        ' From here on gpd_totalRepairs holds currency text instead of a number.
        gpd_totalRepairs = String.Format("{0:C}", gpd_totalRepairs)

        ' Get the Percent Damaged.
        If gpd_repairReconstruction <> "TBD" Then
            Dim tempPercentDamaged As String
            Try

                ' The repair/reconstruction percent is derived again from the raw input strings,
                ' not from the capped ratio. For example, "45000" over "150000" gives "30.0 %". A
                ' zero cash value gives "0 %", and any conversion failure gives "TBD".
                If gpd_percentDamaged = 1 Then
                    tempPercentDamaged = "100 %"
                Else
                    Dim mDamage As String = Replace(computedDamages, "%", "")
                    Dim mCash As String = Replace(computedCashValue, "%", "")
                    If mCash = 0 Then
                        tempPercentDamaged = "0 %"
                    Else
                        tempPercentDamaged = String.Format("{0:0.0 %}", mDamage / mCash)
                    End If

                End If
            Catch ex As Exception
                tempPercentDamaged = "TBD"
            End Try

            gpd_repairReconstruction = tempPercentDamaged

        End If

    End Sub


    ''' <summary>
    ''' Variant of GetPercentDamaged in which ID arguments choose the source of the building value
    ''' and of the repair cost. The later steps match GetPercentDamaged apart from one extra cap on
    ''' the reconstruction percent.
    ''' </summary>
    Public Sub GetPercentDamagedOther(ByVal dMessage As String,
                                 ByVal costOFRepairsID As Integer,
                                 ByVal computedDamages As Integer,
                                 ByVal contractorsEstimate As Integer,
                                 ByVal communityEstimate As Integer,
                                 ByVal valueOfBuildingID As String,
                                 ByVal computedCashValue As String,
                                 ByVal taxValue As Integer,
                                 ByVal professionalAppraisal As Integer,
                                 ByVal DepBasedOnAge As String,
                                 ByVal depreciationDetermination As String,
                                 ByVal TaxFactor As Integer)

        ' compute the total value of the building
        Select Case (valueOfBuildingID)
            ' Value source is "1" for the computed cash value, "2" for the tax value times
            ' TaxFactor (100000 with a factor of 2 gives 200000) and "3" for the professional
            ' appraisal. There is no Case Else, so with any other ID gpd_totalValue keeps whatever
            ' an earlier call left in it.
            Case "1"
                If IsNumeric(computedCashValue) Then
                    gpd_totalValue = CDbl(computedCashValue)
                End If
            Case "2"
                If IsNumeric(taxValue) Then
                    gpd_totalValue = (CDbl(taxValue) * TaxFactor)
                End If
            Case "3"
                If IsNumeric(professionalAppraisal) Then
                    gpd_totalValue = professionalAppraisal
                End If
        End Select

        ' Compute the Repair Costs.
        Select Case (costOFRepairsID)
            ' Repair source is "1" for computed damages, "2" for the contractor's estimate and "3"
            ' for the community estimate. As with the value, an unmatched ID leaves
            ' gpd_totalRepairs from the previous call.
            Case "1"
                If IsNumeric(computedDamages) Then
                    gpd_totalRepairs = computedDamages
                End If
            Case "2"
                If IsNumeric(contractorsEstimate) Then
                    gpd_totalRepairs = contractorsEstimate
                End If
            Case "3"
                If IsNumeric(communityEstimate) Then
                    gpd_totalRepairs = communityEstimate
                End If
        End Select

        ' Negative computed damages are clamped here, but they only feed the repair/reconstruction
        ' percent at the end and not the selected repair total.
        If computedDamages <= 0 Then
            computedDamages = 0
        End If

        If DepBasedOnAge = "" Then
            DepBasedOnAge = "0"
        End If

        ' Get the Percent Damaged.
        gpd_DamageMessage = dMessage
        ' From here on the logic matches GetPercentDamaged: defaults, the capped ratio, the
        ' fully-depreciated case, the text and the verdict at the 50% threshold.
        gpd_percentDamaged = "0"
        gpd_PercentDamagedText = String.Format("{0:0.0 %}", gpd_percentDamaged)
        gpd_repairReconstruction = "0%"

        ' Make sure that there were values.
        If gpd_totalRepairs > 0 And gpd_totalValue > 0 Then
            gpd_percentDamaged = ""
            gpd_DamageMessage = ""
            gpd_repairReconstruction = ""

            Try
                gpd_percentDamaged = (gpd_totalRepairs / gpd_totalValue)
                If (CDbl(gpd_percentDamaged) * 100) > 100 Then
                    gpd_percentDamaged = 1
                End If
                If CDbl(gpd_percentDamaged) > 100 Then
                    gpd_percentDamaged = 1
                End If
                If CDbl(gpd_percentDamaged) < 0 Then
                    gpd_percentDamaged = 0
                End If
            Catch ex As Exception
                gpd_percentDamaged = 0
            End Try


            gpd_repairReconstruction = ""

        ElseIf CDbl(DepBasedOnAge.Replace("%", "")) = 100 And
            depreciationDetermination = "Based on age of structure" And
            gpd_totalRepairs > 0 Then
            gpd_percentDamaged = 1.0
            gpd_PercentDamagedText = String.Format("{0:0.0 %}", gpd_percentDamaged)
            gpd_DamageMessage = "Substantially Damaged"
            gpd_repairReconstruction = "100%"

        End If

        If gpd_percentDamaged = 0 And gpd_DamageMessage = "Data Entry Incomplete" Then
            gpd_PercentDamagedText = "Data Entry Incomplete"
        ElseIf gpd_DamageMessage <> "Data Entry Incomplete" Then
            gpd_PercentDamagedText = String.Format("{0:0.0 %}", (gpd_percentDamaged * 1))

        End If

        If gpd_totalRepairs > 0 And gpd_totalValue > 0 Then
            If (gpd_percentDamaged * 100) > 50 Then
                gpd_DamageMessage = "Substantially Damaged"
            Else
                gpd_DamageMessage = "Not Substantially Damaged"
            End If
        End If

        gpd_totalRepairs = String.Format("{0:C}", gpd_totalRepairs)

        ' Get the Percent Damaged.
        If gpd_repairReconstruction <> "TBD" Then
            Dim tempPercentDamaged As String
            Try

                If gpd_percentDamaged = 1 Then
                    tempPercentDamaged = "100 %"
                Else
                    ' This percent always uses computedDamages and computedCashValue, whichever
                    ' sources were selected for gpd_totalRepairs and gpd_totalValue above.
                    Dim mDamage As String = Replace(computedDamages, "%", "")
                    Dim mCash As String = Replace(computedCashValue, "%", "")
                    If mCash = 0 Then
                        tempPercentDamaged = "0 %"
                    ElseIf CDbl(mDamage) > CDbl(mCash) Then
                        tempPercentDamaged = "100 %"
                    Else
                        tempPercentDamaged = String.Format("{0:0.0 %}", (mDamage / mCash))
                    End If

                End If
            Catch ex As Exception
                tempPercentDamaged = "TBD"
            End Try

            gpd_repairReconstruction = tempPercentDamaged

        End If

    End Sub


    ''' <summary>
    ''' Returns the name of the table that owns a column by checking the per-table column-name
    ''' arrays in a fixed order; the first array containing the name wins. No match, or an exception
    ''' such as a missing array, returns "". Every name it can return is handled by getWhereValue.
    ''' </summary>
    Private Function findTableForColumn(ByVal columnName As String) As String

        ''Property
        ''PropertyAddress
        ''OwnerAddress
        ''Assessment
        ''NFIPInfo
        ''AssessmentRefinement
        ''AdditionalAdjustments
        ''Depreciation
        ''AssessmentDamage
        ''AssessmentPreview
        ''Inspector

        Dim tempTable As String = ""
        ' i is the array index; the For variable only counts iterations. i is set back to 0 after
        ' each table block so the next array is read from its start.
        Dim i As Integer = 0
        Dim continueProcess As Boolean = True
        Dim tempString As VariantType

        Try
            ''check Property Table
            If continueProcess Then
                ' The comparison is an exact string equality, so a column named in several arrays
                ' always resolves to the earliest table checked.
                For tempString = 0 To arrayOfTablePropertyColumnNames.Length - 1
                    If columnName = arrayOfTablePropertyColumnNames(i).ToString() Then
                        tempTable = "tblProperty"
                        continueProcess = False
                        Exit For
                    End If
                    i = i + 1
                Next
                i = 0
            End If

            ''check PropertyAddress Table
            If continueProcess Then
                For tempString = 0 To arrayOfTablePropertyAddressColumnNames.Length - 1
                    If columnName = arrayOfTablePropertyAddressColumnNames(i).ToString() Then
                        tempTable = "tblPropertyAddress"
                        continueProcess = False
                        Exit For
                    End If
                    i = i + 1
                Next
                i = 0
            End If

            ''check OwnerAddress Table
            If continueProcess Then
                For tempString = 0 To arrayOfTableOwnerAddressColumnNames.Length - 1
                    If columnName = arrayOfTableOwnerAddressColumnNames(i).ToString() Then
                        tempTable = "tblOwnerAddress"
                        continueProcess = False
                        Exit For
                    End If
                    i = i + 1
                Next
                i = 0
            End If

            ''check Assessment Table
            If continueProcess Then
                For tempString = 0 To arrayOfTableAssessmentColumnNames.Length - 1
                    If columnName = arrayOfTableAssessmentColumnNames(i).ToString() Then
                        tempTable = "tblAssessment"
                        continueProcess = False
                        Exit For
                    End If
                    i = i + 1
                Next
                i = 0
            End If

            ''check AssessmentPreview Table
            If continueProcess Then
                For tempString = 0 To arrayOfTableAssessmentPreviewColumnNames.Length - 1
                    If columnName = arrayOfTableAssessmentPreviewColumnNames(i).ToString() Then
                        tempTable = "tblAssessmentPreview"
                        continueProcess = False
                        Exit For
                    End If
                    i = i + 1
                Next
                i = 0
            End If


            ''check Inspector Table
            If continueProcess Then
                For tempString = 0 To arrayOfTableInspectorColumnNames.Length - 1
                    If columnName = arrayOfTableInspectorColumnNames(i).ToString() Then
                        tempTable = "tblInspector"
                        continueProcess = False
                        Exit For
                    End If
                    i = i + 1
                Next
                i = 0
            End If

            ''check NFIPInfo Table
            If continueProcess Then
                For tempString = 0 To arrayOfTableNFIPInfoColumnNames.Length - 1
                    If columnName = arrayOfTableNFIPInfoColumnNames(i).ToString() Then
                        tempTable = "tblNFIPInfo"
                        continueProcess = False
                        Exit For
                    End If
                    i = i + 1
                Next
                i = 0
            End If


            ''check AssessmentRefinement Table
            If continueProcess Then
                For tempString = 0 To arrayOfTableAssessmentRefinementColumnNames.Length - 1
                    If columnName = arrayOfTableAssessmentRefinementColumnNames(i).ToString() Then
                        tempTable = "tblAssessment_Refinement"
                        continueProcess = False
                        Exit For
                    End If
                    i = i + 1
                Next
                i = 0
            End If

            ''check AdditionalAdjustments Table
            If continueProcess Then
                For tempString = 0 To arrayOfTableAdditionalAdjustmentsColumnNames.Length - 1
                    If columnName = arrayOfTableAdditionalAdjustmentsColumnNames(i).ToString() Then
                        tempTable = "tblAdditionalAdjustments"
                        continueProcess = False
                        Exit For
                    End If
                    i = i + 1
                Next
                i = 0
            End If

            ''check Depreciation Table
            If continueProcess Then
                For tempString = 0 To arrayOfTableDepreciationColumnNames.Length - 1
                    If columnName = arrayOfTableDepreciationColumnNames(i).ToString() Then
                        tempTable = "tblDepreciation"
                        continueProcess = False
                        Exit For
                    End If
                    i = i + 1
                Next
                i = 0
            End If

            ''check AssessmentDamage Table
            If continueProcess Then
                For tempString = 0 To arrayOfTableAssessmentDamageColumnNames.Length - 1
                    If columnName = arrayOfTableAssessmentDamageColumnNames(i).ToString() Then
                        tempTable = "tblAssessment_Damage"
                        continueProcess = False
                        Exit For
                    End If
                    i = i + 1
                Next
                i = 0
            End If

            ''check tblAdjustments Table
            If continueProcess Then
                For tempString = 0 To arrayOfTableAdjustmentsColumnNames.Length - 1
                    If columnName = arrayOfTableAdjustmentsColumnNames(i).ToString() Then
                        tempTable = "tblAdjustments"
                        continueProcess = False
                        Exit For
                    End If
                    i = i + 1
                Next
                i = 0
            End If

            ''check arrayOfTableOutputSummaryColumnNames Table
            If continueProcess Then
                For tempString = 0 To arrayOfTableOutputSummaryColumnNames.Length - 1
                    If columnName = arrayOfTableOutputSummaryColumnNames(i).ToString() Then
                        tempTable = "tblOutputSummary"
                        continueProcess = False
                        Exit For
                    End If
                    i = i + 1
                Next
                i = 0
            End If


        Catch ex As Exception

        End Try

        ' An exception thrown before any match leaves tempTable empty, which getWhereValue also
        ' turns into an empty clause.
        Return tempTable

    End Function

    ''' <summary>
    ''' Builds a WHERE clause with a leading space, ready to append to a statement on the given
    ''' table. Property-level tables filter on PropertyId and assessment-level tables on
    ''' AssessmentId.
    ''' </summary>
    Private Function getWhereValue(ByVal tableName As String, ByVal propID As String, ByVal assessmentID As String) As String
        Dim whereValue As String = ""
        Try
            Select Case tableName
                ' Each single quote in the id is doubled so the value stays inside its SQL string
                ' literal; for example, O'Neil becomes O''Neil.
                Case "tblProperty",
                    "tblPropertyAddress",
                    "tblOwnerAddress",
                    "tblNFIPInfo",
                    "tblAdjustments"
                    'Use propid
                    whereValue = " Where PropertyId = '" & Replace(propID, "'", "''") & "'"
                    Return whereValue
                Case "tblAssessment",
                    "tblAssessmentPreview",
                    "tblInspector",
                    "tblAssessment_Refinement",
                    "tblAdditionalAdjustments",
                    "tblDepreciation",
                    "tblAssessment_Damage",
                    "tblOutputSummary"
                    'Use assessmentid
                    whereValue = " Where AssessmentId = '" & Replace(assessmentID, "'", "''") & "'"
            End Select
        Catch ex As Exception

        End Try

        ' A table name outside both lists, including "", produces an empty clause.
        Return whereValue

    End Function

End Class
