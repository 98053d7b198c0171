' Handles the residential form's events for the building and owner address, the structure choices
' and the damage details, keeping the controls, ThisProperty, ThisAssessment and the validation
' state in step. While cbSame is checked, edits to the building address are copied to the owner
' fields, and OwnerAddressInactive and OwnerAddressActive lock or unlock the owner block.
' Structure combo changes write their IDs into ThisProperty.TheAdjustments and call
' handleAdjustments. A residence type change also reconciles the refinement and damage item lists.
' Handlers that check the shared StopEvents flag do nothing while it is set, so code can change
' those controls without triggering them.
Imports BELMETEC.CALMEVIO.BELMETEC
Imports ZenveNor.DBConn
Imports ZenveNor.ConfigSettings
Imports Infragistics.Win.UltraWinGrid

Partial Public Class frmNewResidential
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fires on every change of cbSame, including changes made from code. The StopEvents guard lets
    ''' the failed-check path below uncheck the box without running the unchecked branch.
    ''' </summary>
    Private Sub cbSame_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSame.CheckedChanged

        If Not StopEvents Then
            If cbSame.Checked = True Then

                ' Checking is refused unless every building name and address field has text and
                ' state, street suffix and county each have a nonzero SelectedValue. The phone is
                ' not required. A single gap, for example an empty tbAddressLine2, shows the
                ' message and reverts the box.
                If tbAddressLine1.Text = "" Or tbAddressLine2.Text = "" Or tbFirstName.Text = "" Or tbLastName.Text = "" Or tbCity.Text = "" Or tbZip.Text = "" Or (cbState.SelectedValue = 0) Or cbStreetSuffix.SelectedValue = 0 Or cbCounty.SelectedValue = 0 Then
                    theMessage = New frmMessage()
                    theMessage.BannerText = "Add / Edit Residential Structure"
                    theMessage.theMessage = "Please complete the Building Address Information first."
                    theMessage.ShowDialog()
                    ' StopEvents is raised around the uncheck so the nested CheckedChanged skips
                    ' OwnerAddressActive and the owner validations. It is lowered again straight
                    ' after.
                    StopEvents = True
                    cbSame.Checked = False
                    StopEvents = False
                Else
                    ' Copies the building values into the owner fields and locks them.
                    OwnerAddressInactive()
                End If
            Else
                ' Unlocking the owner block leaves the copied values in place. Each owner field is
                ' therefore revalidated at once, so any error shows against what the field now
                ' holds.
                OwnerAddressActive()
                ValidationRules.validationCheck(Me, "tbOwnerFirstName", ThisProperty, Nothing)
                ValidationRules.validationCheck(Me, "tbOwnerLastName", ThisProperty, Nothing)
                ValidationRules.validationCheck(Me, "tbOwnerAddressLine1", ThisProperty, Nothing)
                ValidationRules.validationCheck(Me, "tbOwnerAddressLine2", ThisProperty, Nothing)
                ValidationRules.validationCheck(Me, "cbOwnerStreetSuffix", ThisProperty, Nothing)
                ValidationRules.validationCheck(Me, "tbOwnerCity", ThisProperty, Nothing)
                ValidationRules.validationCheck(Me, "cbOwnerState", ThisProperty, Nothing)
                ValidationRules.validationCheck(Me, "cbOwnerCounty", ThisProperty, Nothing)
                ValidationRules.validationCheck(Me, "tbOwnerZip", ThisProperty, Nothing)
                ValidationRules.validationCheck(Me, "tbOwnerPhone", ThisProperty, Nothing)
            End If
        End If
        ' Runs outside the StopEvents guard, so the checkbox's own rule is rechecked on every
        ' change, including the programmatic uncheck.
        ValidationRules.validationCheck(Me, "cbSameChecked", ThisProperty, Nothing)
    End Sub

    ''' <summary>
    ''' MyBase.OnMouseWheel passes the wheel to the form. The args, which arrive as
    ''' HandledMouseEventArgs, are then marked handled so the combo does not change its selection
    ''' while the user scrolls. Every _MouseWheel handler below repeats this pattern.
    ''' </summary>
    Public Sub cbState_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbState.MouseWheel
        MyBase.OnMouseWheel(m)

        Dim e As System.Windows.Forms.HandledMouseEventArgs = m
        e.Handled = True
    End Sub

    Private Sub cbState_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbState.SelectedIndexChanged

        ' Indexes 0 and 60 are excluded from validation, and any other index validates the state
        ' choice. The county list is rebuilt in every case.
        If cbState.SelectedIndex <> 60 And cbState.SelectedIndex <> 0 Then
            ValidationRules.validationCheck(Me, "cbState", ThisProperty, Nothing)
        End If
        populateCounties(cbCounty)

    End Sub

    ''' <summary>
    ''' Rebuilds the counties on text edits as well as on selection changes, so the list follows the
    ''' state text.
    ''' </summary>
    Private Sub cbState_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbState.TextChanged

        populateCounties(cbCounty)

    End Sub

    Public Sub cbCounty_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbCounty.MouseWheel
        MyBase.OnMouseWheel(m)

        Dim e As System.Windows.Forms.HandledMouseEventArgs = m
        e.Handled = True
    End Sub

    Private Sub cbCounty_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbCounty.SelectedIndexChanged

        ' Indexes 0 and 3252 skip validation.
        If cbCounty.SelectedIndex <> 3252 And cbCounty.SelectedIndex <> 0 Then
            ValidationRules.validationCheck(Me, "cbCounty", ThisProperty, Nothing)
        End If
        ' While cbSame is checked, the owner county follows by index rather than by value. It
        ' lands on the same entry only when both county lists hold the same items in the same
        ' order.
        If cbSame.Checked = True Then
            cbOwnerCounty.SelectedIndex = cbCounty.SelectedIndex
        End If

    End Sub

    Public Sub cbOwnerCounty_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbOwnerCounty.MouseWheel
        MyBase.OnMouseWheel(m)

        Dim e As System.Windows.Forms.HandledMouseEventArgs = m
        e.Handled = True
    End Sub

    Private Sub cbOwnerCounty_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbOwnerCounty.SelectedIndexChanged

        ' Same exclusion rule as the building county, with indexes 0 and 3252 skipping validation.
        If cbOwnerCounty.SelectedIndex <> 3252 And cbOwnerCounty.SelectedIndex <> 0 Then
            ValidationRules.validationCheck(Me, "cbOwnerCounty", ThisProperty, Nothing)
        End If

    End Sub

    Public Sub cbOwnerState_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbOwnerState.MouseWheel
        MyBase.OnMouseWheel(m)

        Dim e As System.Windows.Forms.HandledMouseEventArgs = m
        e.Handled = True
    End Sub

    Private Sub cbOwnerState_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbOwnerState.SelectedIndexChanged

        ' Mirrors the building state handler: indexes 0 and 60 skip validation, and the owner
        ' county list is rebuilt from the new owner state.
        If cbOwnerState.SelectedIndex <> 60 And cbOwnerState.SelectedIndex <> 0 Then
            ValidationRules.validationCheck(Me, "cbOwnerState", ThisProperty, Nothing)
        End If
        populateCounties(cbOwnerCounty)

    End Sub

    Private Sub cbOwnerState_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbOwnerState.TextChanged

        populateCounties(cbOwnerCounty)

    End Sub

    ''' <summary>
    ''' This handler and the building field handlers below copy their value to the matching owner
    ''' field only while cbSame is checked. With it unchecked, the owner fields are edited on their
    ''' own.
    ''' </summary>
    Private Sub tbFirstName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbFirstName.TextChanged

        If cbSame.Checked = True Then
            tbOwnerFirstName.Text = tbFirstName.Text
        End If

    End Sub

    Private Sub tbLastName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLastName.TextChanged

        If cbSame.Checked = True Then
            tbOwnerLastName.Text = tbLastName.Text
        End If

    End Sub

    Private Sub tbAddressLine1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddressLine1.TextChanged

        If cbSame.Checked = True Then
            tbOwnerAddressLine1.Text = tbAddressLine1.Text
        End If

    End Sub

    Private Sub tbAddressLine2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddressLine2.TextChanged

        If cbSame.Checked = True Then
            tbOwnerAddressLine2.Text = tbAddressLine2.Text
        End If

    End Sub

    Public Sub cbStreetSuffix_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbStreetSuffix.MouseWheel
        MyBase.OnMouseWheel(m)

        Dim e As System.Windows.Forms.HandledMouseEventArgs = m
        e.Handled = True
    End Sub

    Private Sub cbStreetSuffix_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbStreetSuffix.SelectedIndexChanged
        ' Indexes 0 and 202 skip validation. While cbSame is checked, the owner suffix is mirrored
        ' by text.
        If cbStreetSuffix.SelectedIndex <> 202 And cbStreetSuffix.SelectedIndex <> 0 Then
            ValidationRules.validationCheck(Me, "cbStreetSuffix", ThisProperty, Nothing)
        End If
        If cbSame.Checked = True Then
            cbOwnerStreetSuffix.Text = cbStreetSuffix.Text
        End If

    End Sub

    Public Sub cbOwnerStreetSuffix_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbOwnerStreetSuffix.MouseWheel
        MyBase.OnMouseWheel(m)

        Dim e As System.Windows.Forms.HandledMouseEventArgs = m
        e.Handled = True
    End Sub

    Private Sub cbOwnerStreetSuffix_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbOwnerStreetSuffix.SelectedIndexChanged
        If cbOwnerStreetSuffix.SelectedIndex <> 202 And cbOwnerStreetSuffix.SelectedIndex <> 0 Then
            ValidationRules.validationCheck(Me, "cbOwnerStreetSuffix", ThisProperty, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Also mirrors on text changes, so the owner suffix follows edits that do not go through a
    ''' selection change.
    ''' </summary>
    Private Sub cbStreetSuffix_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbStreetSuffix.TextChanged

        If cbSame.Checked = True Then
            cbOwnerStreetSuffix.Text = cbStreetSuffix.Text
        End If

    End Sub

    Private Sub tbCity_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCity.TextChanged

        If cbSame.Checked = True Then
            tbOwnerCity.Text = tbCity.Text
        End If

    End Sub

    Private Sub tbZip_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbZip.TextChanged

        If cbSame.Checked = True Then
            tbOwnerZip.Text = tbZip.Text
        End If

    End Sub

    Private Sub tbPhoneNumber_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPhoneNumber.TextChanged
        If cbSame.Checked = True Then
            tbOwnerPhone.Text = tbPhoneNumber.Text
        End If

    End Sub
    ''' <summary>
    ''' Copies every building field into the owner block and then disables it. It sets
    ''' cbSame.Checked itself, so the box is left checked whichever path calls it.
    ''' </summary>
    Private Sub OwnerAddressInactive()
        tbOwnerAddressLine1.Text = tbAddressLine1.Text
        tbOwnerAddressLine2.Text = tbAddressLine2.Text
        tbOwnerFirstName.Text = tbFirstName.Text
        tbOwnerLastName.Text = tbLastName.Text
        tbOwnerCity.Text = tbCity.Text
        tbOwnerPhone.Text = tbPhoneNumber.Text
        tbOwnerZip.Text = tbZip.Text
        ' State is set before county. Changing cbOwnerState raises its SelectedIndexChanged, which
        ' rebuilds the owner county list, so the county value set two lines later has entries to
        ' match.
        cbOwnerState.SelectedValue = cbState.SelectedValue
        cbOwnerStreetSuffix.SelectedValue = cbStreetSuffix.SelectedValue
        cbOwnerCounty.SelectedValue = cbCounty.SelectedValue

        tbOwnerAddressLine1.Enabled = False
        tbOwnerAddressLine2.Enabled = False
        tbOwnerFirstName.Enabled = False
        tbOwnerLastName.Enabled = False
        tbOwnerCity.Enabled = False
        tbOwnerPhone.Enabled = False
        tbOwnerZip.Enabled = False
        cbOwnerCounty.Enabled = False
        cbOwnerState.Enabled = False
        cbOwnerCounty.Enabled = False
        cbOwnerStreetSuffix.Enabled = False
        ' When called from cbSame_CheckedChanged the box is already checked, so this assignment
        ' raises no further CheckedChanged.
        cbSame.Checked = True

        ' The locked owner fields only mirror the building fields, so any error icons left from
        ' earlier owner validation are cleared.
        ErrorProvider3.SetError(tbOwnerAddressLine1, "")
        ErrorProvider3.SetError(tbOwnerAddressLine2, "")
        ErrorProvider3.SetError(tbOwnerFirstName, "")
        ErrorProvider3.SetError(tbOwnerLastName, "")
        ErrorProvider3.SetError(tbOwnerCity, "")
        ErrorProvider3.SetError(tbOwnerPhone, "")
        ErrorProvider3.SetError(tbOwnerZip, "")
        ErrorProvider3.SetError(cbOwnerState, "")
        ErrorProvider3.SetError(cbOwnerCounty, "")
        ErrorProvider3.SetError(cbOwnerStreetSuffix, "")

    End Sub

    ''' <summary>
    ''' Re-enables the owner fields without clearing them, so the mirrored values remain as a
    ''' starting point. Setting cbSame.Checked to False raises no event when the box is already
    ''' unchecked.
    ''' </summary>
    Private Sub OwnerAddressActive()
        tbOwnerAddressLine1.Enabled = True
        tbOwnerAddressLine2.Enabled = True
        tbOwnerFirstName.Enabled = True
        tbOwnerLastName.Enabled = True
        tbOwnerCity.Enabled = True
        tbOwnerPhone.Enabled = True
        tbOwnerZip.Enabled = True
        cbOwnerCounty.Enabled = True
        cbOwnerState.Enabled = True
        cbOwnerCounty.Enabled = True
        cbOwnerStreetSuffix.Enabled = True
        cbSame.Checked = False

    End Sub

    Public Sub cbResidenceType_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbResidenceType.MouseWheel
        MyBase.OnMouseWheel(m)

        Dim e As System.Windows.Forms.HandledMouseEventArgs = m
        e.Handled = True
    End Sub

    Public Sub cbSuperStructure_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbSuperStructure.MouseWheel
        MyBase.OnMouseWheel(m)

        Dim e As System.Windows.Forms.HandledMouseEventArgs = m
        e.Handled = True
    End Sub


    ''' <summary>
    ''' Index 0 turns the adjustments, refinements and percent damages off, and indexes 1 to 3 turn
    ''' them on. Any other index changes neither. The selected index, not SelectedValue, is the type
    ''' ID used for the refinement and damage item lookups.
    ''' </summary>
    Private Sub cbResidenceType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbResidenceType.SelectedIndexChanged

        If StopEvents Then
            Exit Sub
        End If

        ValidationRules.validationCheck(Me, "cbResidenceType", ThisProperty, Nothing)
        SelectedResType = cbResidenceType.SelectedIndex

        Select Case SelectedResType
            Case 0
                turnOffAdjustmentsCB()
                turnOffRefinements()
                disablePercentDamages()
            Case 1, 2, 3
                turnOnAdjustmentsCB()
                turnOnRefinements()
                enablePercentDamages()
        End Select
        ' The property keeps the combo's SelectedValue, while the lists below are keyed by
        ' SelectedResType, which is the index.
        ThisProperty.ResidenceTypeID = cbResidenceType.SelectedValue

        If SelectedResType > 0 Then
            'this code will try to reconcile the tables between what was previously chosen and what we are choosing now
            Dim TheRefinementsAlterations As New ArrayList
            Dim TheDamageItemsAlterations As New ArrayList

            Dim RefinementsForThisType As RefinementCollection = Refinement.getRefinementsByTypeID(SelectedResType)
            Dim DamageItemsForThisType As DamageItemCollection = DamageItem.getDamageItemByTypeID(SelectedResType)
            ' On a first choice TheRefinements is empty and is filled straight from the type's
            ' list. On a later change, Utilities.compareRefinements reconciles the old list with
            ' the new type's list, and its result replaces TheRefinements.
            If TheRefinements.Count = 0 Then

                For Each TheRefinement As Refinement In RefinementsForThisType
                    TheRefinements.Add(TheRefinement)
                Next
            Else
                TheRefinementsAlterations = Utilities.compareRefinements(RefinementsForThisType, TheRefinements)
                TheRefinements = TheRefinementsAlterations
            End If
            PopulateRefinements()

            ' Damage items follow the same fill-or-reconcile rule. The damage items are then
            ' repopulated and the adjustments recomputed from the updated lists.
            If TheDamageItems.Count = 0 Then
                For Each TheItem As DamageItem In DamageItemsForThisType
                    TheDamageItems.Add(TheItem)
                Next
            Else
                TheDamageItemsAlterations = Utilities.compareDamageItems(DamageItemsForThisType, TheDamageItems)
                TheDamageItems = TheDamageItemsAlterations
            End If

            populateDamageItems(Nothing)
            handleAdjustments()
        End If


    End Sub

    ''' <summary>
    ''' Stores the superstructure ID and always recomputes adjustments, even for a value of 0,
    ''' unlike the structure combos below.
    ''' </summary>
    Private Sub cbSuperStructure_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSuperStructure.SelectedIndexChanged

        If StopEvents Then
            Exit Sub
        End If
        ThisProperty.TheAdjustments.SuperstructureID = cbSuperStructure.SelectedValue


        If cbResidenceType.SelectedIndex > 0 Then
            ' This runs only once a residence type is chosen. Superstructure value 5 forces
            ' exterior finish to value 5 and locks it, and any other value unlocks it. When that
            ' selection actually changes, cbExteriorFinish raises its own SelectedIndexChanged,
            ' which stores the finish ID and recomputes before handleAdjustments runs again below.
            If cbSuperStructure.SelectedValue = 5 Then
                cbExteriorFinish.SelectedValue = 5
                cbExteriorFinish.Enabled = False
            Else
                If cbExteriorFinish.Enabled = False Then
                    cbExteriorFinish.Enabled = True
                End If
            End If
        End If
        handleAdjustments()


    End Sub

    ''' <summary>
    ''' This handler and the foundation, HVAC, roofing and story handlers share one rule. The ID is
    ''' always written to TheAdjustments, but handleAdjustments runs only for a value above 0.
    ''' </summary>
    Private Sub cbExteriorFinish_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbExteriorFinish.SelectedIndexChanged

        If StopEvents Then
            Exit Sub
        End If
        ThisProperty.TheAdjustments.ExteriorFinishID = cbExteriorFinish.SelectedValue

        If cbExteriorFinish.SelectedValue > 0 Then
            handleAdjustments()
        End If

    End Sub

    Public Sub cbExteriorFinish_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbExteriorFinish.MouseWheel
        MyBase.OnMouseWheel(m)

        Dim e As System.Windows.Forms.HandledMouseEventArgs = m
        e.Handled = True
    End Sub

    Public Sub cbFoundation_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbFoundation.MouseWheel
        MyBase.OnMouseWheel(m)

        Dim e As System.Windows.Forms.HandledMouseEventArgs = m
        e.Handled = True
    End Sub

    Private Sub cbFoundation_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbFoundation.SelectedIndexChanged

        If StopEvents Then
            Exit Sub
        End If
        ThisProperty.TheAdjustments.FoundationID = cbFoundation.SelectedValue

        If cbFoundation.SelectedValue > 0 Then
            handleAdjustments()
        End If

    End Sub

    Public Sub cbHVAC_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbHVAC.MouseWheel
        MyBase.OnMouseWheel(m)

        Dim e As System.Windows.Forms.HandledMouseEventArgs = m
        e.Handled = True
    End Sub

    Private Sub cbHVAC_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbHVAC.SelectedIndexChanged
        If StopEvents Then
            Exit Sub
        End If
        ThisProperty.TheAdjustments.HVACID = cbHVAC.SelectedValue

        If cbHVAC.SelectedValue > 0 Then
            handleAdjustments()
        End If

    End Sub

    Public Sub cbRoofing_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbRoofing.MouseWheel
        MyBase.OnMouseWheel(m)

        Dim e As System.Windows.Forms.HandledMouseEventArgs = m
        e.Handled = True
    End Sub

    Private Sub cbRoofing_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbRoofing.SelectedIndexChanged
        If StopEvents Then
            Exit Sub
        End If
        ThisProperty.TheAdjustments.RoofingID = cbRoofing.SelectedValue

        If cbRoofing.SelectedValue > 0 Then
            handleAdjustments()
        End If
    End Sub

    Public Sub cbStory_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbStory.MouseWheel
        MyBase.OnMouseWheel(m)

        Dim e As System.Windows.Forms.HandledMouseEventArgs = m
        e.Handled = True
    End Sub

    Private Sub cbStory_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbStory.SelectedIndexChanged
        If StopEvents Then
            Exit Sub
        End If

        ThisProperty.TheAdjustments.StoryID = cbStory.SelectedValue

        If cbStory.SelectedValue > 0 Then
            handleAdjustments()
        End If
    End Sub

    ''' <summary>
    ''' Selecting all text on entry and on click lets a typed date replace the whole field.
    ''' </summary>
    Private Sub cbDateOfConstruction_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbDateOfConstruction.Enter

        cbDateOfConstruction.SelectAll()

    End Sub

    Private Sub cbDateOfConstruction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbDateOfConstruction.Click

        cbDateOfConstruction.SelectAll()

    End Sub

    ''' <summary>
    ''' Recalculates only when the current depreciation ID is 1 or 2. Otherwise leaving the date
    ''' field does nothing, not even validation.
    ''' </summary>
    Private Sub cbDateOfConstruction_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbDateOfConstruction.Leave

        If ThisAssessment.TheDepreciation.DepreciationValueID = 1 Or ThisAssessment.TheDepreciation.DepreciationValueID = 2 Then
            ValidationRules.validationCheck(Me, "cbDateOfConstruction", ThisProperty, Nothing)
            DoDepreciationThingy()
            populateDepreciationPercentage()
            Try
                ' The percent text becomes a remaining-value factor: "25%" gives (100 - 25) / 100
                ' = 0.75. Text that does not convert, such as an empty box, falls back to 1.0,
                ' meaning no reduction.
                DepreciationFactor = (100.0 - CDbl(tbDepreciationPercent.Text.Replace("%", ""))) / 100.0
            Catch ex As Exception
                DepreciationFactor = 1.0
            End Try

            ' The ID is replaced with cbDepreciation's index, so the 1-or-2 check above depends on
            ' that index the next time the field is left.
            ThisAssessment.TheDepreciation.DepreciationValueID = cbDepreciation.SelectedIndex
            ThisAssessment.TheDepreciation.DepreciationValue = DepreciationFactor

            ' Runs after the factor is stored so the calculations use the new depreciation.
            doCalculations()
        End If

    End Sub

    Public Sub cbQuality_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbQuality.MouseWheel
        MyBase.OnMouseWheel(m)

        Dim e As System.Windows.Forms.HandledMouseEventArgs = m
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Quality changes are only validated here and do not recompute adjustments.
    ''' </summary>
    Private Sub cbQuality_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbQuality.SelectedIndexChanged

        If StopEvents Then
            Exit Sub
        End If

        ValidationRules.validationCheck(Me, "cbQuality", ThisProperty, Nothing)

    End Sub

    Private Sub tbResidenceInformation_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbResidenceInformation.Leave

        ValidationRules.validationCheck(Me, "tbResidentialInformation", ThisProperty, Nothing)

    End Sub

    ''' <summary>
    ''' Damage-side fields pass ThisAssessment as the fourth argument and Nothing for the property,
    ''' the reverse of the structure fields above.
    ''' </summary>
    Private Sub cbDateOfDamage_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbDateOfDamage.Validating
        ValidationRules.validationCheck(Me, "cbDateOfDamage", Nothing, ThisAssessment)
    End Sub

    Public Sub cbDamage_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbDamage.MouseWheel
        MyBase.OnMouseWheel(m)

        Dim e As System.Windows.Forms.HandledMouseEventArgs = m
        e.Handled = True

    End Sub
    ''' <summary>
    ''' Indexes 2 and 3 unlock the flood fields. Any other index locks them and wipes both their
    ''' text and the matching ThisAssessment values, so flood data is not kept for another cause.
    ''' </summary>
    Private Sub cbDamage_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbDamage.SelectedIndexChanged

        If cbDamage.SelectedIndex = 2 Or cbDamage.SelectedIndex = 3 Then 'flooding causes unlock the 4 flood fields
            ' Within this block, the no-physical-damage box is disabled when the depreciation ID
            ' is 1 or 2 and enabled otherwise.
            If ThisAssessment.TheDepreciation.DepreciationValueID <> 1 Or ThisAssessment.TheDepreciation.DepreciationValueID <> 2 Then
                If ThisAssessment.TheDepreciation.DepreciationValueID = 1 Or ThisAssessment.TheDepreciation.DepreciationValueID = 2 Then
                    cbNoPyhsicalDamage.Enabled = False
                Else
                    cbNoPyhsicalDamage.Enabled = True
                End If

                tbDurationOfFlood.ReadOnly = False
                tbDepthOfFlood.ReadOnly = False
                tbDepthOfFloodAboveFloor.ReadOnly = False
                cbUnitOfMeasureTime.Enabled = True

                'For accessibility purposes
                tbDurationOfFlood.TabStop = True
                cbUnitOfMeasureTime.TabStop = True
                tbDepthOfFlood.TabStop = True
                tbDepthOfFloodAboveFloor.TabStop = True
            End If

        Else
            ' The no-physical-damage box is unchecked before it is disabled, so it is not left
            ' checked while locked.
            If cbNoPyhsicalDamage.Checked Then
                cbNoPyhsicalDamage.CheckState = CheckState.Unchecked
            End If
            cbNoPyhsicalDamage.Enabled = False

            ' Each flood field is made read-only, blanked in both the control and ThisAssessment,
            ' and has its error icon removed, since the old error no longer applies.
            tbDurationOfFlood.ReadOnly = True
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
            ' Resets the time unit to its first entry and blanks the stored unit.
            cbUnitOfMeasureTime.SelectedIndex = 0
            ThisAssessment.UnitMeasureOfTime = ""
            ErrorProvider1.SetError(cbUnitOfMeasureTime, "")

            'For accessibility purposes
            tbDurationOfFlood.TabStop = False
            cbUnitOfMeasureTime.TabStop = False
            tbDepthOfFlood.TabStop = False
            tbDepthOfFloodAboveFloor.TabStop = False

        End If

        ' Compares the displayed text with "Other". Hiding the free-text box also blanks it.
        If cbDamage.Text = "Other" Then
            lbOtherCauseOfDamage.Visible = True
            tbOtherCauseOfDamage.Visible = True
        Else
            lbOtherCauseOfDamage.Visible = False
            tbOtherCauseOfDamage.Visible = False
            tbOtherCauseOfDamage.Text = ""
        End If

        ' Validated last, after the dependent fields have been locked or cleared.
        ValidationRules.validationCheck(Me, "cbDamage", Nothing, ThisAssessment)

    End Sub

    ''' <summary>
    ''' The flood fields and the time unit validate against ThisAssessment when left or changed.
    ''' </summary>
    Private Sub tbDurationOfFlood_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDurationOfFlood.Leave
        ValidationRules.validationCheck(Me, "tbDurationOfFlood", Nothing, ThisAssessment)

    End Sub

    Public Sub cbUnitOfMeasureTime_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbUnitOfMeasureTime.MouseWheel
        MyBase.OnMouseWheel(m)

        Dim e As System.Windows.Forms.HandledMouseEventArgs = m
        e.Handled = True
    End Sub

    Private Sub cbUnitOfMeasureTime_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbUnitOfMeasureTime.SelectedIndexChanged
        ValidationRules.validationCheck(Me, "cbUnitMeasureOfTime", Nothing, ThisAssessment)

    End Sub


    Private Sub tbDepthOfFlood_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDepthOfFlood.Leave
        ValidationRules.validationCheck(Me, "tbDepthOfFlood", Nothing, ThisAssessment)
    End Sub

    Private Sub tbDepthOfFloodAboveFloor_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDepthOfFloodAboveFloor.Leave
        ValidationRules.validationCheck(Me, "tbDepthOfFloodAboveFloor", Nothing, ThisAssessment)

    End Sub

    Private Sub tbOtherCauseOfDamage_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbOtherCauseOfDamage.Leave
        ValidationRules.validationCheck(Me, "tbOtherCauseOfDamage", Nothing, ThisAssessment)
    End Sub

    ''' <summary>
    ''' Revalidates whenever the box is shown or hidden. The rule therefore runs each time cbDamage
    ''' switches to or away from "Other", not only when the user leaves the box.
    ''' </summary>
    Private Sub tbOtherCauseOfDamage_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbOtherCauseOfDamage.VisibleChanged
        ValidationRules.validationCheck(Me, "tbOtherCauseOfDamage", Nothing, ThisAssessment)
    End Sub

    ''' <summary>
    ''' Inspector name and phone are checked against ThisAssessment on leave, like the other
    ''' damage-side fields.
    ''' </summary>
    Private Sub tbInspectorName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbInspectorName.Leave
        ValidationRules.validationCheck(Me, "tbInspectorName", Nothing, ThisAssessment)

    End Sub

    Private Sub tbInspectorPhoneNumber_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbInspectorPhoneNumber.Leave
        ValidationRules.validationCheck(Me, "tbInspectorPhoneNumber", Nothing, ThisAssessment)

    End Sub
End Class
