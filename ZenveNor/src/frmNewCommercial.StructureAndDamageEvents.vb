' Handles the events of the structure, damage, flood, inspection, firm panel and cost controls on
' the commercial form, and passes most edits through validationCheckNon and the cost-related ones
' into doCalculations. Choosing stories rebuilds the use list. Choosing a use loads the conveyance
' and sprinkler options, enables them by story count, and then derives the depreciation rating and
' factor stored on ThisAssessment.TheDepreciation. The shared StopEvents flag mutes the selection
' handlers while code changes selections, and setValue decides whether adjustment choices are
' written to ThisProperty. The flood depth checks compare the two depth boxes against each other,
' and the calculator button replaces the stored square-foot records with the dialog's result.
Imports BELMETEC.CALMEVIO.BELMETEC
Imports BELMETEC.CALMEVIO
Imports System.Text.RegularExpressions

Partial Public Class frmNewCommercial
    Inherits System.Windows.Forms.Form

    Private Sub cbDateOfConstruction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbDateOfConstruction.Click
        ' Selecting the whole text on click lets the user type over the existing date instead of
        ' editing it in place.
        cbDateOfConstruction.SelectAll()
    End Sub

    Private Sub cbDateOfConstruction_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbDateOfConstruction.Leave
        ' Validation runs before the depreciation work, so the construction date the depreciation
        ' steps read has already been checked.
        validationCheckNon(Me, "cbDateOfConstruction", ThisProperty, ThisAssessment)
        DoDepreciationThingy()

        populateDepreciationPercentage()
        Try
            ' The percentage box may hold a trailing "%", which is stripped before VB converts the
            ' text for the arithmetic; for example "25%" gives (100 - 25) / 100 = 0.75.
            DepreciationFactor = (100 - tbDepreciationPercent.Text.Replace("%", "")) / 100

        Catch ex As Exception
            ' Text that does not convert to a number makes the subtraction throw, and the factor
            ' then falls back to 1, meaning no reduction.
            DepreciationFactor = 1
        End Try

        ' Here the stored ID is the raw index of cbDepreciation, while the use handler stores the
        ' index returned by getSelectedIndexForRatingBasedOnValue instead.
        ThisAssessment.TheDepreciation.DepreciationValueID = cbDepreciation.SelectedIndex
        ThisAssessment.TheDepreciation.DepreciationValue = DepreciationFactor

        doCalculations()

    End Sub

    Public Shadows Sub cbStories_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbStories.MouseWheel
        ' Setting Handled on the wheel event's HandledMouseEventArgs stops the combo box from
        ' stepping through its items when the user scrolls over it. The same pattern is repeated
        ' for every combo box below.
        MyBase.OnMouseWheel(m)
        Dim tempItem As System.Windows.Forms.HandledMouseEventArgs = m
        tempItem.Handled = True
    End Sub
    Private Sub cbStories_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbStories.Leave
        validationCheckNon(Me, "cbStories", ThisProperty, ThisAssessment)
    End Sub
    Private Sub cbStories_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbStories.SelectedIndexChanged
        ' The list rebuild only happens for user-driven changes; while StopEvents is set, code
        ' elsewhere is changing selections and the dependent lists must stay as they are.
        If StopEvents = False Then
            Dim theStructureUseCollection As New StructureUseCollection
            Dim tempStructureUseCollection As New StructureUseCollection
            Dim structureUseSelect As New StructureUse
            ' The placeholder with ID 0 always sits at index 0, so the SelectedIndex > 0 and = 0
            ' checks in the use handler mean "a real use is chosen" and "nothing chosen".
            structureUseSelect.StructureUseID = 0
            structureUseSelect.StructureUseType = "Select One"
            theStructureUseCollection.add(structureUseSelect)
            ' Uses are fetched for the selected stories value, so the use list depends on the
            ' stories choice and is rebuilt on every change.
            tempStructureUseCollection = StructureUse.getStructureUse(Me.cbStories.SelectedValue)

            For Each use As StructureUse In tempStructureUseCollection
                theStructureUseCollection.add(use)
            Next

            With cbUse
                .DataSource = theStructureUseCollection
                .DisplayMember = "StructureUseType"
                .ValueMember = "StructureUseID"

            End With

            ' A new stories choice makes the previous conveyance and sprinkler choices stale, so
            ' both reset to their first item and stay locked until a use is picked again.
            cbConveyance.SelectedIndex = 0
            cbConveyance.Enabled = False

            cbSprinkler.SelectedIndex = 0
            cbSprinkler.Enabled = False

            clearDamageInfo()

        End If
        cbUse.Enabled = True

        ' Depreciation IDs 1 and 2 leave the rating controls untouched. For any other ID, the
        ' rating is only enabled once both stories and use are past their placeholder entries.
        If ThisAssessment.TheDepreciation.DepreciationValueID = 1 Or ThisAssessment.TheDepreciation.DepreciationValueID = 2 Then
            'skip
        Else
            If Not (cbStories.SelectedIndex = 0) And Not (cbUse.SelectedIndex = 0) Then
                cbDepreciationRating.Enabled = True
                setSelectedIndexForRatingBasedOnValue()
            Else
                cbDepreciationRating.SelectedIndex = 0
                ' Disabling the rating also blanks the percentage, which later makes the factor
                ' calculation fall back to 1.
                tbDepreciationPercent.Text = ""
                cbDepreciationRating.Enabled = False
            End If
        End If

    End Sub

    Public Shadows Sub cbUse_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbUse.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim tempItem As System.Windows.Forms.HandledMouseEventArgs = m
        tempItem.Handled = True
    End Sub
    Private Sub cbUse_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbUse.SelectedIndexChanged
        If StopEvents = False Then
            ' StopEvents is raised for the whole block because loadConveyance, loadSprinkler and
            ' the SelectedIndex assignments below would otherwise re-enter the conveyance and
            ' sprinkler handlers, which check this flag.
            StopEvents = True

            If cbUse.SelectedIndex > 0 Then
                ' getGroupID runs before the lists are loaded and again after clearDamageInfo, so
                ' the damage step sees the group for the final stories, use and adjustment state.
                getGroupID()
                loadConveyance()
                loadSprinkler()
                ' The story index decides which adjustments apply: index 1 enables only sprinkler,
                ' index 2 enables both, index 3 enables neither. Index 0 only warns, and the
                ' damage work still runs below.
                Select Case cbStories.SelectedIndex
                    Case 0
                        MsgBox("Please select the number of stories.", MsgBoxStyle.Exclamation, Me.ParentForm.Text)
                    Case 1
                        cbSprinkler.Enabled = True
                        cbConveyance.Enabled = False
                        cbSprinkler.SelectedIndex = 0
                        cbConveyance.SelectedIndex = 0
                    Case 2
                        cbSprinkler.Enabled = True
                        cbConveyance.Enabled = True
                        cbSprinkler.SelectedIndex = 0
                        cbConveyance.SelectedIndex = 0
                    Case 3
                        cbSprinkler.Enabled = False
                        cbConveyance.Enabled = False
                        cbSprinkler.SelectedIndex = 0
                        cbConveyance.SelectedIndex = 0
                End Select
                clearDamageInfo()
                getGroupID()
                doDamageThingie()

            End If


            ' StopEvents is cleared before the depreciation block, so the block runs even when a
            ' use was not selected.
            StopEvents = False
        End If

        If ThisAssessment.TheDepreciation.DepreciationValueID = 1 Or ThisAssessment.TheDepreciation.DepreciationValueID = 2 Then
            'skip
        Else
            If Not (cbStories.SelectedIndex = 0) And Not (cbUse.SelectedIndex = 0) Then
                cbDepreciationRating.Enabled = True
                setSelectedIndexForRatingBasedOnValue()
            Else
                cbDepreciationRating.SelectedIndex = 0
                tbDepreciationPercent.Text = ""
                cbDepreciationRating.Enabled = False
            End If


            ' A chosen rating makes the percentage read-only because its value now comes from the
            ' rating table lookup.
            If cbDepreciationRating.SelectedIndex > 0 Then
                tbDepreciationPercent.ReadOnly = True
                GetDeprciationBasedOnRatingFromTable()
                ' While loadingDepreciation is set, the rating is filled in but not validated or
                ' written back, so loading saved data does not overwrite ThisAssessment's
                ' depreciation.
                If Not (loadingDepreciation) Then


                    validationCheckNon(Me, "cbDepreciationRating", Nothing, Nothing)

                    Try
                        DepreciationFactor = (100 - tbDepreciationPercent.Text.Replace("%", "")) / 100

                    Catch ex As Exception
                        DepreciationFactor = 1
                    End Try


                    ' The ID stored here is the one getSelectedIndexForRatingBasedOnValue maps
                    ' from the current rating, paired with the factor just computed.
                    ThisAssessment.TheDepreciation.DepreciationValueID = getSelectedIndexForRatingBasedOnValue()
                    ThisAssessment.TheDepreciation.DepreciationValue = DepreciationFactor
                    doCalculations()
                End If
            End If
        End If
    End Sub
    Private Sub cbUse_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbUse.Leave
        validationCheckNon(Me, "cbUse", ThisProperty, ThisAssessment)
    End Sub

    Public Shadows Sub cbConveyance_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbConveyance.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim tempItem As System.Windows.Forms.HandledMouseEventArgs = m
        tempItem.Handled = True
    End Sub
    Private Sub cbConveyance_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbConveyance.SelectedIndexChanged
        If Not StopEvents Then
            ' Only a real selection clears the damage info and reapplies adjustments; index 0
            ' skips that work.
            If cbConveyance.SelectedIndex > 0 Then

                clearDamageInfo()

                getGroupID()

                handleAdjustments()

            End If
            ' When setValue is on, the selected value is written even for index 0, so going back
            ' to the first item is also recorded on the property.
            If setValue = True Then
                ThisProperty.TheAdjustments.ConveyanceID = cbConveyance.SelectedValue
            End If

        End If
    End Sub

    Public Shadows Sub cbSprinkler_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbSprinkler.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim tempItem As System.Windows.Forms.HandledMouseEventArgs = m
        tempItem.Handled = True
    End Sub
    Private Sub cbSprinkler_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSprinkler.SelectedIndexChanged
        If StopEvents = False Then
            If cbSprinkler.SelectedIndex > 0 Then

                clearDamageInfo()
                getGroupID()
                handleAdjustments()
            End If
            If setValue = True Then
                ThisProperty.TheAdjustments.SprinklerID = cbSprinkler.SelectedValue
            End If
        End If
    End Sub

    Public Shadows Sub cbQuality_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbQuality.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim tempItem As System.Windows.Forms.HandledMouseEventArgs = m
        tempItem.Handled = True
    End Sub
    Private Sub cbQuality_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbQuality.SelectedIndexChanged
        If StopEvents = False Then
            validationCheckNon(Me, "cbQuality", ThisProperty, ThisAssessment)
            ' Validation must run first because it is what sets or clears ErrorProvider2's message
            ' for cbQuality; QualityID is only updated when no error is left.
            If ErrorProvider2.GetError(cbQuality).Length < 1 Then
                ThisProperty.QualityID = cbQuality.SelectedValue
            End If
        End If
    End Sub

    Private Sub tbResidenceInformation_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbResidenceInformation.Leave
        validationCheckNon(Me, "tbResidenceInformation", ThisProperty, ThisAssessment)
    End Sub
    Private Sub cbDateOfDamage_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbDateOfDamage.Validating
        validationCheckNon(Me, "cbDateOfDamage", ThisProperty, ThisAssessment)
    End Sub
    Public Shadows Sub cbDamage_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbDamage.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim tempItem As System.Windows.Forms.HandledMouseEventArgs = m
        tempItem.Handled = True
    End Sub
    Private Sub cbDamage_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbDamage.SelectedIndexChanged
        ' Damage indices 2 and 3 are the only ones that unlock the flood duration and depth
        ' inputs.
        If cbDamage.SelectedIndex = 2 Or cbDamage.SelectedIndex = 3 Then

            ' With depreciation ID 1 or 2 the no-physical-damage box stays disabled even when
            ' flood inputs are open.
            If ThisAssessment.TheDepreciation.DepreciationValueID = 1 Or ThisAssessment.TheDepreciation.DepreciationValueID = 2 Then
                cbNoPyhsicalDamage.Enabled = False
            Else
                cbNoPyhsicalDamage.Enabled = True
            End If

            tbDurationOfFlood.ReadOnly = False
            tbDepthOfFlood.ReadOnly = False
            tbDepthOfFloodAboveFloor.ReadOnly = False

            cbUnitOfMeasureTime.Enabled = True
            tbDurationOfFlood.TabStop = True
            cbUnitOfMeasureTime.TabStop = True
            tbDepthOfFlood.TabStop = True
            tbDepthOfFloodAboveFloor.TabStop = True
        Else

            ' Leaving a flood-type cause unchecks the box before disabling it, so no stale check
            ' survives a disabled control.
            If cbNoPyhsicalDamage.Checked Then
                cbNoPyhsicalDamage.CheckState = System.Windows.Forms.CheckState.Unchecked

            End If
            cbNoPyhsicalDamage.Enabled = False
            tbDurationOfFlood.ReadOnly = True
            ' Each flood input is cleared in three places, the box, the assessment field and its
            ' error message, so no hidden value or leftover error remains after the input is
            ' locked.
            tbDurationOfFlood.Text = ""
            ThisAssessment.DurationOfFlood = ""
            ErrorProvider1.SetError(tbDurationOfFlood, "")

            tbDepthOfFlood.ReadOnly = True
            tbDepthOfFlood.Text = ""
            ThisAssessment.DepthOfFlood = ""
            ErrorProvider1.SetError(tbDepthOfFlood, "")

            tbDepthOfFloodAboveFloor.ReadOnly = True
            tbDepthOfFloodAboveFloor.Text = ""
            ThisAssessment.DepthOfFloodAboveFloor = ""
            ErrorProvider1.SetError(tbDepthOfFloodAboveFloor, "")

            cbUnitOfMeasureTime.Enabled = False
            cbUnitOfMeasureTime.SelectedIndex = 0
            ThisAssessment.UnitMeasureOfTime = ""
            ErrorProvider1.SetError(cbUnitOfMeasureTime, "")


            ' The locked inputs are taken out of the tab order so keyboard navigation skips them
            ' until a flood cause is chosen again.
            tbDurationOfFlood.TabStop = False
            cbUnitOfMeasureTime.TabStop = False
            tbDepthOfFlood.TabStop = False
            tbDepthOfFloodAboveFloor.TabStop = False

        End If
        ' The free-text cause is shown only for the item whose text is "Other", and hiding it
        ' discards what was typed.
        If cbDamage.Text = "Other" Then
            lbOtherCauseOfDamage.Visible = True
            tbOtherCauseOfDamage.Visible = True

        Else
            lbOtherCauseOfDamage.Visible = False
            tbOtherCauseOfDamage.Visible = False
            tbOtherCauseOfDamage.Text = ""

        End If
        validationCheckNon(Me, "cbDamage", ThisProperty, ThisAssessment)

    End Sub

    Private Sub tbDurationOfFlood_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDurationOfFlood.Leave
        validationCheckNon(Me, "tbDurationOfFlood", ThisProperty, ThisAssessment)
    End Sub
    Public Shadows Sub cbUnitOfMeasureTime_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbUnitOfMeasureTime.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim tempItem As System.Windows.Forms.HandledMouseEventArgs = m
        tempItem.Handled = True
    End Sub
    Private Sub cbUnitOfMeasureTime_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbUnitOfMeasureTime.SelectedIndexChanged
        validationCheckNon(Me, "cbUnitMeasureOfTime", ThisProperty, ThisAssessment)
    End Sub

    Private Sub tbDepthOfFlood_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDepthOfFlood.Leave
        validationCheckNon(Me, "tbDepthOfFlood", ThisProperty, ThisAssessment)
    End Sub

    Private Sub tbDepthOfFloodAboveFloor_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDepthOfFloodAboveFloor.Leave
        validationCheckNon(Me, "tbDepthOfFloodAboveFloor", ThisProperty, ThisAssessment)
    End Sub

    Private Sub tbOtherCauseOfDamage_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbOtherCauseOfDamage.Leave
        validationCheckNon(Me, "tbOtherCauseOfDamage", ThisProperty, ThisAssessment)
    End Sub
    Private Sub tbOtherCauseOfDamage_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbOtherCauseOfDamage.VisibleChanged

        ' Changing visibility re-validates the other-cause box, so its error state follows the
        ' show and hide in the damage handler. Nothing is passed for the property argument here.
        validationCheckNon(Me, "tbOtherCauseOfDamage", Nothing, ThisAssessment)

    End Sub

    Private Sub tbInspectorName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbInspectorName.Leave
        validationCheckNon(Me, "tbInspectorName", ThisProperty, ThisAssessment)
    End Sub

    Private Sub tbInspectorPhoneNumber_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbInspectorPhoneNumber.Leave
        validationCheckNon(Me, "tbInspectorPhoneNumber", ThisProperty, ThisAssessment)
    End Sub
    Private Sub cbDateOfInspection_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbDateOfInspection.Leave
        validationCheckNon(Me, "cbDateOfInspection", ThisProperty, ThisAssessment)
    End Sub

    Private Sub tbFirmPanelNumber_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbFirmPanelNumber.Leave
        validationCheckNon(Me, "tbFirmPanelNumber", ThisProperty, ThisAssessment)
    End Sub

    Private Sub cbSuffix_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSuffix.Leave
        validationCheckNon(Me, "cbSuffix", ThisProperty, ThisAssessment)
    End Sub

    Private Sub cbDateOfFirmPanel_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbDateOfFirmPanel.Leave
        validationCheckNon(Me, "cbDateOfFirmPanel", ThisProperty, ThisAssessment)
    End Sub

    Private Sub cbFirmZone_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbFirmZone.Leave
        validationCheckNon(Me, "cbFirmZone", ThisProperty, ThisAssessment)
    End Sub

    Private Sub tbBFE_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbBFE.Leave
        validationCheckNon(Me, "tbBFE", ThisProperty, ThisAssessment)
    End Sub

    Private Sub cbFloodWay_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbFloodWay.Leave
        validationCheckNon(Me, "cbFloodWay", ThisProperty, ThisAssessment)
    End Sub

    Private Sub rtbCommunityUse_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbCommunityUse.Leave
        validationCheckNon(Me, "rtbCommunityUse", ThisProperty, ThisAssessment)
    End Sub
    Public Function CheckDepthOfFlood(ByVal Value As String) As Boolean
        Try
            ' Assigning the converted Double back to the String parameter turns it into VB's
            ' canonical number text, for example "2.50" becomes "2.5" and "3.0" becomes "3". Text
            ' that does not convert returns False.
            Value = CDbl(Value)
        Catch ex As Exception
            Return False
        End Try

        ' Anything below 0.000001 or above 1000 is rejected, so zero and negative depths fail.
        If (CDbl(Value) < 0.000001 Or CDbl(Value) > 1000) Then
            Return False
        End If

        ' CompareDepths reads both text boxes rather than this parameter, so the cross-check uses
        ' what is currently on screen.
        If CompareDepths("flood") = False Then
            Return False
        End If

        ' The pattern needs a digit, a dot and a digit somewhere in the converted text, so "2.5"
        ' passes but a whole number such as "3" fails because conversion drops its ".0".
        Dim r As Regex = New Regex("[0-9]\.\d{1}")
        If Not (r.IsMatch(Value)) Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Applies the same conversion, range and cross-check as CheckDepthOfFlood but without the
    ''' decimal-format pattern, so a whole number like "3" is accepted.
    ''' </summary>
    Public Function CheckDepthOfFloodFloor(ByVal Value As String) As Boolean
        Try
            Value = CDbl(Value)
        Catch ex As Exception
            Return False
        End Try


        If (CDbl(Value) < 0.000001 Or CDbl(Value) > 1000) Then
            Return False
        End If

        If CompareDepths("floor") = False Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Compares the two depth boxes, with "floor" meaning the above-floor box is under test and
    ''' "flood" meaning the flood depth box is. The above-floor depth may not exceed the flood
    ''' depth. When the box under test does not convert, the result is False; when only the other
    ''' box does not convert, the result is True.
    ''' </summary>
    Function CompareDepths(ByVal theTB As String) As Boolean
        Dim tempDouble As Double
        Dim tempOtherDouble As Double
        If theTB = "floor" Then
            Try
                tempOtherDouble = tbDepthOfFloodAboveFloor.Text
            Catch ex As Exception
                Return False
            End Try
            Try
                tempDouble = tbDepthOfFlood.Text
            Catch ex As Exception
                Return True
            End Try
            ' For example, above-floor 6 with flood 4 returns False, and above-floor 4 with flood
            ' 6 returns True and clears the flood box's error. If either value is 0 or less,
            ' control reaches the end of the function, which returns Boolean's default, False.
            If tempOtherDouble > 0 And tempDouble > 0 Then

                If tempOtherDouble > tempDouble Then
                    Return False
                End If
                Me.ErrorProvider1.SetError(tbDepthOfFlood, "")
                Return True
            End If

        End If
        If theTB = "flood" Then
            Try
                tempOtherDouble = tbDepthOfFlood.Text
            Catch ex As Exception
                Return False
            End Try
            Try
                tempDouble = tbDepthOfFloodAboveFloor.Text
            Catch ex As Exception
                Return True
            End Try
            If tempOtherDouble > 0 And tempDouble > 0 Then

                If tempDouble > tempOtherDouble Then
                    Return False
                End If
                ' A passing check clears the error on the other box too, since its earlier failure
                ' may have come from this same pair of values.
                Me.ErrorProvider1.SetError(tbDepthOfFloodAboveFloor, "")
                Return True
            End If
        End If
    End Function


    Private Sub TabCost_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabCost.Enter
        ' Recalculating on entry means the cost tab shows totals based on whatever changed on the
        ' other tabs.
        doCalculations()
    End Sub

    Private Sub btCalculator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCalculator.Click

        Dim nStories As Integer
        ' The stories index maps one-to-one onto the story count for indices 0 to 3; any other
        ' index leaves nStories at its default of 0.
        Select Case cbStories.SelectedIndex

            Case 0
                nStories = 0
            Case 1
                nStories = 1
            Case 2
                nStories = 2
            Case 3
                nStories = 3

        End Select


        Dim sfc As New frmSquareFootCalculator()
        sfc.NumberOfStories = nStories
        sfc.StructureType = "Non Residential"
        sfc.PropertyID = PropertyID
        sfc.AssessmentID = AssessmentID
        sfc.TheType = "Assessment"

        ' The dialog starts from the working assessment copy, so it opens showing the last saved
        ' assessment measurements.
        sfc.PassInSquareFoot = Me.WorkingAssessmentSquareFoot

        ' The dialog result is not used; saving below depends only on whether the dialog produced
        ' a PassOutSquareFoot.
        If sfc.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then

        End If
        If Not sfc.PassOutSquareFoot Is Nothing Then
            ' The property's record is only replaced when the property allows overwriting: the old
            ' record is deleted by its ID, and the new one is tied to the property ID before it is
            ' added.
            If ThisProperty.IsOverwritable Then
                SquareFoot.delSquareFoot(ThisProperty.TheSquareFoot.SquareFootID, "Property")
                ThisProperty.TheSquareFoot = CloneSquareFoot(sfc.PassOutSquareFoot)
                ThisProperty.TheSquareFoot.PropertyID = ThisProperty.ThePropertyID

                SquareFoot.AddSquareFootForProperty(ThisProperty.TheSquareFoot, ThisProperty.ThePropertyID, "Property")
                WorkingPropertySquareFoot = Nothing
                WorkingPropertySquareFoot = CloneSquareFoot(ThisProperty.TheSquareFoot)
                ' Setting this text fires tbTotalSquareFoot_TextChanged, so costs are
                ' recalculated; on the overwritable path this happens twice.
                tbTotalSquareFoot.Text = sfc.PassOutSquareFoot.TotalSquareFoot
            End If
            ' The assessment's record is always replaced: delete the old one, attach the new one
            ' to the assessment ID, add it, then rebuild the working copy the next dialog will
            ' start from.
            SquareFoot.delSquareFoot(Me.ThisAssessment.TheSquareFoot.SquareFootID, "Assessment")
            ThisAssessment.TheSquareFoot = CloneSquareFoot(sfc.PassOutSquareFoot)
            ThisAssessment.TheSquareFoot.AssessmentID = ThisAssessment.AssessmentID

            SquareFoot.AddSquareFootForAssessment(ThisAssessment.TheSquareFoot, ThisAssessment.AssessmentID, "Assessment")
            WorkingAssessmentSquareFoot = Nothing
            WorkingAssessmentSquareFoot = CloneSquareFoot(ThisAssessment.TheSquareFoot)
            tbTotalSquareFoot.Text = sfc.PassOutSquareFoot.TotalSquareFoot

            theMessage.BannerText = "Add / Edit Residential Structure"
            theMessage.theMessage = "Your data has been saved / updated."
            theMessage.ShowDialog()
        End If
        ' The dialog is disposed only after PassOutSquareFoot has been read, because the result is
        ' taken from the form object.
        sfc.Dispose()
    End Sub

    Private Sub tbTotalSquareFoot_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbTotalSquareFoot.TextChanged
        doCalculations()
    End Sub

    Private Sub tbBaseCostPerSF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbBaseCostPerSF.Click
        tbBaseCostPerSF.SelectAll()
    End Sub
    Private Sub tbBaseCostPerSF_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbBaseCostPerSF.Enter
        tbBaseCostPerSF.SelectAll()
    End Sub
    ''' <summary>
    ''' Despite its name, this handler runs on Validated, so base cost recalculates once the box
    ''' passes validation rather than on every keystroke.
    ''' </summary>
    Private Sub tbBaseCostPerSF_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbBaseCostPerSF.Validated
        doCalculations()
    End Sub
    Private Sub tbBaseCostPerSF_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbBaseCostPerSF.Leave
        validationCheckNon(Me, "tbBaseCostPerSF", Nothing, ThisAssessment)
    End Sub

    Private Sub tbLocalMultiplier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLocalMultiplier.Click
        tbLocalMultiplier.SelectAll()
    End Sub
    Private Sub tbLocalMultiplier_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLocalMultiplier.Enter
        tbLocalMultiplier.SelectAll()
    End Sub
    ''' <summary>
    ''' Unlike base cost, the multiplier recalculates on every keystroke and again on leaving, after
    ''' validation.
    ''' </summary>
    Private Sub tbLocalMultiplier_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLocalMultiplier.TextChanged
        doCalculations()
    End Sub
    Private Sub tbLocalMultiplier_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLocalMultiplier.Leave
        validationCheckNon(Me, "tbLocalMultiplier", Nothing, ThisAssessment)
        doCalculations()
    End Sub


    Private Sub tbRefinement1Qty_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement1Qty.Click
        tbRefinement1Qty.SelectAll()
    End Sub
    Private Sub tbRefinement1Qty_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement1Qty.Enter
        tbRefinement1Qty.SelectAll()
    End Sub
    Private Sub tbRefinement1Qty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement1Qty.TextChanged
        ' The guard stops the catch block's reset to "0" from re-entering this handler.
        If StopEvents Then Exit Sub
        ' A lone "." is what the box holds while a decimal is being typed, so conversion is
        ' skipped for it; costs are still recalculated.
        If tbRefinement1Qty.Text.Trim <> "." Then
            Try
                Dim tempQty As Double
                tempQty = CDbl(tbRefinement1Qty.Text)


                ' The line cost is quantity times unit cost, rounded to cents and shown as
                ' currency; for example 3 × 12.5 shows 37.50.
                lbRefinement1ItemCost.Text = String.Format("{0:C}", Math.Round(tempQty * CDbl(tbRefinement1UnitCost.Value), 2))
                Dim ThisRefinement As New Refinement

                ' The refinement is found by its displayed name, and its ID is then looked up from
                ' that same name so it can be matched in TheRefinements.
                ThisRefinement = getRefinementFromOldRefinements(lbRefinement1Name.Text)
                ThisRefinement.RefinementID = Refinement.getRefinementID_RefinementName(lbRefinement1Name.Text)

                ThisRefinement.Quantity = CDbl(tbRefinement1Qty.Text)
                ThisRefinement.UnitCost = CDbl(tbRefinement1UnitCost.Text)

                Dim counter As Integer = 0
                ' The matching entry is removed at its position and the updated one is appended to
                ' the end. Jumping out right away means the loop never continues over the changed
                ' collection. When nothing matches, nothing is added.
                For Each TempRefinement As Refinement In TheRefinements
                    If TempRefinement.RefinementID = ThisRefinement.RefinementID Then
                        TheRefinements.RemoveAt(counter)
                        TheRefinements.Add(ThisRefinement)
                        GoTo nextStep
                    End If
                    counter += 1
                Next
nextStep:
                lbRefinement1ItemCost.Visible = True

            Catch ex As Exception
                ' Any failure in the conversion or the lookups resets the quantity to "0" under
                ' StopEvents, so the reset does not trigger this handler again.
                StopEvents = True
                tbRefinement1Qty.Text = "0"
                StopEvents = False

            End Try
        End If
        doCalculations()
    End Sub
    Private Sub tbRefinement1UnitCost_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement1UnitCost.Click
        tbRefinement1UnitCost.SelectAll()
    End Sub
    Private Sub tbRefinement1UnitCost_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefinement1UnitCost.Enter
        ' Entering the unit cost by keyboard selects its whole value, the same as clicking it
        ' does.
        tbRefinement1UnitCost.SelectAll()
    End Sub

End Class
