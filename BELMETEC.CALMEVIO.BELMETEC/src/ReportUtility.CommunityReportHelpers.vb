' Builds the DataTables behind a community report and works out the values shown in their cells.
' createPropertyTable lists properties. Its output, whose first column is the property ID, is the
' input of createAssessmentTable, which adds one row per assessment preview of each property. Both
' builders read shared class fields for the zip filter, structure type, damage range and row
' filters, and both advance a shared progress counter that raises a flag as rows are processed.
' The remaining functions fill single cells (community name, owner name, residence type or
' structure use, default image path), most of them falling back to "Not Provided" or a placeholder
' when data is missing.
Imports System.Data.OleDb
Partial Public Class ReportUtility
    Inherits DataAccess

    ''' <summary>
    ''' Looks up every CommunityName row stored for the given community ID and returns the name that
    ''' occurs most often. A Nothing ID is sent as an empty string parameter. All rows are loaded
    ''' into a DataTable before the connection closes, so the counting below works only on memory.
    ''' </summary>
    Public Shared Function getCommunityName(ByVal NFIPID As String) As String
        Dim communityName As String = ""
        Dim rdr As OleDbDataReader
        Dim theCommand As OleDbCommand
        Dim theNames As String
        Dim theName As String
        Dim currentCount As Integer
        Dim compareCount As Integer
        Dim theDataTable As DataTable = New DataTable
        ' The connection comes from the "Local" entry of DataAccess.ConnectionString and is opened
        ' and closed within this method.
        Dim theConnection As OleDbConnection = New OleDbConnection(DataAccess.ConnectionString("Local"))

        theConnection.Open()

        ' OleDb binds the positional ? placeholder by order, not by the "@CommunityID" name. ORDER
        ' BY puts identical names next to each other, which the run counting below depends on.
        theNames = "Select CommunityName FROM tblNFIPInfo Where CommunityID = ? ORDER BY tblNFIPInfo.CommunityName"

        theCommand = New OleDbCommand(theNames, theConnection)
        theCommand.CommandType = CommandType.Text
        theCommand.Parameters.AddWithValue("@CommunityID", If(NFIPID, ""))
        rdr = theCommand.ExecuteReader()

        ' Load reads every row before the reader and connection are closed; if ExecuteReader or
        ' Load throws, neither is closed by this method.
        theDataTable.Load(rdr)
        rdr.Close()
        theConnection.Close()

        ' Zero or one row takes this branch. With one row its name is returned directly. With zero
        ' rows, Rows(0) throws, so the ID has to exist in tblNFIPInfo.
        If Not theDataTable.Rows.Count > 1 Then
            theName = theDataTable.Rows(0)(0)
        Else
            theName = ""
            ' counted maps each name to the length of its run of adjacent equal rows, and
            ' compareCount always points at the row after dtrow, so each row is compared with its
            ' successor. Example with rows A, A, B: the first A sees A next and raises
            ' currentCount to 2, the second A sees B and stores A=2, and B, being last, stores
            ' B=1.
            Dim counted As New Hashtable
            currentCount = 1
            compareCount = 1
            For Each dtrow As DataRow In theDataTable.Rows
                Try
                    ' The last row has no following row, so it always closes the current run.
                    ' Hashtable.Add throws on a key already present, and the empty Catch swallows
                    ' it, so only the first count stored for a name is kept.
                    If compareCount < theDataTable.Rows.Count AndAlso dtrow(0).ToString = theDataTable.Rows(compareCount)(0).ToString Then
                        currentCount = currentCount + 1
                        compareCount = compareCount + 1
                        Continue For
                    Else
                        counted.Add(dtrow(0), currentCount)
                        currentCount = 1
                        compareCount = compareCount + 1
                    End If
                Catch ex As Exception

                End Try
            Next
            ' Uses a strict greater-than, so on a tie the winner is whichever entry the Hashtable
            ' enumerates first, an order unrelated to the alphabetical sort. With A=2 and B=1 the
            ' result is A.
            Dim maxValue As Integer = 0
            For Each entry As DictionaryEntry In counted
                If entry.Value > maxValue Then
                    maxValue = entry.Value
                    theName = entry.Key
                End If
            Next
        End If

        Return theName
    End Function

    ''' <summary>
    ''' Builds the PropertyData table with one row per property and five string columns filled by
    ''' position, so item indexes 0 to 4 must follow the order in which the columns are added.
    ''' Suffix, state, county and NFIP values are fetched separately for every property inside the
    ''' loop.
    ''' </summary>
    Public Shared Function createPropertyTable() As DataTable
        Dim thePropertyTable As DataTable
        Dim thePropertyID, theStreetAddress, theNFIPID, theCityState, theCounty As DataColumn
        Dim theProperties As ThePropertyCollection = New ThePropertyCollection
        Dim propertyNFIPInfoDV, propertyStreetDV As DataView
        thePropertyTable = New DataTable

        thePropertyID = New DataColumn
        thePropertyID.DataType = System.Type.GetType("System.String")
        thePropertyID.ColumnName = "PropertyID"
        thePropertyTable.Columns.Add(thePropertyID)

        theStreetAddress = New DataColumn
        theStreetAddress.DataType = System.Type.GetType("System.String")
        theStreetAddress.ColumnName = "PropertyAddress"
        thePropertyTable.Columns.Add(theStreetAddress)

        theNFIPID = New DataColumn
        theNFIPID.DataType = System.Type.GetType("System.String")
        theNFIPID.ColumnName = "NFIPIDProperty"
        thePropertyTable.Columns.Add(theNFIPID)

        theCityState = New DataColumn
        theCityState.DataType = System.Type.GetType("System.String")
        theCityState.ColumnName = "CityState"
        thePropertyTable.Columns.Add(theCityState)

        theCounty = New DataColumn
        theCounty.DataType = System.Type.GetType("System.String")
        theCounty.ColumnName = "County"
        thePropertyTable.Columns.Add(theCounty)

        theProperties = TheProperty.getAllProperties


        Dim theRow As DataRow

        For Each Prop As TheProperty In theProperties
            ' With zip filtering on, a property is kept only if its Zip contains zipFilter as a
            ' substring, so "123" keeps both "12345" and "91234". Both branches fill the row the
            ' same way.
            If filterByZip Then
                If Prop.ThePropertyAddress.Zip.Contains(zipFilter) Then
                    theRow = thePropertyTable.NewRow
                    theRow.Item(0) = Prop.ThePropertyID
                    theRow.Item(1) = Prop.ThePropertyAddress.AddressLine1 & " " & Prop.ThePropertyAddress.AddressLine2 & " " & StreetSuffix.getStreetSuffix(Prop.ThePropertyAddress.StreetSuffixID).StreetSuffix & ", " & Prop.ThePropertyAddress.City & ", " & State.getState(Prop.ThePropertyAddress.StateID).StateAbb & " " & Prop.ThePropertyAddress.Zip
                    ' The NFIPIDProperty column holds CommunityNameID from the NFIP info found for
                    ' this property.
                    theRow.Item(2) = NFIPInfo.getNFIPInfoByPropertyID(Prop.ThePropertyID).CommunityNameID
                    theRow.Item(3) = Prop.ThePropertyAddress.City & ", " & State.getState(Prop.ThePropertyAddress.StateID).StateAbb
                    theRow.Item(4) = County.getCounty(Prop.ThePropertyAddress.CountyID).County
                    thePropertyTable.Rows.Add(theRow)
                End If
            Else
                theRow = thePropertyTable.NewRow
                theRow.Item(0) = Prop.ThePropertyID
                theRow.Item(1) = Prop.ThePropertyAddress.AddressLine1 & " " & Prop.ThePropertyAddress.AddressLine2 & " " & StreetSuffix.getStreetSuffix(Prop.ThePropertyAddress.StreetSuffixID).StreetSuffix & ", " & Prop.ThePropertyAddress.City & ", " & State.getState(Prop.ThePropertyAddress.StateID).StateAbb & " " & Prop.ThePropertyAddress.Zip
                theRow.Item(2) = NFIPInfo.getNFIPInfoByPropertyID(Prop.ThePropertyID).CommunityNameID
                theRow.Item(3) = Prop.ThePropertyAddress.City & ", " & State.getState(Prop.ThePropertyAddress.StateID).StateAbb
                theRow.Item(4) = County.getCounty(Prop.ThePropertyAddress.CountyID).County
                thePropertyTable.Rows.Add(theRow)
            End If
            ' When the counter reaches onePercentValue, incrementProgressValue is raised and the
            ' counter restarts. It is incremented right after the reset, so it then reads 1; with
            ' onePercentValue 5 the flag is raised again four rows later. This code only ever sets
            ' the flag to True.
            If incrementProgress = onePercentValue Then
                incrementProgressValue = True
                incrementProgress = 0
            End If
            incrementProgress = incrementProgress + 1
        Next Prop
        ' The name is set before filtering; the tables built by ToTable below are what is
        ' returned.
        thePropertyTable.TableName = "PropertyData"

        ' Two DataView passes apply the shared NFIP filter and then the property filter as
        ' RowFilter expressions with no sort, so a row survives only if it matches both. Each
        ' ToTable returns a new table of the visible rows, which replaces the working table.
        propertyNFIPInfoDV = New DataView(thePropertyTable, filterByNFIPInfoForPropertyTable, "", DataViewRowState.CurrentRows)
        thePropertyTable = propertyNFIPInfoDV.ToTable()

        propertyStreetDV = New DataView(thePropertyTable, filterByPropertyInfo, "", DataViewRowState.CurrentRows)
        thePropertyTable = propertyStreetDV.ToTable()

        Return thePropertyTable
    End Function

    ''' <summary>
    ''' For each row of the property table, reads that property's assessment previews for the shared
    ''' theStructureType and adds one row per preview to a twelve-column string table. Column 0 of
    ''' the input must hold PropertyID, as createPropertyTable supplies. Item indexes follow the
    ''' order of the columns: 0 AssessmentID, 3 BasisValue, 4 BasisCost, 5 ActualCashValue, 6
    ''' StructureType, 7 PercentDamaged, 8 CashValue, 9 RepairValue, 10 ImagePath, 11 PropertyID.
    ''' </summary>
    Public Shared Function createAssessmentTable(ByVal theProperties As DataTable) As DataTable
        Dim theTable As DataTable
        Dim thePreviews As AssessmentPreviewCollection
        Dim theAssessmentID, theAssesmentDate, actualCashValue, cashValue As DataColumn
        Dim repairCost, ownerName As DataColumn
        Dim basisValue, basisCost, imagePath, structureType As DataColumn
        Dim percentDamaged, thePropertyID As DataColumn
        Dim assessmentDV, assessmentStreetDV As DataView
        theTable = New DataTable
        theTable.TableName = "AssessmentTable"

        theAssessmentID = New DataColumn
        theAssessmentID.DataType = System.Type.GetType("System.String")
        theAssessmentID.ColumnName = "AssessmentID"
        theTable.Columns.Add(theAssessmentID)

        theAssesmentDate = New DataColumn
        theAssesmentDate.DataType = System.Type.GetType("System.String")
        theAssesmentDate.ColumnName = "AssessmentDate"
        theTable.Columns.Add(theAssesmentDate)

        ownerName = New DataColumn
        ownerName.DataType = System.Type.GetType("System.String")
        ownerName.ColumnName = "OwnerName"
        theTable.Columns.Add(ownerName)

        basisValue = New DataColumn
        basisValue.DataType = System.Type.GetType("System.String")
        basisValue.ColumnName = "BasisValue"
        theTable.Columns.Add(basisValue)

        basisCost = New DataColumn
        basisCost.DataType = System.Type.GetType("System.String")
        basisCost.ColumnName = "BasisCost"
        theTable.Columns.Add(basisCost)

        actualCashValue = New DataColumn
        actualCashValue.DataType = System.Type.GetType("System.String")
        actualCashValue.ColumnName = "ActualCashValue"
        theTable.Columns.Add(actualCashValue)

        structureType = New DataColumn
        structureType.DataType = System.Type.GetType("System.String")
        structureType.ColumnName = "StructureType"
        theTable.Columns.Add(structureType)

        percentDamaged = New DataColumn
        percentDamaged.DataType = System.Type.GetType("System.String")
        percentDamaged.ColumnName = "PercentDamaged"
        theTable.Columns.Add(percentDamaged)

        cashValue = New DataColumn
        cashValue.DataType = System.Type.GetType("System.String")
        cashValue.ColumnName = "CashValue"
        theTable.Columns.Add(cashValue)

        repairCost = New DataColumn
        repairCost.DataType = System.Type.GetType("System.String")
        repairCost.ColumnName = "RepairValue"
        theTable.Columns.Add(repairCost)

        imagePath = New DataColumn
        imagePath.DataType = System.Type.GetType("System.String")
        imagePath.ColumnName = "ImagePath"
        theTable.Columns.Add(imagePath)

        thePropertyID = New DataColumn
        thePropertyID.DataType = System.Type.GetType("System.String")
        thePropertyID.ColumnName = "PropertyID"
        theTable.Columns.Add(thePropertyID)

        Dim theRow As DataRow

        For Each pRow As DataRow In theProperties.Rows
            thePreviews = New AssessmentPreviewCollection

            thePreviews = AssessmentPreview.getAssessmentPreviewsForPropertyAndStructureType(pRow.Item(0), theStructureType)

            For Each preview As AssessmentPreview In thePreviews
                Dim pcDamage As Boolean = IsNumeric(preview.PercentDamaged.Replace("%", ""))
                ' With neither a minimum nor a maximum set, every preview is added, including
                ' those whose PercentDamaged reads "Data Entry Incomplete". Otherwise the ElseIf
                ' below admits only complete entries whose percentage lies between min and max
                ' inclusive.
                If noMinValue And noMaxValue Then
                    theRow = theTable.NewRow
                    theRow.Item(0) = preview.AssessmentID
                    theRow.Item(1) = preview.InspectionDate
                    theRow.Item(2) = getOwnersName(preview.AssessmentID)
                    theRow.Item(3) = preview.ValueDetermination
                    ' The value basis chooses which preview figure becomes CashValue: TaxValue,
                    ' ComputedValue or AppraisalValue, formatted as currency for the current
                    ' culture. A zero percentage or an incomplete entry gives "Not Provided". CInt
                    ' rounds, so "0.4%" counts as zero, and any text that is not a number makes
                    ' CInt throw.
                    Select Case theRow.Item(3)
                        Case "Adjusted Tax Assessed Value"
                            If Not preview.PercentDamaged = "Data Entry Incomplete" Then
                                If CInt(preview.PercentDamaged.Replace("%", "")) = 0 Then
                                    theRow.Item(8) = "Not Provided"
                                Else
                                    theRow.Item(8) = String.Format("{0:C}", preview.TaxValue)
                                End If
                            Else
                                theRow.Item(8) = "Not Provided"
                            End If
                        Case "Computed Actual Cash Value"
                            If Not preview.PercentDamaged = "Data Entry Incomplete" Then
                                If CInt(preview.PercentDamaged.Replace("%", "")) = 0 Then
                                    theRow.Item(8) = "Not Provided"
                                Else
                                    theRow.Item(8) = String.Format("{0:C}", preview.ComputedValue)
                                End If
                            Else
                                theRow.Item(8) = "Not Provided"
                            End If
                        Case "Professional Appraisal"
                            If Not preview.PercentDamaged = "Data Entry Incomplete" Then
                                If CInt(preview.PercentDamaged.Replace("%", "")) = 0 Then
                                    theRow.Item(8) = "Not Provided"
                                Else
                                    theRow.Item(8) = String.Format("{0:C}", preview.AppraisalValue)
                                End If
                            Else
                                theRow.Item(8) = "Not Provided"
                            End If
                    End Select
                    ' A blank basis is labelled "Actual Cash Value" and CashValue is forced to
                    ' "Not Provided", overriding anything set above. A non-blank basis matching
                    ' none of the three cases leaves CashValue without a value.
                    If theRow.Item(3).ToString.Trim.Length < 1 Then
                        theRow.Item(3) = "Actual Cash Value"
                        theRow.Item(8) = "Not Provided"
                    End If

                    theRow.Item(4) = preview.CostDetermination
                    ' The cost basis picks RepairValue from ContractorValue, ComputedDamage or
                    ' CommunityValue. Unlike CashValue, a zero percentage here shows "$0.00"
                    ' rather than "Not Provided", while an incomplete entry still gives "Not
                    ' Provided".
                    Select Case theRow.Item(4)
                        Case "Contractor's Estimate"
                            If Not preview.PercentDamaged = "Data Entry Incomplete" Then
                                If CInt(preview.PercentDamaged.Replace("%", "")) = 0 Then
                                    theRow.Item(9) = "$0.00"
                                Else
                                    theRow.Item(9) = String.Format("{0:C}", preview.ContractorValue)
                                End If
                            Else
                                theRow.Item(9) = "Not Provided"
                            End If
                        Case "Computed Damages"
                            If Not preview.PercentDamaged = "Data Entry Incomplete" Then
                                If CInt(preview.PercentDamaged.Replace("%", "")) = 0 Then
                                    theRow.Item(9) = "$0.00"
                                Else
                                    theRow.Item(9) = String.Format("{0:C}", preview.ComputedDamage)
                                End If
                            Else
                                theRow.Item(9) = "Not Provided"
                            End If
                        Case "Community's Estimate"
                            If Not preview.PercentDamaged = "Data Entry Incomplete" Then
                                If CInt(preview.PercentDamaged.Replace("%", "")) = 0 Then
                                    theRow.Item(9) = "$0.00"
                                Else
                                    theRow.Item(9) = String.Format("{0:C}", preview.CommunityValue)
                                End If
                            Else
                                theRow.Item(9) = "Not Provided"
                            End If
                    End Select
                    ' A blank cost basis is shown as "Computed Damages" with RepairValue "Not
                    ' Provided", replacing anything set by the Select above.
                    If theRow.Item(4).ToString.Trim.Length < 1 Then
                        theRow.Item(4) = "Computed Damages"
                        theRow.Item(9) = "Not Provided"
                    End If
                    ' ActualCashValue always shows ComputedValue whatever basis was chosen, so for
                    ' the "Computed Actual Cash Value" basis columns 5 and 8 carry the same
                    ' figure.
                    If Not preview.PercentDamaged = "Data Entry Incomplete" Then
                        If CInt(preview.PercentDamaged.Replace("%", "")) = 0 Then
                            theRow.Item(5) = "Not Provided"
                        Else
                            theRow.Item(5) = String.Format("{0:C}", preview.ComputedValue)
                        End If
                    Else
                        theRow.Item(5) = "Not Provided"
                    End If

                    ' Any type other than "Residential" uses the structure use, and
                    ' getStructureUse itself falls back to the residence type when it finds no
                    ' use.
                    If theStructureType = "Residential" Then
                        theRow.Item(6) = ReportUtility.getResidenceType(preview.AssessmentID)
                    Else
                        theRow.Item(6) = ReportUtility.getStructureUse(preview.AssessmentID)
                    End If
                    ' Stored as received, keeping its % sign or the incomplete text.
                    theRow.Item(7) = preview.PercentDamaged
                    theRow.Item(10) = getDefaultImage(preview.AssessmentID)
                    ' PropertyID is read again from the assessment record rather than taken from
                    ' pRow.
                    theRow.Item(11) = Assessment.GetAssessment(preview.AssessmentID).PropertyID
                    theTable.Rows.Add(theRow)
                ElseIf Not preview.PercentDamaged = "Data Entry Incomplete" Then
                    Dim percentDam As Double = CDbl(preview.PercentDamaged.Replace("%", ""))
                    If percentDam >= min And percentDam <= max Then
                        theRow = theTable.NewRow
                        theRow.Item(0) = preview.AssessmentID
                        theRow.Item(1) = preview.InspectionDate
                        theRow.Item(2) = getOwnersName(preview.AssessmentID)
                        theRow.Item(3) = preview.ValueDetermination
                        Select Case theRow.Item(3)
                            Case "Adjusted Tax Assessed Value"
                                If Not preview.PercentDamaged = "Data Entry Incomplete" Then
                                    If CInt(preview.PercentDamaged.Replace("%", "")) = 0 Then
                                        theRow.Item(8) = "Not Provided"
                                    Else
                                        theRow.Item(8) = String.Format("{0:C}", preview.TaxValue)
                                    End If
                                Else
                                    theRow.Item(8) = "Not Provided"
                                End If
                            Case "Computed Actual Cash Value"
                                If Not preview.PercentDamaged = "Data Entry Incomplete" Then
                                    If CInt(preview.PercentDamaged.Replace("%", "")) = 0 Then
                                        theRow.Item(8) = "Not Provided"
                                    Else
                                        theRow.Item(8) = String.Format("{0:C}", preview.ComputedValue)
                                    End If
                                Else
                                    theRow.Item(8) = "Not Provided"
                                End If
                            Case "Professional Appraisal"
                                If Not preview.PercentDamaged = "Data Entry Incomplete" Then
                                    If CInt(preview.PercentDamaged.Replace("%", "")) = 0 Then
                                        theRow.Item(8) = "Not Provided"
                                    Else
                                        theRow.Item(8) = String.Format("{0:C}", preview.AppraisalValue)
                                    End If
                                Else
                                    theRow.Item(8) = "Not Provided"
                                End If
                        End Select
                        If theRow.Item(3).ToString.Trim.Length < 1 Then
                            theRow.Item(3) = "Actual Cash Value"
                            theRow.Item(8) = "Not Provided"
                        End If

                        theRow.Item(4) = preview.CostDetermination
                        Select Case theRow.Item(4)
                            Case "Contractor's Estimate"
                                If Not preview.PercentDamaged = "Data Entry Incomplete" Then
                                    If CInt(preview.PercentDamaged.Replace("%", "")) = 0 Then
                                        theRow.Item(9) = "$0.00"
                                    Else
                                        theRow.Item(9) = String.Format("{0:C}", preview.ContractorValue)
                                    End If
                                Else
                                    theRow.Item(9) = "Not Provided"
                                End If
                            Case "Computed Damages"
                                If Not preview.PercentDamaged = "Data Entry Incomplete" Then
                                    If CInt(preview.PercentDamaged.Replace("%", "")) = 0 Then
                                        theRow.Item(9) = "$0.00"
                                    Else
                                        theRow.Item(9) = String.Format("{0:C}", preview.ComputedDamage)
                                    End If
                                Else
                                    theRow.Item(9) = "Not Provided"
                                End If
                            Case "Community's Estimate"
                                If Not preview.PercentDamaged = "Data Entry Incomplete" Then
                                    If CInt(preview.PercentDamaged.Replace("%", "")) = 0 Then
                                        theRow.Item(9) = "$0.00"
                                    Else
                                        theRow.Item(9) = String.Format("{0:C}", preview.CommunityValue)
                                    End If
                                Else
                                    theRow.Item(9) = "Not Provided"
                                End If
                        End Select
                        If theRow.Item(4).ToString.Trim.Length < 1 Then
                            theRow.Item(4) = "Computed Damages"
                            theRow.Item(9) = "Not Provided"
                        End If
                        If Not preview.PercentDamaged = "Data Entry Incomplete" Then
                            If CInt(preview.PercentDamaged.Replace("%", "")) = 0 Then
                                theRow.Item(5) = "Not Provided"
                            Else
                                theRow.Item(5) = String.Format("{0:C}", preview.ComputedValue)
                            End If
                        Else
                            theRow.Item(5) = "Not Provided"
                        End If
                        If theStructureType = "Residential" Then
                            theRow.Item(6) = ReportUtility.getResidenceType(preview.AssessmentID)
                        Else
                            theRow.Item(6) = ReportUtility.getStructureUse(preview.AssessmentID)
                        End If
                        theRow.Item(7) = preview.PercentDamaged
                        theRow.Item(10) = getDefaultImage(preview.AssessmentID)
                        theRow.Item(11) = Assessment.GetAssessment(preview.AssessmentID).PropertyID
                        theTable.Rows.Add(theRow)
                    End If
                End If
            Next
            ' Progress here counts properties, not previews, so a property with many assessments
            ' advances the counter only once.
            If incrementProgress = onePercentValue Then
                incrementProgressValue = True
                incrementProgress = 0
            End If
            incrementProgress = incrementProgress + 1
        Next
        ' Same two-pass filtering as the property table: the date filter, then the assessment
        ' filter, so only rows matching both are returned.
        assessmentDV = New DataView(theTable, filterByAssessmentDate, "", DataViewRowState.CurrentRows)
        theTable = assessmentDV.ToTable()

        assessmentStreetDV = New DataView(theTable, filterByAssessmentInfo, "", DataViewRowState.CurrentRows)
        theTable = assessmentStreetDV.ToTable()
        Return theTable

    End Function

    ''' <summary>
    ''' Builds "Last, First" from the assessment's name overrides; in VB a Nothing value
    ''' concatenates as empty text. A single name is kept as it is: last name "Smith" with no first
    ''' name gives "Smith, ".
    ''' </summary>
    Public Shared Function getOwnersName(ByVal AssessmentID As Object) As String
        Dim ownerName As String = ""
        Dim lastName As String
        Dim firstName As String
        Dim propertyAddress As ThePropertyAddress
        firstName = AssessmentOverride.getAssessmentOverrideForSingleField(AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressFirstName).NewValue
        lastName = AssessmentOverride.getAssessmentOverrideForSingleField(AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressLastName).NewValue
        ownerName = lastName & ", " & firstName
        ' Trimmed length below 2 happens only when both override names are empty or whitespace,
        ' leaving the bare ",". A one-letter last name gives "X," with length 2 and is kept.
        If ownerName.Trim.Length < 2 Then
            propertyAddress = New ThePropertyAddress
            propertyAddress = ThePropertyAddress.getPropertyAddress_PropertyID(Assessment.GetAssessment(AssessmentID).PropertyID)
            ' The fallback reads the names from the property address record reached through the
            ' assessment's PropertyID.
            ownerName = propertyAddress.LastName & ", " & propertyAddress.FirstName
        End If
        ' Both address names empty again trims to "," and is replaced with "Not Provided".
        If ownerName.Trim = "," Then
            ownerName = "Not Provided"
        End If
        Return ownerName
    End Function

    ''' <summary>
    ''' Only a Nothing override sends the lookup to the property's own ResidenceTypeID. Any other
    ''' override value, numeric or not, goes on to CInt, which throws for text that is not a number.
    ''' </summary>
    Public Shared Function getResidenceType(ByVal AssessmentID As String) As String
        Dim residencyTypeID As String
        Dim theResidenceType As String = ""
        residencyTypeID = AssessmentOverride.getAssessmentOverrideForSingleField(AssessmentID, Windows.CALMEVIOWindowsFields.ResidenceType).NewValue
        If residencyTypeID Is Nothing Then
            residencyTypeID = TheProperty.getTheProperty(Assessment.GetAssessment(AssessmentID).PropertyID).ResidenceTypeID
        End If
        ' Only IDs 1 through 3 are looked up. For example, 2 is looked up, while 0 or 4 skip the
        ' lookup and end as "Not Provided".
        If CInt(residencyTypeID) > 0 And CInt(residencyTypeID) < 4 Then
            theResidenceType = ResidenceType.getResidenceTypeInfo(CInt(residencyTypeID)).ResidenceType
        End If
        If theResidenceType.Trim.Length < 1 Then
            theResidenceType = "Not Provided"
        End If
        Return theResidenceType
    End Function

    ''' <summary>
    ''' Follows the override-then-property pattern of getResidenceType, here with override field 3
    ''' and the property's StructureUseID.
    ''' </summary>
    Public Shared Function getStructureUse(ByVal AssessmentID As String) As String
        Dim structureUseID As String
        Dim theStructureUse As String = ""
        structureUseID = AssessmentOverride.getAssessmentOverrideForSingleField(AssessmentID, 3).NewValue
        If structureUseID Is Nothing Then
            structureUseID = TheProperty.getTheProperty(Assessment.GetAssessment(AssessmentID).PropertyID).StructureUseID
        End If


        ' IDs 1 through 23 are looked up. Outside that range, or when the lookup gives blank text,
        ' the residence type is returned instead, which may itself be "Not Provided".
        If CInt(structureUseID) > 0 And CInt(structureUseID) < 24 Then
            theStructureUse = StructureUse.getStructureUseByID(CInt(structureUseID)).StructureUseType
        End If
        If theStructureUse.Trim.Length < 1 Then
            theStructureUse = getResidenceType(AssessmentID)
        End If
        Return theStructureUse
    End Function

    ''' <summary>
    ''' Returns an empty seventeen-column string table that joins the community columns with the
    ''' property and assessment columns; no rows are added. The county column is named "theCounty"
    ''' here, while createPropertyTable names it "County", so code copying rows by column name must
    ''' map that column itself.
    ''' </summary>
    Public Shared Function formatCommunityReportTable() As DataTable
        Dim dt As DataTable
        Dim nfipID, communityName, assessmentID, assessmentDate As DataColumn
        Dim ownerName, basisValue, basisCost, actualCashValue As DataColumn
        Dim structureType, percentDamaged, cashValue, repairValue As DataColumn
        Dim imagePath, cityState, theCounty, propertyAddress, propertyID As DataColumn

        dt = New DataTable

        nfipID = New DataColumn
        nfipID.DataType = System.Type.GetType("System.String")
        nfipID.ColumnName = "NFIPID"
        dt.Columns.Add(nfipID)

        communityName = New DataColumn
        communityName.DataType = System.Type.GetType("System.String")
        communityName.ColumnName = "CommunityName"
        dt.Columns.Add(communityName)

        propertyID = New DataColumn
        propertyID.DataType = System.Type.GetType("System.String")
        propertyID.ColumnName = "PropertyID"
        dt.Columns.Add(propertyID)

        propertyAddress = New DataColumn
        propertyAddress.DataType = System.Type.GetType("System.String")
        propertyAddress.ColumnName = "PropertyAddress"
        dt.Columns.Add(propertyAddress)

        assessmentID = New DataColumn
        assessmentID.DataType = System.Type.GetType("System.String")
        assessmentID.ColumnName = "AssessmentID"
        dt.Columns.Add(assessmentID)

        assessmentDate = New DataColumn
        assessmentDate.DataType = System.Type.GetType("System.String")
        assessmentDate.ColumnName = "AssessmentDate"
        dt.Columns.Add(assessmentDate)

        ownerName = New DataColumn
        ownerName.DataType = System.Type.GetType("System.String")
        ownerName.ColumnName = "OwnerName"
        dt.Columns.Add(ownerName)

        basisValue = New DataColumn
        basisValue.DataType = System.Type.GetType("System.String")
        basisValue.ColumnName = "BasisValue"
        dt.Columns.Add(basisValue)

        basisCost = New DataColumn
        basisCost.DataType = System.Type.GetType("System.String")
        basisCost.ColumnName = "BasisCost"
        dt.Columns.Add(basisCost)

        actualCashValue = New DataColumn
        actualCashValue.DataType = System.Type.GetType("System.String")
        actualCashValue.ColumnName = "ActualCashValue"
        dt.Columns.Add(actualCashValue)

        structureType = New DataColumn
        structureType.DataType = System.Type.GetType("System.String")
        structureType.ColumnName = "StructureType"
        dt.Columns.Add(structureType)

        percentDamaged = New DataColumn
        percentDamaged.DataType = System.Type.GetType("System.String")
        percentDamaged.ColumnName = "PercentDamaged"
        dt.Columns.Add(percentDamaged)

        cashValue = New DataColumn
        cashValue.DataType = System.Type.GetType("System.String")
        cashValue.ColumnName = "CashValue"
        dt.Columns.Add(cashValue)

        repairValue = New DataColumn
        repairValue.DataType = System.Type.GetType("System.String")
        repairValue.ColumnName = "RepairValue"
        dt.Columns.Add(repairValue)

        imagePath = New DataColumn
        imagePath.DataType = System.Type.GetType("System.String")
        imagePath.ColumnName = "ImagePath"
        dt.Columns.Add(imagePath)

        cityState = New DataColumn
        cityState.DataType = System.Type.GetType("System.String")
        cityState.ColumnName = "CityState"
        dt.Columns.Add(cityState)

        theCounty = New DataColumn
        theCounty.DataType = System.Type.GetType("System.String")
        theCounty.ColumnName = "theCounty"
        dt.Columns.Add(theCounty)

        Return dt
    End Function

    ''' <summary>
    ''' Returns the path of the assessment's default photo, or ImageNotAvailable.jpg in the Images
    ''' folder under the application directory. Any exception from the photo lookup also yields that
    ''' placeholder.
    ''' </summary>
    Public Shared Function getDefaultImage(ByVal AssessmentID As String) As String
        Dim thePhotoOP As PhotoOperation
        Dim defaultImage As String = ""
        thePhotoOP = New PhotoOperation
        Try
            thePhotoOP = PhotoOperationDB.getDefaultPhotoByAssessmentID(AssessmentID)

            ' Or does not short-circuit, so a Nothing path still reaches Trim and throws. The
            ' Catch then supplies the same placeholder, so a missing path and a blank path both
            ' end in the placeholder.
            If thePhotoOP.Path Is Nothing Or thePhotoOP.Path.Trim.Length < 1 Then
                thePhotoOP.Path = My.Application.Info.DirectoryPath & "\Images\ImageNotAvailable.jpg"
            End If
            defaultImage = thePhotoOP.Path
        Catch ex As Exception
            defaultImage = My.Application.Info.DirectoryPath & "\Images\ImageNotAvailable.jpg"
        End Try
        Return defaultImage
    End Function

End Class
