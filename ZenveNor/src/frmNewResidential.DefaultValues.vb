' Fills the new residential form from stored data in five independent steps. Stored defaults go
' only into controls that are still blank or unselected. Override records are written onto
' ThisProperty fields chosen by field ID. A county combo is rebuilt from the counties of its
' matching state. Refinement and damage-item rows are numbered control sets that are looked up by
' built names and filled in list order. PopulateRefinements raises the shared StopEvents flag for
' the whole fill and lowers it at the end.
Imports System.Math
Imports BELMETEC.CALMEVIO.BELMETEC

Partial Public Class frmNewResidential
    Inherits System.Windows.Forms.Form


#Region "Subs And Functions"

#Region "Standard Features"
    ''' <summary>
    ''' Reads the store once and uses only its first record, so extra records are ignored. Each
    ''' field sits in its own Try, so a failed read or conversion leaves that control untouched and
    ''' the next field still runs. Apart from the local multiplier, a field is filled only when it
    ''' is empty or unselected, so anything already entered or loaded is kept.
    ''' </summary>
    Private Sub loadDefaultValues()
        If useDefalutValues Then
            Dim theDefaultValues As DefaultValuesCollection
            theDefaultValues = DefaultValuesDB.getAllDefaultValues

            ' An empty store leaves every control as it is, including the local multiplier.
            If theDefaultValues.Count > 0 Then

                Try
                    If tbDatum.Text.Length < 1 Then
                        ' A stored "0" means no value, so the box is set blank rather than showing
                        ' "0"; the same rule is used for zip, community ID and BFE.
                        If theDefaultValues.item(0).Datum <> "0" Then
                            tbDatum.Text = theDefaultValues.item(0).Datum
                        Else
                            tbDatum.Text = ""
                        End If
                    End If
                Catch ex As Exception
                End Try

                Try
                    If tbCity.Text.Length < 1 Then
                        ' City is copied as stored, with no "0" check.
                        tbCity.Text = theDefaultValues.item(0).City
                    End If
                Catch ex As Exception
                End Try

                Try
                    ' Index 0 is the first list entry, so a selection of 0 or -1 counts as unset.
                    ' StateID is selected by value, as the owner state is on load.
                    If cbState.SelectedIndex < 1 Then
                        cbState.SelectedValue = theDefaultValues.item(0).StateID
                    End If
                Catch ex As Exception
                End Try

                Try
                    If cbCounty.SelectedIndex < 1 Then
                        ' The county ID is matched against whatever list cbCounty holds at this
                        ' moment, and populateCounties builds that list from the selected state.
                        cbCounty.SelectedValue = theDefaultValues.item(0).CountyID
                    End If
                Catch ex As Exception
                End Try

                Try
                    If tbZip.Text.Length < 1 Then
                        ' A stored zip of "0" gives an empty box; any other value is copied as
                        ' text.
                        If theDefaultValues.item(0).Zip <> "0" Then
                            tbZip.Text = theDefaultValues.item(0).Zip
                        Else
                            tbZip.Text = ""
                        End If
                    End If
                Catch ex As Exception
                End Try

                Try
                    If cbDateOfConstruction.Text.Length < 1 Then
                        ' Year of construction and damage date are set as text, so the stored
                        ' strings appear as they are.
                        cbDateOfConstruction.Text = theDefaultValues.item(0).YearOfConstruction
                    End If
                Catch ex As Exception
                End Try
                Try
                    If cbDateOfDamage.Text.Length < 1 Then
                        cbDateOfDamage.Text = theDefaultValues.item(0).DateDamagedOccurred
                    End If
                Catch ex As Exception
                End Try
                Try
                    If cbDamage.SelectedIndex < 1 Then
                        ' CauseOfDamage is applied as a list position, not a value, so the stored
                        ' number must match the order of cbDamage's items.
                        cbDamage.SelectedIndex = theDefaultValues.item(0).CauseOfDamage
                    End If
                Catch ex As Exception
                End Try
                ' This test runs after the cause default above, so a stored cause of 2 also opens
                ' the flood duration defaults; any other index skips both of them.
                If cbDamage.SelectedIndex = 2 Or cbDamage.SelectedIndex = 3 Then
                    Try
                        If tbDurationOfFlood.Text.Length < 1 Then
                            tbDurationOfFlood.Text = theDefaultValues.item(0).DurationOfFlood
                        End If
                    Catch ex As Exception
                    End Try
                    Try
                        If cbUnitOfMeasureTime.SelectedIndex < 1 Then
                            ' The time unit is also applied by position within
                            ' cbUnitOfMeasureTime.
                            cbUnitOfMeasureTime.SelectedIndex = theDefaultValues.item(0).DurationOfFloodUnit
                        End If
                    Catch ex As Exception
                    End Try
                End If
                Try
                    If tbInspectorName.Text.Length < 1 Then
                        tbInspectorName.Text = theDefaultValues.item(0).InspectedBy
                    End If
                Catch ex As Exception
                End Try
                Try
                    ' TrimEnd strips only trailing "(", ")" and "-", so a stored "(555) 123-"
                    ' becomes "(555) 123" while inner separators stay.
                    Dim removeChars() As Char = New Char(2) {CChar("("), CChar(")"), CChar("-")}
                    ' An empty masked box still reads "(   )    -", so only the digits count.
                    If Len(Trim(tbInspectorPhoneNumber.Text).Replace("(", "").Replace(")", "").Replace("-", "").Replace(" ", "")) <= 4 Then
                        ' A box holding four digits or fewer, such as "(555)    -" with three,
                        ' counts as blank and is replaced; five or more digits keep what was
                        ' typed.
                        tbInspectorPhoneNumber.Text = theDefaultValues.item(0).InspectorsPhone.TrimEnd(removeChars)
                    End If
                Catch ex As Exception
                End Try
                Try
                    If cbDateOfInspection.Text.Length < 1 Then
                        ' The inspection date is set as text, like the other date combos.
                        cbDateOfInspection.Text = theDefaultValues.item(0).DateOfInspection
                    End If
                Catch ex As Exception
                End Try

                Try
                    If tbCommunityName.Text.Length < 1 Then
                        tbCommunityName.Text = theDefaultValues.item(0).NFIPCommunityName
                    End If
                Catch ex As Exception
                End Try
                Try
                    If tbCommunityNameID.Text.Length < 1 Then
                        ' Both community ID boxes take the same stored ID, but only the emptiness
                        ' of tbCommunityNameID is tested, so tbCommunityNFIPID is overwritten
                        ' whatever it held.
                        If theDefaultValues.item(0).NFIPCommunityID <> "0" Then
                            tbCommunityNameID.Text = theDefaultValues.item(0).NFIPCommunityID
                            tbCommunityNFIPID.Text = theDefaultValues.item(0).NFIPCommunityID
                        Else
                            tbCommunityNameID.Text = ""
                            tbCommunityNFIPID.Text = ""
                        End If
                    End If
                Catch ex As Exception
                End Try
                Try
                    If tbFirmPanelNumber.Text.Length < 1 Then
                        ' The panel number is copied as stored.
                        tbFirmPanelNumber.Text = theDefaultValues.item(0).FirmPanelNumber
                    End If
                Catch ex As Exception
                End Try
                Try
                    If cbSuffix.SelectedIndex < 1 Then
                        ' Suffix, FIRM zone and floodway defaults are list positions, not values.
                        cbSuffix.SelectedIndex = theDefaultValues.item(0).Suffix
                    End If
                Catch ex As Exception
                End Try
                Try
                    If cbDateOfFirmPanel.Text.Length < 1 Then
                        ' Emptiness is judged by Text, but the default goes in through Value, so
                        ' DateOfFirmPanel has to convert to that control's value type or the Try
                        ' swallows the failure.
                        cbDateOfFirmPanel.Value = theDefaultValues.item(0).DateOfFirmPanel
                    End If
                Catch ex As Exception
                End Try
                Try
                    If cbFirmZone.SelectedIndex < 1 Then
                        cbFirmZone.SelectedIndex = theDefaultValues.item(0).FirmZone
                    End If
                Catch ex As Exception
                End Try
                Try
                    If (tbBFE.Text = "" Or tbBFE.Text.Length = 0) Then
                        If theDefaultValues.item(0).BFE <> "0" Then
                            ' FormatNumber gives two decimals, so a stored "12.5" shows as
                            ' "12.50"; a non-numeric value throws and the box stays blank.
                            tbBFE.Text = FormatNumber(theDefaultValues.item(0).BFE, 2)
                        Else
                            tbBFE.Text = ""
                        End If

                    End If
                Catch ex As Exception
                End Try
                Try
                    If cbFloodWay.SelectedIndex < 1 Then
                        cbFloodWay.SelectedIndex = theDefaultValues.item(0).RegulatoryFloodway
                    End If
                Catch ex As Exception
                End Try
                Try
                    If rtbCommunityUse.Text.Length < 1 Then
                        ' Community use text is copied as stored into the rich text box.
                        rtbCommunityUse.Text = theDefaultValues.item(0).CommunityUse
                    End If
                Catch ex As Exception
                End Try

                Try
                    ' This is the one field set without checking the control first: a non-empty
                    ' stored multiplier always replaces the box, and an empty one resets it to
                    ' "1".
                    If theDefaultValues.item(0).LocalMultiplier.Length > 0 Then
                        tbLocalMultiplier.Text = theDefaultValues.item(0).LocalMultiplier
                    Else
                        tbLocalMultiplier.Text = "1"
                    End If
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the overrides in collection order, so a later override for the same field ID wins. A
    ''' field ID with no matching case is ignored. NewValue is assigned unchanged to each target, so
    ''' any conversion happens in the assignment. ThisProperty and its nested address, NFIP,
    ''' adjustment and owner objects must already exist, because each case writes straight through
    ''' them.
    ''' </summary>
    Private Sub setPropertyOverrides(ByVal theOverrides As AssessmentOverrideCollection)
        For Each theOverride As AssessmentOverride In theOverrides
            Select Case theOverride.PropertyFieldID
                'page 1
                Case Windows.CALMEVIOWindowsFields.ResidenceType : ThisProperty.ResidenceTypeID = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.Quality : ThisProperty.QualityID = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.ParcelNumber : ThisProperty.ParcelNumber = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.LotNumber : ThisProperty.LotNumber = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.Subdivision : ThisProperty.Subdivision = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.YearOfConstruction : ThisProperty.YearOfConstruction = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.Longitude : ThisProperty.Longitude = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.Latitude : ThisProperty.Latitude = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.Datum : ThisProperty.Datum = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.FloorElevation : ThisProperty.FloorElevation = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.ResidenceInformation : ThisProperty.ResidenceInformation = theOverride.NewValue

                'property address
                Case Windows.CALMEVIOWindowsFields.PropertyAddressFirstName : ThisProperty.ThePropertyAddress.FirstName = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.PropertyAddressLastName : ThisProperty.ThePropertyAddress.LastName = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.PropertyAddressAddressLine1 : ThisProperty.ThePropertyAddress.AddressLine1 = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.PropertyAddressAddressLine2 : ThisProperty.ThePropertyAddress.AddressLine2 = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.PropertyAddressStreetSuffix : ThisProperty.ThePropertyAddress.StreetSuffixID = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.PropertyAddressCounty : ThisProperty.ThePropertyAddress.CountyID = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.PropertyAddressState : ThisProperty.ThePropertyAddress.StateID = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.PropertyAddressZip : ThisProperty.ThePropertyAddress.Zip = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.PropertyAddressCity : ThisProperty.ThePropertyAddress.City = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.PropertyAddressPhone : ThisProperty.ThePropertyAddress.AddressPhone = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.PropertyAddressCellPhone : ThisProperty.ThePropertyAddress.CellPhone = theOverride.NewValue


                ' The NFIP cases fill ThisProperty.NFIPInfo, which mirrors the community, panel,
                ' zone and BFE fields that loadDefaultValues fills on the form.
                Case Windows.CALMEVIOWindowsFields.NFIPFloodwayID : ThisProperty.NFIPInfo.FloodWayID = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.NFIPFirmZoneID : ThisProperty.NFIPInfo.FirmZoneID = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.NFIPFirmPanelNumber : ThisProperty.NFIPInfo.FirmPanelNumber = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.NFIPFirmPanelDate : ThisProperty.NFIPInfo.FirmPanelDate = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.NFIPBaseFloodElevation : ThisProperty.NFIPInfo.BaseFloodElevation = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.NFIPSuffix : ThisProperty.NFIPInfo.Suffix = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.NFIPCommunityName : ThisProperty.NFIPInfo.CommunityName = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.NFIPCommunityNameID : ThisProperty.NFIPInfo.CommunityNameID = theOverride.NewValue

                'structural tab
                Case Windows.CALMEVIOWindowsFields.AdjustmentsFoundation : ThisProperty.TheAdjustments.FoundationID = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.AdjustmentsRoofing : ThisProperty.TheAdjustments.RoofingID = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.AdjustmentsSuperstructure : ThisProperty.TheAdjustments.SuperstructureID = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.AdjustmentsHVAC : ThisProperty.TheAdjustments.HVACID = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.AdjustmentsExteriorFinish : ThisProperty.TheAdjustments.ExteriorFinishID = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.AdjustmentsStory : ThisProperty.TheAdjustments.StoryID = theOverride.NewValue

                'owner page
                Case Windows.CALMEVIOWindowsFields.OwnerAddressFirstName : ThisProperty.OwnerAddress.FirstName = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.OwnerAddressLastName : ThisProperty.OwnerAddress.LastName = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.OwnerAddressAddressLine1 : ThisProperty.OwnerAddress.AddressLine1 = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.OwnerAddressAddressLine2 : ThisProperty.OwnerAddress.AddressLine2 = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.OwnerAddressStreetSuffix : ThisProperty.OwnerAddress.StreetSuffixID = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.OwnerAddressCounty : ThisProperty.OwnerAddress.CountyID = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.OwnerAddressState : ThisProperty.OwnerAddress.StateID = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.OwnerAddressZip : ThisProperty.OwnerAddress.Zip = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.OwnerAddressCity : ThisProperty.OwnerAddress.City = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.OwnerAddressPhone : ThisProperty.OwnerAddress.AddressPhone = theOverride.NewValue
                Case Windows.CALMEVIOWindowsFields.OwnerAddressCareOf : ThisProperty.OwnerAddress.CareOf = theOverride.NewValue
                ' This override sets only the stored flag; it does not tick cbSame or copy any
                ' address.
                Case Windows.CALMEVIOWindowsFields.OwnerAddressSameChecked : ThisProperty.OwnerAddress.SameChecked = theOverride.NewValue

            End Select
        Next
    End Sub

    ''' <summary>
    ''' The argument only chooses the branch: a name containing "Owner" rebuilds cbOwnerCounty from
    ''' cbOwnerState, and any other name rebuilds cbCounty from cbState. The passed combo is not
    ''' filled directly.
    ''' </summary>
    Private Sub populateCounties(ByVal CountyDD As ComboBox)
        Dim theseCounties As BELMETEC.CALMEVIO.BELMETEC.CountyCollection
        theseCounties = New BELMETEC.CALMEVIO.BELMETEC.CountyCollection
        If CountyDD.Name.Contains("Owner") Then
            ' Bindings and DataSource are cleared before Items because a WinForms combo rejects
            ' changes to Items while a DataSource is set.
            cbOwnerCounty.DataBindings.Clear()
            cbOwnerCounty.DataSource = Nothing
            cbOwnerCounty.Items.Clear()
            ' Only state positions 1 to 59 load counties, by the state's SelectedValue. For
            ' example, position 5 loads that state's counties, while position 0, which is the
            ' placeholder, or any position of 60 or more gets the placeholder list.
            If cbOwnerState.SelectedIndex > 0 And cbOwnerState.SelectedIndex < 60 Then
                theseCounties = County.getCountyByStateID(cbOwnerState.SelectedValue)
                With cbOwnerCounty
                    .DataSource = theseCounties
                    .DisplayMember = "County"
                    .ValueMember = "CountyID"
                End With
            Else
                ' A one-item placeholder with ID 0 is selected at position 0, which
                ' loadDefaultValues treats as unset.
                Dim defaultItem As New BELMETEC.CALMEVIO.BELMETEC.ListItem
                defaultItem.ID = 0
                defaultItem.Name = "Select a State First"
                cbOwnerCounty.Items.Add(defaultItem)
                cbOwnerCounty.SelectedIndex = 0
            End If
        Else
            cbCounty.DataBindings.Clear()
            cbCounty.DataSource = Nothing
            cbCounty.Items.Clear()
            If cbState.SelectedIndex > 0 And cbState.SelectedIndex < 60 Then
                theseCounties = County.getCountyByStateID(cbState.SelectedValue)
                With cbCounty
                    .DataSource = theseCounties
                    .DisplayMember = "County"
                    .ValueMember = "CountyID"
                End With
            Else
                Dim defaultItem As New BELMETEC.CALMEVIO.BELMETEC.ListItem
                defaultItem.ID = 0
                defaultItem.Name = "Select a State First"
                cbCounty.Items.Add(defaultItem)
                cbCounty.SelectedIndex = 0
            End If
        End If

        ' While cbSame is ticked, the owner combos copy positions, not IDs. The result lines up
        ' only when both lists hold the same entries in the same order.
        If cbSame.Checked = True Then
            cbOwnerState.SelectedIndex = cbState.SelectedIndex
            cbOwnerCounty.SelectedIndex = cbCounty.SelectedIndex
        End If

    End Sub

    ''' <summary>
    ''' Copies TheRefinements into a local list and shows or hides the optional seventh row. It then
    ''' fills the rows in order, starting at row 1, through controls looked up by name. StopEvents
    ''' stays raised for the whole fill.
    ''' </summary>
    Private Sub PopulateRefinements()
        'reset the flag
        StopEvents = True

        Dim RefinmentCount As Integer
        Dim TheName As String
        Dim theseRefinements As New ArrayList
        Dim ctrls() As Control
        Dim ctrls2() As Control
        Dim ctrls3() As Control
        Dim ctrls4() As Control
        Dim theLabel As Label
        Dim theTextBox As TextBox
        Dim theCurrencyBox As Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
        Dim theQtyLabel As Label

        For Each thisRefinement As BELMETEC.CALMEVIO.BELMETEC.Refinement In TheRefinements

            theseRefinements.Add(thisRefinement)
        Next

        ' Only exactly seven refinements show row 7; any other count hides it and blanks its
        ' labels, quantity and cost. Rows 1 to 6 are never toggled here.
        If theseRefinements.Count = 7 Then
            'display new row with rip out and replace
            lbRefinement7Name.Visible = True
            tbRefinement7Qty.Visible = True
            lbRefinement7Units.Visible = True
            tbRefinement7UnitCost.Visible = True
            lbRefinement7ItemCost.Visible = True

        Else
            'hide and clear the seventh row
            lbRefinement7Name.Visible = False
            tbRefinement7Qty.Visible = False
            lbRefinement7Units.Visible = False
            tbRefinement7UnitCost.Visible = False
            lbRefinement7ItemCost.Visible = False

            lbRefinement7Name.Text = ""
            tbRefinement7Qty.Text = ""
            lbRefinement7Units.Text = ""
            tbRefinement7UnitCost.Value = 0D
            lbRefinement7ItemCost.Text = ""
        End If

        ' Control names are numbered from 1, so the first refinement fills the row whose control
        ' names contain 1.
        RefinmentCount = 1
        For Each thisRefinement As BELMETEC.CALMEVIO.BELMETEC.Refinement In theseRefinements
            'populate the refinment name
            TheName = "lbRefinement" & RefinmentCount & "Name"
            ' Find with True searches nested containers and takes the first match. A missing
            ' control leaves that cell unfilled, and the other cells in the row are still filled.
            ctrls4 = Me.Controls.Find(TheName, True)
            If ctrls4.Length > 0 Then
                theLabel = ctrls4(0)
                theLabel.Text = thisRefinement.Refinement
            End If

            'populate the refinement units
            TheName = "lbRefinement" & RefinmentCount & "Units"
            ctrls = Me.Controls.Find(TheName, True)
            If ctrls.Length > 0 Then
                theLabel = ctrls(0)
                theLabel.Text = thisRefinement.Units
            End If

            'populate the refinements quantity
            TheName = "tbRefinement" & RefinmentCount & "Qty"
            ctrls2 = Me.Controls.Find(TheName, True)
            If ctrls2.Length > 0 Then
                theTextBox = ctrls2(0)
                theTextBox.Text = thisRefinement.Quantity
            End If

            'populate the unit cost
            TheName = "tbRefinement" & RefinmentCount & "UnitCost"
            ctrls3 = Me.Controls.Find(TheName, True)
            If ctrls3.Length > 0 Then
                theCurrencyBox = ctrls3(0)
                ' UnitCost is converted to Decimal because the currency editor takes its Value in
                ' that type.
                theCurrencyBox.Value = CDec(thisRefinement.UnitCost)
            End If

            'populate the item cost
            TheName = "lbRefinement" & RefinmentCount & "ItemCost"
            ctrls = Me.Controls.Find(TheName, True)
            If ctrls.Length > 0 Then
                theQtyLabel = ctrls(0)
                ' The item cost is quantity times unit cost in currency format; for example, 3 at
                ' 12.50 shows as "$37.50" under a US culture.
                theQtyLabel.Text = String.Format("{0:C}", (thisRefinement.Quantity * thisRefinement.UnitCost))

            End If

            RefinmentCount = RefinmentCount + 1
        Next

        'turn the flag back off
        StopEvents = False
    End Sub
    ''' <summary>
    ''' Uses the form's TheDamageItems when no list is passed. An empty list returns before any
    ''' control or rounding check is touched. Otherwise it fills 13 rows, with list indexes 0 to 12,
    ''' each made of a name label, a percent box and a breakdown label. For every row whose controls
    ''' exist, the list must hold that index, or Item throws.
    ''' </summary>
    Private Sub populateDamageItems(Optional ByVal DamageItems As ArrayList = Nothing)
        Dim TheName As String
        Dim ctrls() As Control
        Dim ctrls2() As Control
        Dim lbl As Label
        Dim thisTextBox As TextBox
        If DamageItems Is Nothing Then
            DamageItems = Me.TheDamageItems
        End If
        'if there are no damaged items then no need to go any further.....
        'This should happen only on accidental spot reassessments. 
        If DamageItems.Count = 0 Then
            Exit Sub
        End If
        ' This local name hides the form field of the same name, and it refers to the same list
        ' that was passed in rather than a copy.
        Dim TheDamageItems As New ArrayList
        TheDamageItems = DamageItems
        For i As Integer = 0 To 12
            ' Because + binds tighter than &, index 0 builds "lbItem1Name", so list item i fills
            ' row i + 1.
            TheName = "lbItem" & i + 1 & "Name"
            ctrls = Me.Controls.Find(TheName, True)
            If ctrls.Length > 0 Then
                lbl = ctrls(0)
                lbl.Text = TheDamageItems.Item(i).Damage
            End If
        Next

        For i As Integer = 0 To 12
            TheName = "tbPercentDamaged" & i + 1
            ctrls = Me.Controls.Find(TheName, True)
            If ctrls.Length > 0 Then
                thisTextBox = ctrls(0)
                ' The percent damaged is set as text in the matching tbPercentDamaged box.
                thisTextBox.Text = TheDamageItems.Item(i).PercentDamaged
            End If
        Next

        For i As Integer = 0 To 12
            TheName = "lbPercentBreakdown" & i + 1

            ctrls = Me.Controls.Find(TheName, True)
            If ctrls.Length > 0 Then
                lbl = ctrls(0)
                ' Math.Round rounds half to even, so 12.25 becomes 12.2. The "0.0" format keeps
                ' one decimal, so 7 shows as "7.0".
                lbl.Text = Format(Round(TheDamageItems.Item(i).PercentMultiplier, 1), "0.0")
            End If
        Next
        If TheDamageItems.Count > 0 Then
            pbElement1.Visible = True
        Else
            pbElement1.Visible = False
        End If
        ' Both rounding checks run only after all 13 rows are filled, so they see the final
        ' values.
        checkRoundingPercent()
        checkRoundingDollars()
    End Sub
#End Region

#End Region

End Class
