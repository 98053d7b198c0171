' Copies a loaded property record and its assessment into this form's controls. LoadPropertyData
' fills the structure, address, owner and flood-map fields from ThisProperty, then runs
' PopulateRefinements and doCalculations. loadAssessmentInfo fills inspection, refinement,
' depreciation and output-summary fields from ThisAssessment, then refreshes tax, percent-damaged
' and summary displays. Both routines read the shared AssessmentID and toggle the shared
' StopEvents flag around particular groups of assignments. Both write tbTotalSquareFoot, so when
' both run, the one called later decides its text.
Imports System.IO
Imports System.Data.SqlClient
Imports BELMETEC.CALMEVIO
Partial Public Class frmNewCommercial
    Inherits System.Windows.Forms.Form

    'from which Adjustments will be pulled to show on the UC in the Adjustment Tab

    Private Sub LoadPropertyData()

        Dim theAssessmentOverrides As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideCollection
        ' Overrides are fetched by AssessmentID and applied through setPropertyOverrides before
        ' any control is filled.
        theAssessmentOverrides = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrides(AssessmentID)
        setPropertyOverrides(theAssessmentOverrides)

        ' StopEvents is False only while these four combos are set and True for the fields after
        ' them, so any code that checks the flag during these selection changes sees a different
        ' value than it does later.
        StopEvents = False

        cbStories.SelectedValue = ThisProperty.StoriesID
        cbUse.SelectedValue = ThisProperty.StructureUseID
        cbSprinkler.SelectedValue = ThisProperty.TheAdjustments.SprinklerID
        cbConveyance.SelectedValue = ThisProperty.TheAdjustments.ConveyanceID

        StopEvents = True

        cbQuality.SelectedValue = ThisProperty.QualityID
        tbDatum.Text = ThisProperty.Datum
        tbResidenceInformation.Text = ThisProperty.ResidenceInformation
        tbSubdivision.Text = ThisProperty.Subdivision
        tbParcelNumber.Text = ThisProperty.ParcelNumber
        tbLotNumber.Text = ThisProperty.LotNumber
        tbFloorElevation.Text = ThisProperty.FloorElevation
        tbLongitude.Text = ThisProperty.Longitude

        tbLatitude.Text = ThisProperty.Latitude
        tbFirstName.Text = ThisProperty.ThePropertyAddress.FirstName
        tbLastName.Text = ThisProperty.ThePropertyAddress.LastName

        tbAddressLine1.Text = ThisProperty.ThePropertyAddress.AddressLine1
        tbAddressLine2.Text = ThisProperty.ThePropertyAddress.AddressLine2

        cbStreetSuffix.SelectedValue = ThisProperty.ThePropertyAddress.StreetSuffixID

        cbState.SelectedValue = ThisProperty.ThePropertyAddress.StateID
        ' The county is selected only when the chosen state value lies between 1 and 59 inclusive;
        ' 0, 60 or any other value leaves the county combo's selection untouched.
        If cbState.SelectedValue > 0 And cbState.SelectedValue < 60 Then
            cbCounty.SelectedValue = ThisProperty.ThePropertyAddress.CountyID
        End If

        tbCity.Text = ThisProperty.ThePropertyAddress.City
        tbZip.Text = ThisProperty.ThePropertyAddress.Zip
        tbPhoneNumber.Text = ThisProperty.ThePropertyAddress.AddressPhone
        tbCellPhone.Text = ThisProperty.ThePropertyAddress.CellPhone

        tbOwnerFirstName.Text = ThisProperty.OwnerAddress.FirstName
        tbOwnerLastName.Text = ThisProperty.OwnerAddress.LastName
        tbOwnerPhone.Text = ThisProperty.OwnerAddress.AddressPhone

        tbOwnerAddressLine1.Text = ThisProperty.OwnerAddress.AddressLine1
        tbOwnerAddressLine2.Text = ThisProperty.OwnerAddress.AddressLine2
        cbOwnerStreetSuffix.SelectedValue = ThisProperty.OwnerAddress.StreetSuffixID
        tbOwnerCity.Text = ThisProperty.OwnerAddress.City

        cbOwnerState.SelectedValue = ThisProperty.OwnerAddress.StateID
        ' Same 1 to 59 range check as the property state above, here gating the owner county
        ' selection.
        If cbOwnerState.SelectedValue > 0 And cbOwnerState.SelectedValue < 60 Then
            cbOwnerCounty.SelectedValue = ThisProperty.OwnerAddress.CountyID
        End If
        tbOwnerZip.Text = ThisProperty.OwnerAddress.Zip

        Dim tmpCounty As New BELMETEC.CALMEVIO.BELMETEC.County
        ' The county name looked up by the owner's CountyID is written into the combo's text
        ' whatever the state check above decided, so this text wins over any selection made
        ' earlier.
        tmpCounty = BELMETEC.CALMEVIO.BELMETEC.County.getCounty(ThisProperty.OwnerAddress.CountyID)
        cbOwnerCounty.Text = tmpCounty.County

        tbCareOf.Text = ThisProperty.OwnerAddress.CareOf
        cbDateOfConstruction.Text = ThisProperty.YearOfConstruction

        StopEvents = False
        cbSame.Checked = ThisProperty.OwnerAddress.SameChecked

        tbTotalSquareFoot.Text = ThisProperty.TheSquareFoot.TotalSquareFoot

        ' Refinements are populated and calculations run only after the square footage is in
        ' place, since these two calls follow every control assignment above.
        PopulateRefinements()
        doCalculations()

        'NFIP
        tbCommunityName.Text = ThisProperty.NFIPInfo.CommunityName
        tbCommunityNameID.Text = ThisProperty.NFIPInfo.CommunityNameID
        tbCommunityNFIPID.Text = ThisProperty.NFIPInfo.CommunityNameID
        tbFirmPanelNumber.Text = ThisProperty.NFIPInfo.FirmPanelNumber

        tbBFE.Text = ThisProperty.NFIPInfo.BaseFloodElevation
        cbSuffix.Text = ThisProperty.NFIPInfo.Suffix
        cbDateOfFirmPanel.Value = ThisProperty.NFIPInfo.FirmPanelDate
        cbFirmZone.SelectedValue = ThisProperty.NFIPInfo.FirmZoneID
        cbFloodWay.SelectedValue = ThisProperty.NFIPInfo.FloodWayID

        ' A state of 60 or a street suffix of 203 is reset to 0 on the property and owner combos;
        ' this runs after the county checks, which therefore saw the original values.
        If cbState.SelectedValue = 60 Then cbState.SelectedValue = 0
        If cbOwnerState.SelectedValue = 60 Then cbOwnerState.SelectedValue = 0
        If cbStreetSuffix.SelectedValue = 203 Then cbStreetSuffix.SelectedValue = 0
        If cbOwnerStreetSuffix.SelectedValue = 203 Then cbOwnerStreetSuffix.SelectedValue = 0

        'Start Element Picker tab
        If (GroupID > 0) Then
            handleAdjustments()
        End If

    End Sub

    Private Sub loadAssessmentInfo()
        ' A depreciation value of exactly 1 checks the no-damage box; no path here unchecks it.
        If ThisAssessment.TheDepreciation.DepreciationValue = 1 Then cbNoPyhsicalDamage.CheckState = CheckState.Checked

        IsComplete = ThisAssessment.IsComplete

        ' The assessment's square footage replaces the value set by LoadPropertyData only when it
        ' has a SquareFootID.
        If ThisAssessment.TheSquareFoot.SquareFootID IsNot Nothing Then
            tbTotalSquareFoot.Text = ThisAssessment.TheSquareFoot.TotalSquareFoot
        End If
        cbDateOfInspection.Value = ThisAssessment.DateOfAssessment
        tbLocalMultiplier.Text = ThisAssessment.LocalMultiplier
        ' An empty local multiplier falls back to the text "1.0".
        If tbLocalMultiplier.Text.Length < 1 Then tbLocalMultiplier.Text = "1.0"
        rtbCommunityUse.Text = ThisAssessment.CommunityUse
        tbBaseCostPerSF.Text = ThisAssessment.BaseCostPerSF
        cbDamage.SelectedValue = ThisAssessment.DamageTypeID
        tbDurationOfFlood.Text = ThisAssessment.DurationOfFlood
        tbOtherCauseOfDamage.Text = ThisAssessment.OtherDamage
        cbUnitOfMeasureTime.Text = ThisAssessment.UnitMeasureOfTime
        tbDepthOfFlood.Text = ThisAssessment.DepthOfFlood
        tbDepthOfFloodAboveFloor.Text = ThisAssessment.DepthOfFloodAboveFloor
        cbDateOfDamage.Value = ThisAssessment.DateOfDamage
        tbInspectorName.Text = ThisAssessment.TheInspector.InspectorName
        tbInspectorPhoneNumber.Text = ThisAssessment.TheInspector.InspectorPhoneNumber

        tbAddRefine1Name.Text = ThisAssessment.TheAdditionalAdjustments.AddRefine1Name
        tbAddRefine1Qty.Text = ThisAssessment.TheAdditionalAdjustments.AddRefine1Qty
        tbAddRefine1UnitCost.Text = ThisAssessment.TheAdditionalAdjustments.AddRefine1UnitCost

        tbAddRefine2Name.Text = ThisAssessment.TheAdditionalAdjustments.AddRefine2Name
        tbAddRefine2Qty.Text = ThisAssessment.TheAdditionalAdjustments.AddRefine2Qty
        tbAddRefine2UnitCost.Text = ThisAssessment.TheAdditionalAdjustments.AddRefine2UnitCost

        tbAddRefine3Name.Text = ThisAssessment.TheAdditionalAdjustments.AddRefine3Name
        tbAddRefine3Qty.Text = ThisAssessment.TheAdditionalAdjustments.AddRefine3Qty
        tbAddRefine3UnitCost.Text = ThisAssessment.TheAdditionalAdjustments.AddRefine3UnitCost

        tbLumpSumRefine1Name.Text = ThisAssessment.TheAdditionalAdjustments.LumpSumRefine1Name
        tbLumpSumRefine1Value.Text = ThisAssessment.TheAdditionalAdjustments.LumpSumRefine1Value

        tbLumpSumRefine2Name.Text = ThisAssessment.TheAdditionalAdjustments.LumpSumRefine2Name
        tbLumpSumRefine2Value.Text = ThisAssessment.TheAdditionalAdjustments.LumpSumRefine2Value

        'Populate Items if there are any 
        Dim theRefinements As New ArrayList 'Gather the Damage IDs and UnitCost into a collections
        ' Stored refinement rows for this assessment are read and handed to
        ' PopulateRefinementsFromLoad.
        theRefinements = BELMETEC.CALMEVIO.BELMETEC.Refinement.getRefinements_AssessmentID(AssessmentID)
        PopulateRefinementsFromLoad(theRefinements)

        ' Depreciation
        ValidationRules.validationCheckNon(Me, "cbDateOfConstruction", ThisProperty, ThisAssessment)
        ' The validation call reports through ErrorProvider2; an empty error text on the
        ' construction-date combo is what lets depreciation be computed.
        If ErrorProvider2.GetError(cbDateOfConstruction) = "" Then
            ' IDs 1 and 2 take the calculated path and become the dropdown index directly; any
            ' other ID takes the rating-table path. DepreciationValue is a factor, and -1 means no
            ' value.
            If ThisAssessment.TheDepreciation.DepreciationValueID = 1 Or ThisAssessment.TheDepreciation.DepreciationValueID = 2 Then
                CalculateDeprciation()
                PopulateDeprciationDD()
                cbDepreciation.SelectedIndex = ThisAssessment.TheDepreciation.DepreciationValueID
                If ThisAssessment.TheDepreciation.DepreciationValue = -1 Then
                    tbDepreciationPercent.Text = ""
                Else
                    ' The factor becomes a percent lost: 0.75 gives 75 - 100 = -25, Abs 25, shown
                    ' as "25%".
                    tbDepreciationPercent.Text = CStr(Math.Abs(ThisAssessment.TheDepreciation.DepreciationValue * 100 - 100)) & "%"
                End If
                If cbDepreciation.SelectedIndex = 0 Then
                    tbDepreciationPercent.Text = ""
                End If
                ' Index 2 shows the explanation controls and lets the user edit the percent by
                ' hand.
                If cbDepreciation.SelectedIndex = 2 Then
                    rtbExplanation.Visible = True
                    lbExplanation.Visible = True
                    tbDepreciationPercent.ReadOnly = False
                End If
            Else
                setSelectedIndexForRatingBasedOnValue()
                GetDeprciationBasedOnRatingFromTable()
                If ThisAssessment.TheDepreciation.DepreciationValue = -1 Then
                    tbDepreciationPercent.Text = ""
                Else
                    ' The rating path formats with two decimals and a spaced sign, so 0.75 is
                    ' shown as "25.00 %".
                    tbDepreciationPercent.Text = Format(Math.Abs(ThisAssessment.TheDepreciation.DepreciationValue * 100 - 100), "0.00") & " %"
                End If
                If cbDepreciation.SelectedIndex = 0 Then
                    tbDepreciationPercent.Text = ""
                End If
            End If
        ElseIf ThisAssessment.TheDepreciation.DepreciationValueID = 1 Or ThisAssessment.TheDepreciation.DepreciationValueID = 2 Then
            tbDepreciationPercent.Text = ""
            cbDepreciation.SelectedIndex = 0
        Else
            cbDepreciationRating.SelectedIndex = 0
            tbDepreciationPercent.Text = ""
        End If

        Try
            ' The percent text is turned back into a factor: "25.00 %" loses its "%", parses as
            ' 25, and gives (100 - 25) / 100 = 0.75. Blank text makes CDbl throw, the exception is
            ' swallowed, and DepreciationFactor keeps whatever value it had before.
            DepreciationFactor = (100 - CDbl(tbDepreciationPercent.Text.Replace("%", ""))) / 100
        Catch ex As Exception
        End Try

        ' The construction-date error is cleared after it has been read, so the validation result
        ' steers loading without being shown.
        ErrorProvider2.SetError(cbDateOfConstruction, "")
        rtbExplanation.Text = ThisAssessment.TheDepreciation.Explanation
        tbReferenceDocument.Text = ThisAssessment.TheDepreciation.ReferenceDocument
        cbPublicationDate.Value = ThisAssessment.TheDepreciation.PublicationDate

        TheDamageItems = BELMETEC.CALMEVIO.BELMETEC.DamageItem.getDamageItems_AssessmentID(AssessmentID)

        ' The computed cash value is recalculated only when both cost labels already hold numbers.
        If IsNumeric(lbTotalReplacementCostBaseCost.Text) And IsNumeric(lbBaseCost.Text) Then
            calculateComputedCashValue()
        End If

        ' Output Summary
        If ThisAssessment.TheOutputSummary.ProfessionalAppraisal > 0 Then
            tbProfessionalAppraisal.Text = String.Format("{0:C}", ThisAssessment.TheOutputSummary.ProfessionalAppraisal)
            rbProfessionalAppraisal.Enabled = True
        End If
        If ThisAssessment.TheOutputSummary.ContractorEstimate > 0 Then
            tbContractorsEstimate.Text = String.Format("{0:C}", ThisAssessment.TheOutputSummary.ContractorEstimate)
            rbContractorsEstimate.Enabled = True
        End If
        If ThisAssessment.TheOutputSummary.CommunityEstimate > 0 Then
            tbCommunityEstimate.Text = String.Format("{0:C}", ThisAssessment.TheOutputSummary.CommunityEstimate)
            rbCommunitysEstimate.Enabled = True
        End If
        If ThisAssessment.TheOutputSummary.TaxAssessment >= 0 Then
            tbTaxAssessment.Text = String.Format("{0:C}", ThisAssessment.TheOutputSummary.TaxAssessment)
        End If
        If ThisAssessment.TheOutputSummary.FactorAdjustment > 0 Then
            tbFactorAdjustment.Text = ThisAssessment.TheOutputSummary.FactorAdjustment
        End If
        If ThisAssessment.TheOutputSummary.ComputedDamages > 0 Then
            lbComputedDamagesOST.Text = String.Format("{0:C}", ThisAssessment.TheOutputSummary.ComputedDamages)
        End If
        ' Adjusted tax value can be picked only when both the tax assessment and the factor
        ' adjustment are positive.
        If ThisAssessment.TheOutputSummary.TaxAssessment > 0 And ThisAssessment.TheOutputSummary.FactorAdjustment > 0 Then
            rbAdjTaxValue.Enabled = True
        End If

        tbPreExistingImprovement.Text = ThisAssessment.TheOutputSummary.PreExistingImprovements
        ' The later assignment from RepairRecon replaces this text.
        lbRepairReconstructionOST.Text = ThisAssessment.TheOutputSummary.PercentDamaged

        ' StopEvents stays True while the saved radio choices are checked and the tax and percent
        ' displays are refreshed, then returns to False.
        StopEvents = True

        ' IDs 1 to 3 each check and enable one radio button in their group; any other ID leaves
        ' the group as it was.
        If ThisAssessment.TheOutputSummary.ValueOfBuildingID = 1 Then
            rbComputedActualCashValue.Checked = True
            rbComputedActualCashValue.Enabled = True
        End If
        If ThisAssessment.TheOutputSummary.ValueOfBuildingID = 2 Then
            rbAdjTaxValue.Checked = True
            rbAdjTaxValue.Enabled = True
        End If
        If ThisAssessment.TheOutputSummary.ValueOfBuildingID = 3 Then
            rbProfessionalAppraisal.Checked = True
            rbProfessionalAppraisal.Enabled = True
        End If
        If ThisAssessment.TheOutputSummary.CostOFRepairsID = 1 Then
            rbComputedDamages.Checked = True
            rbComputedDamages.Enabled = True
        End If
        If ThisAssessment.TheOutputSummary.CostOFRepairsID = 2 Then
            rbContractorsEstimate.Checked = True
            rbContractorsEstimate.Enabled = True
        End If
        If ThisAssessment.TheOutputSummary.CostOFRepairsID = 3 Then
            rbCommunitysEstimate.Checked = True
            rbCommunitysEstimate.Enabled = True
        End If

        ' The loaded choices are kept as the previous selections for both radio groups.
        PreviousValueCB = ThisAssessment.TheOutputSummary.ValueOfBuildingID
        PreviousDamageCB = ThisAssessment.TheOutputSummary.CostOFRepairsID

        lbRepairReconstructionOST.Text = ThisAssessment.RepairRecon

        'Section Added for Attachments
        Dim theData As New BELMETEC.CALMEVIO.BELMETEC.PhotoOperationCollection
        Dim FilePath As String = ""

        theData = BELMETEC.CALMEVIO.BELMETEC.PhotoOperation.getAttachments(AssessmentID)
        ' If several attachments are flagged as default, FilePath ends with the path of the last
        ' one in the collection.
        For Each TheAttachment As BELMETEC.CALMEVIO.BELMETEC.PhotoOperation In theData
            If TheAttachment.DisplayDefault = True Then
                FilePath = TheAttachment.Path
            End If
        Next

        ' Section Add for Summary Tab
        Dim TempString As String = ""
        Try
            TempString = tbTaxAssessment.Text
            Dim temptax As Double
            ' The currency-formatted tax text is converted implicitly to Double; a positive result
            ' is reformatted as currency, and a failed conversion jumps to the handler, which
            ' shows zero in currency and computes percent damaged.
            temptax = tbTaxAssessment.Text

            If (temptax > 0) Then
                tbTaxAssessment.Text = String.Format("{0:C}", temptax)
            End If
        Catch ex As Exception
            tbTaxAssessment.Text = String.Format("{0:C}", 0)
            GetPercentDamaged() ' added so that it will display something instead of the string "tbd" in new commercial costofrepairestimates and percentdamaged when a value has not yet been entered by the user who canot complete data entry on their own (during on-line inspection for example)
        End Try

        ' Tax handling runs before percent damaged is computed, and "NaN" in either result label
        ' is replaced by readable placeholder text.
        HandleTaxValue()
        GetPercentDamaged()
        If lbPercentDamaged.Text.Contains("NaN") Then lbPercentDamaged.Text = "Data Entry Incomplete"
        If lbRepairReconstructionOST.Text.Contains("NaN") Then lbRepairReconstructionOST.Text = "TBD"
        StopEvents = False

        ' SummaryView Updates
        If Not HistoricAssessment Is Nothing Then
            UcSummaryView2.AssessmentID = AssessmentID
            ' The address is joined from both address lines and the suffix text with single
            ' spaces, so empty parts leave extra spaces.
            UcSummaryView2.Address = tbAddressLine1.Text & " " & tbAddressLine2.Text & " " & cbStreetSuffix.Text
            UcSummaryView2.City = tbCity.Text
            UcSummaryView2.DamageDate = ThisAssessment.DateOfDamage
            UcSummaryView2.InspectionDate = ThisAssessment.DateOfAssessment
            UcSummaryView2.OwnerName = tbFirstName.Text & " " & tbLastName.Text
            UcSummaryView2.PercentDamaged = ThisAssessment.TheAssessmentPreview.PercentDamaged
            UcSummaryView2.State = cbState.Text
            pnlSummary.Visible = True

            UcSummaryView2.LoadData()
        End If
    End Sub

End Class
