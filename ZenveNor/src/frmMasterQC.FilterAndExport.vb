Imports System.Data.SqlClient
Imports ZenveNor.CommonFunctions
Imports Infragistics.Win.UltraWinGrid

Partial Public Class frmMasterQC
    Inherits System.Windows.Forms.Form

    'Added for progress bar 4/28/2010

    'Added for thread safety when updating progress bar 4/29/2010

    'QA Documentation Changes Columns names on Assessments Form have to be changed to view on a line by line case for quality control 02/02/10
    Private Function validateColumnName(ByVal column As String) As String
        ' Maps a grid column name to the database field it is stored in. Names with no Case are
        ' returned unchanged, so a column already named after its field needs no entry. Several
        ' names share one field: BFName and OFName both give FirstName, the seven AdjustmentNQty
        ' give Quantity, and Damage1Percent to Damage12Percent give PercentDamage. The result
        ' alone therefore does not say which row to touch; the caller must narrow it with a
        ' refinement or damage ID.
        Dim strOriginal As String = column
        Select Case strOriginal

            Case "Parcel"
                strOriginal = "ParcelNumber"
            Case "Lot"
                strOriginal = "LotNumber"
            Case "LowestFloorElevation"
                strOriginal = "FloorElevation"
            Case "BFName"
                strOriginal = "FirstName"
            Case "BLName"
                strOriginal = "LastName"
            Case "BAddressLine1"
                strOriginal = "AddressLine1"
            Case "BAddressLine2"
                strOriginal = "AddressLine2"
            Case "BCity"
                strOriginal = "City"
            Case "BZip"
                strOriginal = "Zip"
            Case "BPhone"
                strOriginal = "AddressPhone"
            Case "BCellPhone"
                strOriginal = "CellPhone"
            Case "OFName"
                strOriginal = "FirstName"
            Case "OLName"
                strOriginal = "LastName"
            Case "OAddressLine1"
                strOriginal = "AddressLine1"
            Case "OAddressLine2"
                strOriginal = "AddressLine2"
            Case "BStreetSuffix", "OStreetSuffix"
                strOriginal = "StreetSuffixID"
            Case "OCity"
                strOriginal = "City"

            Case "OState", "BState"
                strOriginal = "StateID"
            Case "OZip"
                strOriginal = "Zip"
            Case "OCounty", "BCounty"
                strOriginal = "CountyID"
            Case "OPhone"
                strOriginal = "AddressPhone"
            Case "ResidenceInfo"
                strOriginal = "ResidenceInformation"
            Case "FloodElevation"
                strOriginal = "DepthOfFlood"
            Case "DepthAboveFloor"
                strOriginal = "DepthOfFloodAboveFloor"
            Case "OtherCause"
                strOriginal = "OtherDamage"
            Case "InspectionDate"
                strOriginal = "DateOfAssessment"
            Case "FirmPanel"
                strOriginal = "FirmPanelNumber"
            Case "DateOfFirmPanel"
                strOriginal = "FirmPanelDate"
            Case "BFE"
                strOriginal = "BaseFloodElevation"
            Case "CommunityInfo"
                strOriginal = "CommunityUse"
            Case "CostPerSqFt"
                strOriginal = "BaseCostPerSqFt"
            Case "GeographicAdjustment"
                strOriginal = "LocalMultiplier"
            Case "Adjustment1Qty"
                strOriginal = "Quantity"
            Case "Adjustment2Qty"
                strOriginal = "Quantity"
            Case "Adjustment3Qty"
                strOriginal = "Quantity"
            Case "Adjustment4Qty"
                strOriginal = "Quantity"
            Case "Adjustment5Qty"
                strOriginal = "Quantity"
            Case "Adjustment6Qty"
                strOriginal = "Quantity"
            Case "Adjustment7Qty"
                strOriginal = "Quantity"
            Case "Adjustment1UnitCost"
                strOriginal = "UnitCost"
            Case "Adjustment2UnitCost"
                strOriginal = "UnitCost"
            Case "Adjustment3UnitCost"
                strOriginal = "UnitCost"
            Case "Adjustment4UnitCost"
                strOriginal = "UnitCost"
            Case "Adjustment5UnitCost"
                strOriginal = "UnitCost"
            Case "Adjustment6UnitCost"
                strOriginal = "UnitCost"
            Case "Adjustment7UnitCost"
                strOriginal = "UnitCost"
            Case "AddAdj1Name"
                strOriginal = "AddRefine1Name"
            Case "AddAdj2Name"
                strOriginal = "AddRefine2Name"
            Case "AddAdj3Name"
                strOriginal = "AddRefine3Name"
            Case "LumpSum1Name"
                strOriginal = "LumpSumRefine1Name"
            Case "LumpSum2Name"
                strOriginal = "LumpSumRefine2Name"
            Case "AddAdj1Qty"
                strOriginal = "AddRefine1Qty"
            Case "AddAdj2Qty"
                strOriginal = "AddRefine2Qty"
            Case "AddAdj3Qty"
                strOriginal = "AddRefine3Qty"
            Case "AddAdj1UnitCost"
                strOriginal = "AddRefine1UnitCost"
            Case "AddAdj2UnitCost"
                strOriginal = "AddRefine2UnitCost"
            Case "AddAdj3UnitCost"
                strOriginal = "AddRefine3UnitCost"
            Case "LumpSum1Cost"
                strOriginal = "LumpSumRefine1Value"
            Case "LumpSum2Cost"
                strOriginal = "LumpSumRefine2Value"
            Case "ReferenceDoc"
                strOriginal = "ReferenceDocument"
            Case "ReferenceDate"
                strOriginal = "PublicationDate"
            Case "DepreciationExpalnation"
                strOriginal = "Explanation"
            Case "Damage1Percent"
                strOriginal = "PercentDamage"
            Case "Damage2Percent"
                strOriginal = "PercentDamage"
            Case "Damage3Percent"
                strOriginal = "PercentDamage"
            Case "Damage4Percent"
                strOriginal = "PercentDamage"
            Case "Damage5Percent"
                strOriginal = "PercentDamage"
            Case "Damage6Percent"
                strOriginal = "PercentDamage"
            Case "Damage7Percent"
                strOriginal = "PercentDamage"
            Case "Damage8Percent"
                strOriginal = "PercentDamage"
            Case "Damage9Percent"
                strOriginal = "PercentDamage"
            Case "Damage10Percent"
                strOriginal = "PercentDamage"
            Case "Damage11Percent"
                strOriginal = "PercentDamage"
            Case "Damage12Percent"
                strOriginal = "PercentDamage"
            Case "NFIPID"
                strOriginal = "CommunityID"
            Case "Type"
                strOriginal = "ResidenceTypeID"
            Case "Foundation"
                strOriginal = "FoundationID"
            Case "Superstructure"
                strOriginal = "SuperStructureID"
            Case "RoofCovering"
                strOriginal = "RoofingID"
            Case "ExteriorFinish"
                strOriginal = "ExteriorFinishID"
            Case "HVAC"
                strOriginal = "HVACID"
            Case "Story"
                strOriginal = "StoryID"
            Case "Stories"
                strOriginal = "StoriesID"
            Case "StructureUse"
                strOriginal = "StructureUseID"
            Case "Sprinkler"
                strOriginal = "SprinklerID"
            Case "Conveyance"
                strOriginal = "ConveyanceID"
            Case "Quality"
                strOriginal = "QualityID"
            Case "CauseOfDamage"
                strOriginal = "DamageTypeID"
            Case "DurationOfFloodMeasure"
                strOriginal = "UnitMeasureOfTime"
            Case "FirmZone"
                strOriginal = "FirmZoneID"
            Case "RegFloodway"
                strOriginal = "FloodWayID"
            Case "DepreciationDetermination"
                strOriginal = "DepreciationValueID"
            Case "DepreciationPercent"
                strOriginal = "DepreciationValue"
            Case "Appraisal"
                strOriginal = "ProfessionalAppraisal"
            Case "TaxFactor"
                strOriginal = "FactorAdjustment"
            Case "ContractorValue"
                strOriginal = "ContractorEstimate"
            Case "CommunityValue"
                strOriginal = "CommunityEstimate"
            Case ""
                strOriginal = ""
            Case ""
                strOriginal = ""
        End Select

        Return strOriginal
    End Function

    'QA Documentation Changes The corresponding refinement numeric is returned based on its name to get a unit cost or quantity 02/02/10
    Private Function getRefinmentID(ByVal column As String, ByVal TextFromIndexMinusQuantity As String, ByVal TextFromIndexMinusUnitCost As String) As Integer
        ' Stays "" when the column name contains neither "Qty" nor "UnitCost", and that falls
        ' through to an ID of 0. "Qty" is tested first, so a name containing both is read as a
        ' quantity.
        Dim checkIndexs As String = ""
        Dim refinmentID As Integer = 0
        If column.Contains("Qty") Then
            checkIndexs = TextFromIndexMinusQuantity
        ElseIf column.Contains("UnitCost") Then
            checkIndexs = TextFromIndexMinusUnitCost

        End If
        ' Matching is exact and case sensitive, spacing included, so "Heating / Cooling" must
        ' match the label text character for character. Any name not listed returns 0. The IDs are
        ' not contiguous, so do not renumber them by position.
        Select Case checkIndexs
            Case "Expando"
                refinmentID = 1
            Case "Carport"
                refinmentID = 2
            Case "Open Porch"
                refinmentID = 3
            Case "Enclosed Porch"
                refinmentID = 4
            Case "Decks"
                refinmentID = 5
            Case "Skirting"
                refinmentID = 6
            Case "Fireplaces"
                refinmentID = 7
            Case "Roofing"
                refinmentID = 9
            Case "Heating / Cooling"
                refinmentID = 10
            Case "Appliances"
                refinmentID = 12
            Case "Porch / Breezeways"
                refinmentID = 14
            Case "Garage"
                refinmentID = 15
            Case "Basement"
                refinmentID = 16
            Case "Built-In Equipment"
                refinmentID = 17
            Case "Built-In Security/Communications"
                refinmentID = 18
            Case "Conveyance System"
                refinmentID = 19
            Case "Wall Covering"
                refinmentID = 23
            Case "Windows/Skylights"
                refinmentID = 24
        End Select

        Return refinmentID

    End Function
    Private Function getDamageID(ByVal column As String, ByVal DamageItemName As String) As Integer
        ' Exact, case-sensitive match on the item's display name. Unknown names return 0, which a
        ' caller will then put into a DamageID condition.
        Select Case DamageItemName
            Case "Foundation" '  looking for the foundation
                Return 1
            Case "Superstructure" 'looking for the superstrucutre
                Return 2
            Case "Roof Covering" 'looking for the roofing
                Return 3
            Case "Exterior Finish"
                Return 5

            Case "Interior Finish"
                Return 6
            Case "Doors and Windows" 'looking for the Windows
                Return 7
            Case "Cabinets and Countertops"
                Return 10
            Case "Floor Finish"
                Return 11
            Case "Plumbing"
                Return 12
            Case "Electrical"
                Return 13
            Case "Appliances"
                Return 14

            Case "HVAC" 'looking for the Heating/Cooling
                Return 19

            Case "Skirting / Forms Piers" 'looking for the skirting
                Return 17
            Case "Interiors"
                Return 18


            Case Else
                Return 0

        End Select
    End Function
    Private Function addRefinmentToWhereClause(ByVal whereStatmentForUpdate As String, ByVal refinementID As Integer) As String
        Dim updateStatement As String = whereStatmentForUpdate
        ' Appends with a leading "And", so the clause passed in must already hold at least one
        ' condition. For example, "WHERE AssessmentID = 5" with ID 3 becomes "WHERE AssessmentID =
        ' 5 And RefinementID = 3". The ID is an Integer, so no quoting is needed. An unmatched
        ' name gives "RefinementID = 0".
        updateStatement += " And RefinementID = " & refinementID & ""
        Return updateStatement
    End Function
    Private Function addDamagedIdToWhereClause(ByVal whereStatmentForUpdate As String, ByVal damageID As Integer) As String
        Dim updateStatement As String = whereStatmentForUpdate
        ' Same rule as the refinement clause. The ID comes from getDamageID and is 0 for an
        ' unknown item.
        updateStatement += " And DamageID = " & damageID & ""
        Return updateStatement
    End Function

    ''' <summary>
    ''' Both filter panels are disabled here and are not re-enabled in this handler.
    ''' </summary>
    Private Sub btnFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilter.Click

        'Disables the buttons till the background worker is completed this is for the progress bar 4/28/2010
        UltraPanel1.Enabled = False
        UltraPanel2.Enabled = False

        'Stops the background worker called thread and restarts to get the correct data when a search button is clicked multiple times.
        If bcgWorker2.IsBusy = True Then
            bcgWorker2.CancelAsync()

            theMessage = New frmMessage
            theMessage.BannerText = "Loading SDE Data..."
            theMessage.theMessage = "Please try again..."
            theMessage.ShowDialog()

        Else
            'Centers the progress form on the parent form 4/28/2010
            Dim parentForm As Form = Me.ParentForm
            Dim formPoint As New Point(0, 0)
            ' Requires the form to have a ParentForm, as an MDI child does; on a form without one,
            ' parentForm is Nothing.
            Dim screenPoint As Point = parentForm.PointToScreen(formPoint)
            ' The "/" gives a Double that is rounded on assignment to Integer. For example, a
            ' parent at screen X 100 and width 1000 gives 100 + 500 - 150 = 450.
            Dim x As Integer = screenPoint.X + Me.ParentForm.Width / 2 - 150
            Dim y As Integer = screenPoint.Y + Me.ParentForm.Height / 2 - 150
            Dim centerOfParent As New Point(x, y)

            theProgressPopup = New frmShowProgress
            theProgressPopup.BannerText = "Creating Data Set to Edit..."
            theProgressPopup.Show()

            'sets the location of the progress form
            theProgressPopup.Location = centerOfParent

            ' DoWork is empty, so the worker finishes almost at once. The progress bar is driven
            ' by RunWorkerCompleted instead, which runs back on the UI thread.
            bcgWorker2.RunWorkerAsync()
        End If
        ' Runs after either branch, so a click made while the worker is busy still reloads the
        ' search values and results.
        getValuesForSearch()
        getResults()



    End Sub

    Private Sub ugRecords_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugRecords.LostFocus
        Select Case True
            Case cbAssessmentDate.Focused
            Case cbMinDamaged.Focused
            Case cbMaxDamaged.Focused
            Case cbStructureType.Focused
            Case tbSearchCriteria.Focused
            Case cbSearchItems.Focused
        End Select
    End Sub

    Private Sub btnClearAllFilters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearAllFilters.Click


        ' getValuesForSearch is not called here, so the public filter fields are reset by hand to
        ' match the cleared controls before getResults runs. StructureType is set to the text
        ' "Select One" rather than left empty.
        tbSearchCriteria.ReadOnly = True
        cbStructureType.SelectedIndex = 0
        cbAssessmentDate.ResetText()
        cbMinDamaged.Text = ""
        cbMaxDamaged.Text = ""
        tbSearchCriteria.Text = ""
        searchCriteria = ""
        StructureType = "Select One"
        MinPercentDamaged = ""
        MaxPercentDamaged = ""
        getResults()

    End Sub

    'Adds the ability to export the entire data set based on the search criteria entered and selected by the user 4/27/2010
    Private Sub btnExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExport.Click
        'This is necessary to make the export work correctly. See Infragistic help page on exporting for more information.
        ugRecords.UseAppStyling = False
        Cursor = Cursors.WaitCursor

        Dim strDestinationFolder As String
        Dim strfileName As String
        ' The trailing backslash is needed because the file name is joined by plain concatenation.
        strDestinationFolder = Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\"

        'Checks the file name and determines if the name has already been used adding a number to the end of the previous file 
        'QA Documentation Changes Adding a file name to the export 02/02/10
        strfileName = CheckFileName("FullSDEData")

        '' -- Export the grid to an Excel workbook --
        UltraGridExcelExporter1.Export(ugRecords, strDestinationFolder & strfileName)
        Dim messagePoint As New Point
        ' Both coordinates are the midpoint of the MDI parent in screen terms. The "/" result is
        ' rounded to Integer, as above.
        Dim x As Integer = frmMDIParent.PointToScreen(New Point).X + frmMDIParent.Width / 2
        Dim y As Integer = frmMDIParent.PointToScreen(New Point).Y + frmMDIParent.Height / 2
        messagePoint.X = x
        messagePoint.Y = y
        frmMessage.BannerText = "Full SDE Data Export"
        frmMessage.theMessage = "The data has been save here : " & strDestinationFolder & strfileName
        frmMessage.StartPosition = FormStartPosition.Manual
        frmMessage.Location = messagePoint
        frmMessage.ShowDialog()
        Cursor = Cursors.Default
        ugRecords.UseAppStyling = True

        ' The form closes after every export, so the filters must be entered again on the next
        ' visit.
        Me.Close()
    End Sub

    'Adds the background worker 4/28/2010
    Private Sub bcgWorker2_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bcgWorker2.DoWork
        'Do work happens on getResults in the frmMasterQC when a search button is clicked. Thread safety has been added. 4/29/2010
    End Sub

    'Adds the background worker 4/28/2010
    ' When we are completed, set our form back to normal
    Private Sub bcgWorker2_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bcgWorker2.RunWorkerCompleted

        'checks to determine if the process is still running, once it is no longer running the while loop closes
        'updates the progress bar to show that it is working, however once it goes to 90 percent the progress bar shows as working forward.
        'QA Documentation Changes Updates the main box message to show the progress 02/02/10

        'checks to determine if the process is still running by getting a true or false value from frmShowProgress
        'Thread safety code added 4/30/2010
        'sets the message on the progress bar form if the process is running
        Dim processInProgress As Boolean = inProgress
        ' Makes sure "Creating Table..." is set only once, on the first step the bar takes.
        Dim showMessage As Boolean = True
        theProgressPopup.updateMessage("Please Wait...")
        'refreshes to form to show that it is working
        theProgressPopup.Refresh()
        theProgressPopup.Update()
        ' Loops until the Shared inProgress flag turns False. Nothing in this loop clears that
        ' flag, so something else must clear it or the loop never ends.
        While processInProgress = True

            'sets the range of the progress bar based on the ammount of rows that will be updated to the db
            'updates the step of the progress bar based on the row added to the datatable as it is added
            'holds the percent number of total rows being modified as a double to update the progress bar more than once
            'when a percent of the number of rows is less than 1
            theProgressPopup.pbShowPercentage.IncrementValue(0)

            ' All three conditions are needed before a step is taken. Clearing
            ' incrementProgressValue afterwards means each time it is set to True the bar moves
            ' exactly one step, however many times the loop spins in between.
            If maxProgressValue > 0 AndAlso onePercentValue > 0 And incrementProgressValue = True Then

                If showMessage = True Then
                    theProgressPopup.updateMessage("Creating Table...")
                    theProgressPopup.Refresh() 'refreshes to form to show that it is working
                    theProgressPopup.Update()
                    showMessage = False
                End If

                theProgressPopup.pbShowPercentage.IncrementValue(1)
                'allows the progress bar to be added to the datatable
                incrementProgressValue = False
            End If

            ' From 90 onward the message is set again on every pass until the loop ends.
            If theProgressPopup.pbShowPercentage.Value >= 90 Then
                theProgressPopup.updateMessage("Finalizing Table...")
                theProgressPopup.Refresh() 'refreshes to form to show that it is working
            End If
            'checks to determine if the process is still running by getting a true or false value from frmShowProgress
            'Code added 4/30/2010 for thread Safety
            processInProgress = inProgress
        End While


    End Sub

    'Code to disable the Mouse wheel from text editors 2/22/2012
    Public Sub cbStructureType_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbStructureType.MouseWheel
        ' call the base method to allow normal control behavior
        MyBase.OnMouseWheel(m)
        ' create a handled event args from the base MouseEventArgs
        Dim h As HandledMouseEventArgs = m
        ' mark as handled so that the mouse wheel vale is not passed to
        ' the control that has the focus and moused over
        h.Handled = True
    End Sub

End Class
