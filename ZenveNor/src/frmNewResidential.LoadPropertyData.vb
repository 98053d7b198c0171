' Creates new residential property and assessment records and loads stored ones back into the
' form. setBasicPropertyInfo gives the property and each of its child records a fresh GUID and
' default lookup IDs, saves it, and adds its ID to frmMDIParent's delete collection.
' setBasicAssessmentInfo does the same for an assessment and links it through the shared
' PropertyID, so the property must be set up first. LoadPropertyData and loadAssessmentInfo then
' copy ThisProperty and ThisAssessment into the controls and rebuild the refinement, damage item,
' depreciation and output-summary state. All four methods share the form fields ThisProperty,
' ThisAssessment, PropertyID, AssessmentID, the Historic records and the StopEvents flag.
#Region "Imports"

Imports ZenveNor.ValidationRules
Imports BELMETEC.CALMEVIO.BELMETEC


#End Region

Partial Public Class frmNewResidential
    Inherits System.Windows.Forms.Form


#Region "Helper Methods"

    ''' <summary>
    ''' Binds every story returned by Story.getAllStorys to cbStory, showing StoryType and storing
    ''' StoryID as the value, then selects the first row. Setting SelectedIndex to 0 throws when the
    ''' list is empty, so at least one story must exist.
    ''' </summary>
    Private Sub LoadStory()

        Dim c As New StoryCollection

        c = Story.getAllStorys()

        With cbStory
            .DataSource = c
            .DisplayMember = "StoryType"
            .ValueMember = "StoryID"
        End With

        cbStory.SelectedIndex = 0

    End Sub

    Private Sub setBasicPropertyInfo()

        PropertyID = Guid.NewGuid.ToString
        With ThisProperty

            ' The new GUID becomes the property key, and every child record below gets its own
            ' GUID and copies PropertyID as its foreign key.
            .ThePropertyID = Guid.NewGuid.ToString
            PropertyID = .ThePropertyID
            .StructureType = "Residential"
            .OriginalDataBaseID = frmMDIParent.theDataBase.DataBaseID
            .IsOverwritable = True

            .TheAdjustments.AdjustmentsID = Guid.NewGuid.ToString
            ' All adjustment lookups start at ID 1; LoadPropertyData later pushes these IDs into
            ' the matching combos through SelectedValue.
            .TheAdjustments.ConveyanceID = 1
            .TheAdjustments.ExteriorFinishID = 1
            .TheAdjustments.FoundationID = 1
            .TheAdjustments.HVACID = 1
            .TheAdjustments.PropertyID = PropertyID
            .TheAdjustments.RoofingID = 1
            .TheAdjustments.SprinklerID = 1
            .TheAdjustments.StoryID = 1
            .TheAdjustments.SuperstructureID = 1

            .TheSquareFoot.SquareFootID = Guid.NewGuid.ToString
            .TheSquareFoot.PropertyID = PropertyID
            .TheSquareFoot.TotalSquareFoot = 0

            .NFIPInfo.NFIPInfoID = Guid.NewGuid.ToString
            .NFIPInfo.PropertyID = PropertyID
            .NFIPInfo.FirmZoneID = 1

            .OwnerAddress.OwnerAddressID = Guid.NewGuid.ToString
            .OwnerAddress.ThePropertyID = PropertyID
            ' LoadPropertyData resets state 60 and suffix 203 back to 0 when the form is shown.
            ' County 3252 only reaches the county combo when the state value is between 1 and 59,
            ' so with state 60 it is not displayed.
            .OwnerAddress.StateID = 60
            .OwnerAddress.StreetSuffixID = 203
            .OwnerAddress.CountyID = 3252
            .OwnerAddress.SameChecked = False

            .ThePropertyAddress.ThePropertyAddressID = Guid.NewGuid.ToString
            .ThePropertyAddress.ThePropertyID = PropertyID
            .ThePropertyAddress.StateID = 60
            .ThePropertyAddress.StreetSuffixID = 203
            .ThePropertyAddress.CountyID = 3252


        End With

        ' The property is saved only after every child record has its ID and foreign key.
        TheProperty.AddBasePropertyInfo(ThisProperty)
        'Add New Property to Delete Collection
        frmMDIParent.deleteProperties.Add(ThisProperty.ThePropertyID, ThisProperty.ThePropertyID)

    End Sub

    Private Sub setBasicAssessmentInfo()

        With ThisAssessment

            ' Both IDs are form fields that the later methods read, and each call generates new
            ' ones, so a second call creates a second assessment with its own version row.
            AssessmentID = Guid.NewGuid.ToString
            VersionID = Guid.NewGuid.ToString


            ThisAssessment.AssessmentID = AssessmentID
            ThisAssessment.PropertyID = PropertyID
            ThisAssessment.IsComplete = False


            ThisAssessment.TheAssessmentPreview.AssessmentPreviewID = Guid.NewGuid.ToString
            ThisAssessment.TheAssessmentPreview.AssessmentID = AssessmentID
            ThisAssessment.TheDepreciation.AssessmentID = AssessmentID
            ThisAssessment.TheDepreciation.DepreciationID = Guid.NewGuid.ToString
            ' Depreciation ID 0 with value -1 means nothing has been chosen yet.
            ' loadAssessmentInfo leaves the percent box blank for -1 and, because the ID is
            ' neither 1 nor 2, takes the rating branch.
            ThisAssessment.TheDepreciation.DepreciationValueID = 0
            ThisAssessment.TheDepreciation.DepreciationValue = -1
            ThisAssessment.TheDepreciation.Explanation = ""

            ThisAssessment.TheInspector.AssessmentID = AssessmentID
            ThisAssessment.TheInspector.InspectorID = Guid.NewGuid.ToString

            ThisAssessment.TheOutputSummary.AssessmentID = AssessmentID
            ThisAssessment.TheOutputSummary.OutputSummaryID = Guid.NewGuid.ToString
            ' With both IDs at 1, loadAssessmentInfo checks rbComputedActualCashValue and
            ' rbComputedDamages for a new assessment.
            ThisAssessment.TheOutputSummary.CostOFRepairsID = 1
            ThisAssessment.TheOutputSummary.ValueOfBuildingID = 1
            ' Square Foot
            ThisAssessment.TheSquareFoot.AssessmentID = AssessmentID
            ' A multiplier of 1 leaves costs unscaled; loadAssessmentInfo also shows "1.0"
            ' whenever the stored value turns into empty text.
            ThisAssessment.LocalMultiplier = 1

            'Initially if there is no historic property
            If HistoricProperty Is Nothing Then

                ' With no historic property, the assessment starts with a fresh square-foot record
                ' totalling 0.
                ThisAssessment.TheSquareFoot.SquareFootID = Guid.NewGuid.ToString
                ThisAssessment.TheSquareFoot.TotalSquareFoot = 0

            Else
                'If there is historic property

                ThisAssessment.TheSquareFoot = CloneSquareFoot(HistoricProperty.TheSquareFoot)
                ' The record returned by CloneSquareFoot is re-pointed at the new assessment here,
                ' so it does not stay linked to whatever assessment the historic data carried.
                ThisAssessment.TheSquareFoot.AssessmentID = AssessmentID

            End If


            ThisAssessment.TheAdditionalAdjustments.AdditionalAdjustmentsID = Guid.NewGuid.ToString
            ThisAssessment.TheAdditionalAdjustments.AssessmentID = AssessmentID


            ' The assessment is saved before its version row is written, and both use the IDs
            ' generated at the top of this method.
            Assessment.AddBasicAssessment(ThisAssessment)

            Utilities.addAssessmentToSDEVersionTable(VersionID, PropertyID, AssessmentID, "2.0")

        End With

        'Add New Assessment to Delete Collection
        frmMDIParent.deleteAssessment.Add(ThisAssessment.AssessmentID, ThisAssessment.AssessmentID)
    End Sub

    ''' <summary>
    ''' Needs AssessmentID and ThisProperty to be set before it runs, because the overrides are
    ''' fetched by AssessmentID and every control is read from ThisProperty.
    ''' </summary>
    Private Sub LoadPropertyData()

        'Used to load previously created properties

        Dim theOverrides As New AssessmentOverrideCollection

        theOverrides = AssessmentOverride.getAssessmentOverrides(AssessmentID)
        setPropertyOverrides(theOverrides)

        tbSubdivision.Text = ThisProperty.Subdivision
        tbParcelNumber.Text = ThisProperty.ParcelNumber
        tbLotNumber.Text = ThisProperty.LotNumber
        tbFloorElevation.Text = ThisProperty.FloorElevation
        tbLongitude.Text = ThisProperty.Longitude
        tbLatitude.Text = ThisProperty.Latitude
        tbDatum.Text = ThisProperty.Datum


        'populate property address information

        tbFirstName.Text = ThisProperty.ThePropertyAddress.FirstName
        tbLastName.Text = ThisProperty.ThePropertyAddress.LastName
        tbAddressLine1.Text = ThisProperty.ThePropertyAddress.AddressLine1
        tbAddressLine2.Text = ThisProperty.ThePropertyAddress.AddressLine2
        ' The county is only assigned when the state value lies strictly between 0 and 60. For
        ' example, state 60 (the default from setBasicPropertyInfo) leaves cbCounty as it was.
        cbStreetSuffix.SelectedValue = ThisProperty.ThePropertyAddress.StreetSuffixID
        cbState.SelectedValue = ThisProperty.ThePropertyAddress.StateID
        If cbState.SelectedValue > 0 And cbState.SelectedValue < 60 Then

            cbCounty.SelectedValue = ThisProperty.ThePropertyAddress.CountyID
        End If
        tbCity.Text = ThisProperty.ThePropertyAddress.City
        tbZip.Text = ThisProperty.ThePropertyAddress.Zip
        tbPhoneNumber.Text = ThisProperty.ThePropertyAddress.AddressPhone
        tbCellPhone.Text = ThisProperty.ThePropertyAddress.CellPhone


        'populate owner address information

        tbOwnerFirstName.Text = ThisProperty.OwnerAddress.FirstName
        tbOwnerLastName.Text = ThisProperty.OwnerAddress.LastName
        tbOwnerPhone.Text = ThisProperty.OwnerAddress.AddressPhone
        tbOwnerAddressLine1.Text = ThisProperty.OwnerAddress.AddressLine1
        tbOwnerAddressLine2.Text = ThisProperty.OwnerAddress.AddressLine2
        cbOwnerStreetSuffix.SelectedValue = ThisProperty.OwnerAddress.StreetSuffixID
        tbOwnerCity.Text = ThisProperty.OwnerAddress.City
        cbOwnerState.SelectedValue = ThisProperty.OwnerAddress.StateID
        ' Same 1 to 59 state guard as the property address, applied to the owner county.
        If cbOwnerState.SelectedValue > 0 And cbOwnerState.SelectedValue < 60 Then
            cbOwnerCounty.SelectedValue = ThisProperty.OwnerAddress.CountyID
        End If
        tbOwnerZip.Text = ThisProperty.OwnerAddress.Zip


        Dim myCounty As New County
        tbCareOf.Text = ThisProperty.OwnerAddress.CareOf
        cbSame.Checked = ThisProperty.OwnerAddress.SameChecked


        'populate construction date information
        cbDateOfConstruction.Text = ThisProperty.YearOfConstruction

        ' Any exception from DoDepreciationThingy is dropped, so the residence, adjustment and
        ' flood fields below still load.
        Try
            DoDepreciationThingy()


        Catch ex As Exception
        End Try


        tbResidenceInformation.Text = ThisProperty.ResidenceInformation
        ' StopEvents is raised before the residence type and adjustment combos are set, and this
        ' method never lowers it again. loadAssessmentInfo sets it True again later and is the
        ' code here that returns it to False.
        StopEvents = True
        cbResidenceType.SelectedValue = ThisProperty.ResidenceTypeID
        ' Both residence-type fields start equal to the stored type; SelectedResType then decides
        ' whether the refinement and damage item lists are rebuilt below.
        PreviousSelectedResType = ThisProperty.ResidenceTypeID
        SelectedResType = ThisProperty.ResidenceTypeID
        cbExteriorFinish.SelectedValue = ThisProperty.TheAdjustments.ExteriorFinishID
        cbFoundation.SelectedValue = ThisProperty.TheAdjustments.FoundationID
        cbHVAC.SelectedValue = ThisProperty.TheAdjustments.HVACID
        cbRoofing.SelectedValue = ThisProperty.TheAdjustments.RoofingID
        cbStory.SelectedValue = ThisProperty.TheAdjustments.StoryID
        cbSuperStructure.SelectedValue = ThisProperty.TheAdjustments.SuperstructureID
        tbTotalSquareFoot.Text = ThisProperty.TheSquareFoot.TotalSquareFoot
        cbQuality.SelectedValue = ThisProperty.QualityID


        'Populate NFIP Information
        tbCommunityName.Text = ThisProperty.NFIPInfo.CommunityName
        tbCommunityNameID.Text = ThisProperty.NFIPInfo.CommunityNameID
        tbCommunityNFIPID.Text = ThisProperty.NFIPInfo.CommunityNameID

        tbFirmPanelNumber.Text = ThisProperty.NFIPInfo.FirmPanelNumber
        tbBFE.Text = ThisProperty.NFIPInfo.BaseFloodElevation
        cbSuffix.Text = ThisProperty.NFIPInfo.Suffix
        ' When no suffix was stored, the first entry of cbSuffix is selected instead of leaving
        ' the typed text.
        If ThisProperty.NFIPInfo.Suffix Is Nothing Then
            cbSuffix.SelectedIndex = 0
        End If

        cbDateOfFirmPanel.Value = ThisProperty.NFIPInfo.FirmPanelDate
        cbFirmZone.SelectedValue = ThisProperty.NFIPInfo.FirmZoneID
        cbFloodWay.SelectedValue = ThisProperty.NFIPInfo.FloodWayID


        ' The defaults written by setBasicPropertyInfo, state 60 and street suffix 203, are
        ' replaced by 0 on both addresses. A property still carrying those defaults therefore
        ' shows 0 rather than them.
        If cbState.SelectedValue = 60 Then
            cbState.SelectedValue = 0
        End If

        If cbOwnerState.SelectedValue = 60 Then
            cbOwnerState.SelectedValue = 0
        End If
        If cbStreetSuffix.SelectedValue = 203 Then
            cbStreetSuffix.SelectedValue = 0
        End If
        If cbOwnerStreetSuffix.SelectedValue = 203 Then
            cbOwnerStreetSuffix.SelectedValue = 0
        End If

        ' Refinements and damage items are only fetched and reconciled when a residence type above
        ' 0 is set; otherwise both lists keep their current contents.
        If SelectedResType > 0 Then ' added as of 11/28/2018

            Dim damageitemReturnList As New ArrayList
            Dim refinementReturnList As New ArrayList

            Dim refineCollection As RefinementCollection = Refinement.getRefinementsByTypeID(SelectedResType)

            Dim damageitemCollection As DamageItemCollection = DamageItem.getDamageItemByTypeID(SelectedResType)

            ' An empty list means this is the first load, so every refinement for the type is
            ' copied in. Otherwise the helper's result, built from the full set and the current
            ' list, replaces the list outright.
            If TheRefinements.Count = 0 Then


                For Each myRefine As Refinement In refineCollection

                    TheRefinements.Add(myRefine)
                Next


            Else

                refinementReturnList = Utilities.compareRefinements(refineCollection, TheRefinements)
                TheRefinements = refinementReturnList


            End If


            If TheDamageItems.Count = 0 Then

                'load the original damage items, there are no deleted ones yet
                For Each MyDamageItem As DamageItem In damageitemCollection

                    TheDamageItems.Add(MyDamageItem)
                Next


            Else

                'compare original damage items with what has been deleted to get a list of what should remain
                damageitemReturnList = Utilities.compareDamageItems(damageitemCollection, TheDamageItems)

                ' TheDamageItems is replaced by the ArrayList the helper returns, not merged with
                ' the old list.
                TheDamageItems = damageitemReturnList
            End If

        End If

        ' Only a historic property triggers repopulating the refinement and damage item controls.
        ' Each call has its own Try, so a failure in the first does not skip the second.
        If HistoricProperty IsNot Nothing Then
            Try
                PopulateRefinements()

            Catch ex As Exception

            End Try

            Try
                populateDamageItems(Nothing)

            Catch ex As Exception

            End Try

        End If


    End Sub

    Private Sub loadAssessmentInfo()

        ' A stored depreciation value of 1 means a factor with no reduction: 1 × 100 − 100 gives
        ' "0.00 %" below. That value also ticks the no-physical-damage box.
        If ThisAssessment.TheDepreciation.DepreciationValue = 1 Then
            cbNoPyhsicalDamage.CheckState = CheckState.Checked
        End If
        ' The assessment's square-foot total overrides the box only when its record has an ID;
        ' otherwise the box keeps what it held, such as the property total written by
        ' LoadPropertyData.
        If Not ThisAssessment.TheSquareFoot.SquareFootID Is Nothing Then

            tbTotalSquareFoot.Text = ThisAssessment.TheSquareFoot.TotalSquareFoot
        End If

        cbDateOfInspection.Value = ThisAssessment.DateOfAssessment
        tbLocalMultiplier.Text = ThisAssessment.LocalMultiplier

        If tbLocalMultiplier.Text.Length < 1 Then
            tbLocalMultiplier.Text = "1.0"
        End If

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

        Dim myReturnedRefinements As New ArrayList


        ' Stored refinements for this assessment are fetched by AssessmentID and handed to
        ' PopulateRefinementsFromLoad.
        myReturnedRefinements = Refinement.getRefinements_AssessmentID(AssessmentID)


        'this should load the refinement where they need to be
        PopulateRefinementsFromLoad(myReturnedRefinements)

        'depreciation
        ValidationRules.validationCheck(Me, "cbDateOfConstruction", Nothing, Nothing)

        ' The depreciation controls are only filled in when the construction date passes
        ' validation.
        If ErrorProvider2.GetError(cbDateOfConstruction) = "" Then

            ' IDs 1 and 2 recalculate depreciation and use the ID directly as the dropdown index.
            ' Index 0 blanks the percent, and index 2 also reveals the explanation box.
            If ThisAssessment.TheDepreciation.DepreciationValueID = 1 Or ThisAssessment.TheDepreciation.DepreciationValueID = 2 Then

                CalculateDeprciation()
                PopulateDeprciationDD()
                cbDepreciation.SelectedIndex = ThisAssessment.TheDepreciation.DepreciationValueID

                If ThisAssessment.TheDepreciation.DepreciationValue = -1 Then
                    tbDepreciationPercent.Text = ""
                Else
                    ' Stored values are factors. For example, 0.85 gives 0.85 × 100 − 100 = −15,
                    ' and the absolute value shows "15.00 %".
                    tbDepreciationPercent.Text = Format(Math.Abs(ThisAssessment.TheDepreciation.DepreciationValue * 100 - 100), "0.00") & " %"
                End If

                If cbDepreciation.SelectedIndex = 0 Then
                    tbDepreciationPercent.Text = ""
                End If

                If cbDepreciation.SelectedIndex = 2 Then
                    lbExplanation.Visible = True
                    rtbExplanation.Visible = True
                End If

            Else

                ' Any other depreciation ID sets the rating dropdown from the stored value and
                ' looks the depreciation up from the rating table.
                setSelectedIndexForRatingBasedOnValue()
                GetDeprciationBasedOnRatingFromTable()

                If ThisAssessment.TheDepreciation.DepreciationValue = -1 Then
                    tbDepreciationPercent.Text = ""
                Else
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
            ' This reverses the display. "15.00 %" gives (100 − 15) / 100 = 0.85. An empty box
            ' fails CDbl, the exception is ignored and DepreciationFactor keeps its previous
            ' value.
            DepreciationFactor = (100 - CDbl(tbDepreciationPercent.Text.Replace("%", ""))) / 100
        Catch ex As Exception
        End Try

        ' Clears the error that the validation check above may have set, so loading alone leaves
        ' no error icon on the date.
        ErrorProvider2.SetError(cbDateOfConstruction, "")

        tbReferenceDocument.Text = ThisAssessment.TheDepreciation.ReferenceDocument
        cbPublicationDate.Value = ThisAssessment.TheDepreciation.PublicationDate
        rtbExplanation.Text = ThisAssessment.TheDepreciation.Explanation

        ' Damage items are replaced by those stored against this assessment, overriding the list
        ' LoadPropertyData reconciled.
        TheDamageItems = DamageItem.getDamageItems_AssessmentID(AssessmentID)

        ' The cash value is only recomputed when both cost labels already hold numbers.
        If IsNumeric(lbTotalReplacementCostBaseCost.Text) And IsNumeric(lbBaseCost.Text) Then
            calculateComputedCashValue()
        End If

        'output summary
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

        If ThisAssessment.TheOutputSummary.TaxAssessment > 0 Then
            tbTaxAssessment.Text = String.Format("{0:C}", ThisAssessment.TheOutputSummary.TaxAssessment)
        End If

        If ThisAssessment.TheOutputSummary.FactorAdjustment > 0 Then
            tbFactorAdjustment.Text = ThisAssessment.TheOutputSummary.FactorAdjustment
        End If

        If ThisAssessment.TheOutputSummary.ComputedDamages > 0 Then
            lbComputedDamagesOST.Text = String.Format("{0:C}", ThisAssessment.TheOutputSummary.ComputedDamages)
        End If

        ' The adjusted tax value option needs both a tax assessment and a factor adjustment above
        ' 0.
        If ThisAssessment.TheOutputSummary.TaxAssessment > 0 And ThisAssessment.TheOutputSummary.FactorAdjustment > 0 Then
            rbAdjTaxValue.Enabled = True
        End If

        tbPreExistingImprovement.Text = ThisAssessment.TheOutputSummary.PreExistingImprovements
        lbRepairReconstructionOST.Text = ThisAssessment.TheOutputSummary.PercentDamaged

        ' StopEvents stays up while the stored value-of-building and cost-of-repairs choices (IDs
        ' 1 to 3) are checked; any other ID leaves every radio in that group as it was.
        StopEvents = True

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

        StopEvents = False

        ' The restored choices are remembered as the previous selections after StopEvents drops.
        PreviousValueCB = ThisAssessment.TheOutputSummary.ValueOfBuildingID
        PreviousDamageCB = ThisAssessment.TheOutputSummary.CostOFRepairsID

        lbRepairReconstructionOST.Text = ThisAssessment.RepairRecon

        Dim pictureCollection As New PhotoOperationCollection
        Dim MainPicturePath As String = ""

        pictureCollection = PhotoOperation.getAttachments(AssessmentID)

        For Each photo As PhotoOperation In pictureCollection
            If photo.DisplayDefault = True Then
                MainPicturePath = photo.Path
            End If
        Next


        Dim taxAssessment As String = ""


        Dim taxValue As Double

        Try

            taxAssessment = tbTaxAssessment.Text

            ' The implicit conversion to Double throws if the text is not numeric. The catch then
            ' shows a zero currency amount and recomputes the percent damaged before the code
            ' below continues.
            taxValue = tbTaxAssessment.Text

            If taxValue > 0 Then

                tbTaxAssessment.Text = String.Format("{0:C}", taxValue)

            End If

        Catch ex As Exception

            tbTaxAssessment.Text = String.Format("{0:C}", 0)

            GetPercentDamaged()


        End Try
        HandleTaxValue()

        GetPercentDamaged()

        ' A percent label that contains NaN is replaced with a readable placeholder.
        If lbPercentDamaged.Text.Contains("NaN") Then
            lbPercentDamaged.Text = "Data Entry Incomplete"
        End If


        If lbRepairReconstructionOST.Text.Contains("NaN") Then
            lbRepairReconstructionOST.Text = "TBD"
        End If

        ' The summary panel is only filled and shown when a historic assessment exists. The
        ' address is built by joining both lines and the suffix with single spaces.
        If Not HistoricAssessment Is Nothing Then

            UcSummaryView1.AssessmentID = AssessmentID
            UcSummaryView1.Address = tbAddressLine1.Text & " " & tbAddressLine2.Text & " " & cbStreetSuffix.Text
            UcSummaryView1.City = tbCity.Text
            UcSummaryView1.DamageDate = ThisAssessment.DateOfDamage
            UcSummaryView1.InspectionDate = ThisAssessment.DateOfAssessment
            UcSummaryView1.OwnerName = tbFirstName.Text & " " & tbLastName.Text
            UcSummaryView1.PercentDamaged = ThisAssessment.TheAssessmentPreview.PercentDamaged
            UcSummaryView1.State = cbState.Text
            pnlSummary.Visible = True

        End If


    End Sub

#End Region

End Class
