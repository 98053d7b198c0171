' Fills the new commercial property form from stored data and keeps its linked controls in step.
' loadDefaultValues copies the first stored default record into fields that are still empty.
' setPropertyOverrides writes assessment overrides onto ThisProperty by field ID. populateCounties
' rebinds a county list to the counties of the state chosen in its section. LoadCustomFieldPanel
' shows up to three custom fields in three group boxes and stores the fetched collection in
' WorkCustomFields. The county lists must be bound to the right state before a county can be
' picked by value, so populateCounties has to run after a state is chosen.
Imports BELMETEC.CALMEVIO.BELMETEC
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.ExceptionManagement
Partial Public Class frmNewCommercial
    Inherits System.Windows.Forms.Form

    ' a string With the property ID to work With 
    ' an integer to hold the ProjectCountyID
    ' a property object to work With
    ' variables for custom fields

    Private Sub loadDefaultValues()
        ' Nothing happens unless useDefalutValues is set. Only the first default record, item(0),
        ' is ever read. Most fields are filled only when they are still empty, so values the user
        ' typed or that were loaded earlier are kept.
        If useDefalutValues Then
            ' The defaults are fetched again on every call. An empty collection leaves the whole
            ' form untouched.
            Dim theDefaults As DefaultValuesCollection = DefaultValuesDB.getAllDefaultValues()
            If theDefaults.Count > 0 Then
                ' Each field sits in its own Try with an empty Catch. A failure such as a Nothing
                ' value or a bad list index skips only that field, and the remaining defaults are
                ' still applied.
                Try
                    'property address info
                    If tbDatum.Text.Length < 1 Then
                        ' A stored "0" means no value, so the box is blanked rather than showing
                        ' 0. Zip and the community ID below follow the same rule.
                        If theDefaults.item(0).Datum <> "0" Then
                            Me.tbDatum.Text = theDefaults.item(0).Datum
                        Else
                            tbDatum.Text = ""
                        End If
                    End If
                Catch ex As Exception
                End Try
                Try
                    ' City has no "0" check, so it is copied exactly as stored.
                    If tbCity.Text.Length < 1 Then
                        Me.tbCity.Text = theDefaults.item(0).City
                    End If
                Catch ex As Exception
                End Try
                Try
                    ' Index 0 is taken to be the placeholder, so it counts as unset. The stored
                    ' StateID is selected by value, as the owner state is on load.
                    If cbState.SelectedIndex < 1 Then
                        Me.cbState.SelectedValue = theDefaults.item(0).StateID
                    End If
                Catch ex As Exception
                End Try
                Try
                    ' The county is matched by value in whatever list cbCounty holds right now. If
                    ' populateCounties has not bound it to the default state's counties, the list
                    ' holds only the "Select a State First" item, and no county is chosen.
                    If cbCounty.SelectedIndex < 1 Then
                        Me.cbCounty.SelectedValue = theDefaults.item(0).CountyID
                    End If
                Catch ex As Exception
                End Try
                Try
                    If tbZip.Text.Length < 1 Then
                        If theDefaults.item(0).Zip <> "0" Then
                            Me.tbZip.Text = theDefaults.item(0).Zip
                        Else
                            Me.tbZip.Text = ""
                        End If
                    End If
                Catch ex As Exception
                End Try
                Try
                    ' The stored year is written straight into the combo's text, whether or not it
                    ' matches a list entry.
                    If Me.cbDateOfConstruction.Text.Length < 1 Then
                        Me.cbDateOfConstruction.Text = theDefaults.item(0).YearOfConstruction
                    End If
                    'Water Info Tab
                Catch ex As Exception
                End Try
                Try
                    If Me.cbDateOfDamage.Text.Length < 1 Then
                        Me.cbDateOfDamage.Text = theDefaults.item(0).DateDamagedOccurred
                    End If
                Catch ex As Exception
                End Try
                Try
                    ' CauseOfDamage is used as a list position, not a value. If it is out of
                    ' range, the setter throws, the empty Catch swallows the error and the cause
                    ' stays unset.
                    If Me.cbDamage.SelectedIndex < 1 Then
                        Me.cbDamage.SelectedIndex = theDefaults.item(0).CauseOfDamage
                    End If
                Catch ex As Exception
                End Try
                ' This is checked after the default cause has been applied, so a default cause at
                ' index 2 or 3 also turns on the flood duration defaults. Any other index leaves
                ' duration and unit untouched.
                If Me.cbDamage.SelectedIndex = 2 Or Me.cbDamage.SelectedIndex = 3 Then
                    Try

                        If Me.tbDurationOfFlood.Text.Length < 1 Then
                            Me.tbDurationOfFlood.Text = theDefaults.item(0).DurationOfFlood
                        End If
                    Catch ex As Exception
                    End Try
                    Try
                        If Me.cbUnitOfMeasureTime.SelectedIndex < 1 Then
                            ' DurationOfFloodUnit is also a list position. For example, 1 selects
                            ' the second unit in cbUnitOfMeasureTime.
                            Me.cbUnitOfMeasureTime.SelectedIndex = theDefaults.item(0).DurationOfFloodUnit
                        End If
                    Catch ex As Exception
                    End Try
                End If
                'Inspection Info Tab
                Try
                    If Me.tbInspectorName.Text.Length < 1 Then
                        Me.tbInspectorName.Text = theDefaults.item(0).InspectedBy
                    End If
                Catch ex As Exception
                End Try
                Try
                    ' TrimEnd removes these characters only from the end of the stored phone. For
                    ' example, "555-1234-" becomes "555-1234", while a leading "(" is kept.
                    Dim charsNotWanted() As Char = {"("c, ")"c, "-"c}
                    ' An empty masked box still reads "(   )    -", so only the digits count.
                    If Len(Trim(Me.tbInspectorPhoneNumber.Text).Replace("(", "").Replace(")", "").Replace("-", "").Replace(" ", "")) <= 4 Then
                        Me.tbInspectorPhoneNumber.Text = theDefaults.item(0).InspectorsPhone.TrimEnd(charsNotWanted)
                    End If
                Catch ex As Exception
                End Try
                Try
                    If Me.cbDateOfInspection.Text.Length < 1 Then
                        Me.cbDateOfInspection.Text = theDefaults.item(0).DateOfInspection
                    End If
                Catch ex As Exception
                End Try
                'FIRM Info Tab
                Try
                    If Me.tbCommunityName.Text.Length < 1 Then
                        Me.tbCommunityName.Text = theDefaults.item(0).NFIPCommunityName
                    End If
                Catch ex As Exception
                End Try
                Try
                    ' Only tbCommunityNameID is tested for emptiness, but both ID boxes are then
                    ' set from the same stored value. Any text already in tbCommunityNFIPID is
                    ' overwritten.
                    If Me.tbCommunityNameID.Text.Length < 1 Then
                        If theDefaults.item(0).NFIPCommunityID <> "0" Then
                            tbCommunityNameID.Text = theDefaults.item(0).NFIPCommunityID
                            tbCommunityNFIPID.Text = theDefaults.item(0).NFIPCommunityID
                        Else
                            tbCommunityNameID.Text = ""
                            tbCommunityNFIPID.Text = ""
                        End If
                    End If
                Catch ex As Exception
                End Try
                Try
                    If Me.tbFirmPanelNumber.Text.Length < 1 Then
                        Me.tbFirmPanelNumber.Text = theDefaults.item(0).FirmPanelNumber
                    End If
                Catch ex As Exception
                End Try
                Try
                    If Me.cbSuffix.SelectedIndex < 1 Then
                        ' Suffix is applied as a list position, like the other combo defaults in
                        ' this method.
                        Me.cbSuffix.SelectedIndex = theDefaults.item(0).Suffix
                    End If
                Catch ex As Exception
                End Try
                Try
                    ' Emptiness is judged by the control's Text, but the default is written
                    ' through Value. A value the control cannot take throws, and the date is left
                    ' as it was.
                    If Me.cbDateOfFirmPanel.Text.Length < 1 Then
                        Me.cbDateOfFirmPanel.Value = theDefaults.item(0).DateOfFirmPanel()
                    End If
                Catch ex As Exception
                End Try
                Try
                    If Me.cbFirmZone.SelectedIndex < 1 Then
                        Me.cbFirmZone.SelectedIndex = theDefaults.item(0).FirmZone
                    End If
                Catch ex As Exception
                End Try
                Try
                    If Me.tbBFE.Text = "" Or Me.tbBFE.Text.Length = 0 Then
                        If theDefaults.item(0).BFE <> "0" Then
                            ' FormatNumber gives two decimals, so "12.5" becomes "12.50". A
                            ' non-numeric stored BFE throws, and the box stays empty.
                            Me.tbBFE.Text = FormatNumber(theDefaults.item(0).BFE, 2)
                        Else
                            Me.tbBFE.Text = ""
                        End If
                    End If
                Catch ex As Exception
                End Try
                Try
                    If Me.cbFloodWay.SelectedIndex < 1 Then
                        ' RegulatoryFloodway is a list position in cbFloodWay. Index 0 counts as
                        ' unset, the same as in the other combos.
                        Me.cbFloodWay.SelectedIndex = theDefaults.item(0).RegulatoryFloodway
                    End If
                Catch ex As Exception
                End Try
                Try
                    If Me.rtbCommunityUse.Text.Length < 1 Then
                        Me.rtbCommunityUse.Text = theDefaults.item(0).CommunityUse
                    End If
                Catch ex As Exception
                End Try
                Try
                    ' Unlike the other fields, this one has no emptiness guard, so the box is
                    ' always replaced. A blank stored multiplier gives "1". A Nothing multiplier
                    ' throws on Length and leaves the box as it was.
                    If theDefaults.item(0).LocalMultiplier.Length > 0 Then
                        Me.tbLocalMultiplier.Text = theDefaults.item(0).LocalMultiplier
                    Else
                        Me.tbLocalMultiplier.Text = "1"
                    End If
                Catch ex As Exception
                End Try

            End If
        End If
    End Sub
    ''' <summary>
    ''' Overrides are applied in collection order, so a later override for the same field ID wins.
    ''' IDs that match no case are ignored. Nothing here catches errors, so a non-numeric value
    ''' reaching a CType to Integer throws and stops the rest of the loop.
    ''' </summary>
    Private Sub setPropertyOverrides(ByVal theOverrides As AssessmentOverrideCollection)
        For Each anOR As AssessmentOverride In theOverrides
            Select Case anOR.PropertyFieldID
                Case 2
                    ' Field IDs 2, 3, 40 and 41 are compared as plain numbers, while the other
                    ' cases use the named field constants.
                    ThisProperty.StoriesID = CType(anOR.NewValue, Integer)
                Case 3
                    ThisProperty.StructureUseID = CType(anOR.NewValue, Integer)
                Case Windows.CALMEVIOWindowsFields.ParcelNumber
                    ' String fields take NewValue as it is, with no parsing or trimming.
                    ThisProperty.ParcelNumber = anOR.NewValue
                Case Windows.CALMEVIOWindowsFields.LotNumber
                    ThisProperty.LotNumber = anOR.NewValue
                Case Windows.CALMEVIOWindowsFields.Subdivision
                    ThisProperty.Subdivision = anOR.NewValue
                Case Windows.CALMEVIOWindowsFields.YearOfConstruction
                    ThisProperty.YearOfConstruction = anOR.NewValue
                Case Windows.CALMEVIOWindowsFields.Longitude
                    ThisProperty.Longitude = anOR.NewValue
                Case Windows.CALMEVIOWindowsFields.Latitude
                    ThisProperty.Latitude = anOR.NewValue
                Case Windows.CALMEVIOWindowsFields.Datum
                    ThisProperty.Datum = anOR.NewValue
                Case Windows.CALMEVIOWindowsFields.FloorElevation
                    ThisProperty.FloorElevation = anOR.NewValue
                Case Windows.CALMEVIOWindowsFields.ResidenceInformation
                    ThisProperty.ResidenceInformation = anOR.NewValue
                Case Windows.CALMEVIOWindowsFields.PropertyAddressFirstName
                    ThisProperty.ThePropertyAddress.FirstName = anOR.NewValue
                Case Windows.CALMEVIOWindowsFields.PropertyAddressLastName
                    ThisProperty.ThePropertyAddress.LastName = anOR.NewValue
                Case Windows.CALMEVIOWindowsFields.PropertyAddressAddressLine1
                    ThisProperty.ThePropertyAddress.AddressLine1 = anOR.NewValue
                Case Windows.CALMEVIOWindowsFields.PropertyAddressAddressLine2
                    ThisProperty.ThePropertyAddress.AddressLine2 = anOR.NewValue
                Case Windows.CALMEVIOWindowsFields.PropertyAddressStreetSuffix
                    ThisProperty.ThePropertyAddress.StreetSuffixID = CType(anOR.NewValue, Integer)
                Case Windows.CALMEVIOWindowsFields.PropertyAddressCounty
                    ThisProperty.ThePropertyAddress.CountyID = CType(anOR.NewValue, Integer)
                Case Windows.CALMEVIOWindowsFields.PropertyAddressState
                    ThisProperty.ThePropertyAddress.StateID = CType(anOR.NewValue, Integer)
                Case Windows.CALMEVIOWindowsFields.PropertyAddressZip
                    ThisProperty.ThePropertyAddress.Zip = anOR.NewValue
                Case Windows.CALMEVIOWindowsFields.PropertyAddressCity
                    ThisProperty.ThePropertyAddress.City = anOR.NewValue
                Case Windows.CALMEVIOWindowsFields.PropertyAddressPhone
                    ThisProperty.ThePropertyAddress.AddressPhone = anOR.NewValue
                Case Windows.CALMEVIOWindowsFields.PropertyAddressCellPhone
                    ThisProperty.ThePropertyAddress.CellPhone = anOR.NewValue
                Case Windows.CALMEVIOWindowsFields.NFIPFloodwayID
                    ThisProperty.NFIPInfo.FloodWayID = CType(anOR.NewValue, Integer)
                Case Windows.CALMEVIOWindowsFields.NFIPFirmZoneID
                    ThisProperty.NFIPInfo.FirmZoneID = CType(anOR.NewValue, Integer)
                Case Windows.CALMEVIOWindowsFields.NFIPFirmPanelNumber
                    ThisProperty.NFIPInfo.FirmPanelNumber = anOR.NewValue
                Case Windows.CALMEVIOWindowsFields.NFIPFirmPanelDate
                    ThisProperty.NFIPInfo.FirmPanelDate = anOR.NewValue
                Case Windows.CALMEVIOWindowsFields.NFIPBaseFloodElevation
                    ThisProperty.NFIPInfo.BaseFloodElevation = anOR.NewValue
                Case Windows.CALMEVIOWindowsFields.NFIPSuffix
                    ThisProperty.NFIPInfo.Suffix = anOR.NewValue
                Case Windows.CALMEVIOWindowsFields.NFIPCommunityName
                    ThisProperty.NFIPInfo.CommunityName = anOR.NewValue
                Case Windows.CALMEVIOWindowsFields.NFIPCommunityNameID
                    ThisProperty.NFIPInfo.CommunityNameID = anOR.NewValue
                Case 40
                    ' Overrides 40 and 41 go to the adjustment IDs on ThisProperty.TheAdjustments,
                    ' not to the property itself.
                    ThisProperty.TheAdjustments.SprinklerID = CType(anOR.NewValue, Integer)
                Case 41
                    ThisProperty.TheAdjustments.ConveyanceID = CType(anOR.NewValue, Integer)
                Case Windows.CALMEVIOWindowsFields.OwnerAddressFirstName
                    ThisProperty.OwnerAddress.FirstName = anOR.NewValue
                Case Windows.CALMEVIOWindowsFields.OwnerAddressLastName
                    ThisProperty.OwnerAddress.LastName = anOR.NewValue
                Case Windows.CALMEVIOWindowsFields.OwnerAddressAddressLine1
                    ThisProperty.OwnerAddress.AddressLine1 = anOR.NewValue
                Case Windows.CALMEVIOWindowsFields.OwnerAddressAddressLine2
                    ThisProperty.OwnerAddress.AddressLine2 = anOR.NewValue
                Case Windows.CALMEVIOWindowsFields.OwnerAddressStreetSuffix
                    ThisProperty.OwnerAddress.StreetSuffixID = CType(anOR.NewValue, Integer)
                Case Windows.CALMEVIOWindowsFields.OwnerAddressCounty
                    ThisProperty.OwnerAddress.CountyID = CType(anOR.NewValue, Integer)
                Case Windows.CALMEVIOWindowsFields.OwnerAddressState
                    ThisProperty.OwnerAddress.StateID = CType(anOR.NewValue, Integer)
                Case Windows.CALMEVIOWindowsFields.OwnerAddressZip
                    ThisProperty.OwnerAddress.Zip = anOR.NewValue
                Case Windows.CALMEVIOWindowsFields.OwnerAddressCity
                    ThisProperty.OwnerAddress.City = anOR.NewValue
                Case Windows.CALMEVIOWindowsFields.OwnerAddressPhone
                    ThisProperty.OwnerAddress.AddressPhone = anOR.NewValue
                Case Windows.CALMEVIOWindowsFields.OwnerAddressCareOf
                    ThisProperty.OwnerAddress.CareOf = anOR.NewValue
                Case Windows.CALMEVIOWindowsFields.OwnerAddressSameChecked
                    ' SameChecked is assigned straight from NewValue. Any conversion depends on
                    ' the property's own type.
                    ThisProperty.OwnerAddress.SameChecked = anOR.NewValue
            End Select
        Next
    End Sub
#Region "county handleing"
    ''' <summary>
    ''' The section is chosen by the combo's Name: any name containing "Owner" means the owner
    ''' address, and every other name means the property address. The combo passed in is used only
    ''' for that test, and the fixed cbOwnerCounty or cbCounty control is rebuilt.
    ''' </summary>
    Private Sub populateCounties(ByVal CountyDD As ComboBox)
        Dim tmpCounty As New CountyCollection
        If CountyDD.Name.Contains("Owner") Then
            'W&e working with owner address section
            Me.cbOwnerCounty.DataBindings.Clear()
            ' The data source must be cleared before Items.Clear. A list box throws when its Items
            ' are changed while a DataSource is bound.
            Me.cbOwnerCounty.DataSource = Nothing
            Me.cbOwnerCounty.Items.Clear()
            ' Only state positions 1 to 59 load counties. Position 0 is the placeholder, and
            ' anything at 60 or above gets the placeholder county item instead.
            If Me.cbOwnerState.SelectedIndex > 0 And Me.cbOwnerState.SelectedIndex < 60 Then
                ' SelectedValue is cast to an Integer state ID, so the state combo's ValueMember
                ' must be numeric.
                tmpCounty = County.getCountyByStateID(CType(Me.cbOwnerState.SelectedValue, Integer))
                With Me.cbOwnerCounty
                    .DataSource = tmpCounty
                    .DisplayMember = "County"
                    .ValueMember = "CountyID"
                End With
            Else
                ' A single placeholder item with ID 0 keeps the list from being empty and leaves
                ' it showing a prompt at index 0.
                Dim tmpItem As New ListItem
                tmpItem.ID = 0
                tmpItem.Name = "Select a State First"
                Me.cbOwnerCounty.Items.Add(tmpItem)
                Me.cbOwnerCounty.SelectedIndex = 0
            End If
        Else
            'Working with property address
            Me.cbCounty.DataBindings.Clear()
            Me.cbCounty.DataSource = Nothing
            Me.cbCounty.Items.Clear()
            If Me.cbState.SelectedIndex > 0 And Me.cbState.SelectedIndex < 60 Then
                tmpCounty = County.getCountyByStateID(CType(Me.cbState.SelectedValue, Integer))
                With Me.cbCounty
                    .DataSource = tmpCounty
                    .DisplayMember = "County"
                    .ValueMember = "CountyID"
                End With
            Else
                Dim tmpItem As New ListItem
                tmpItem.ID = 0
                tmpItem.Name = "Select a State First"
                Me.cbCounty.Items.Add(tmpItem)
                Me.cbCounty.SelectedIndex = 0
            End If
        End If
        ' When the same-address box is checked, the owner combos copy the property combos by
        ' position, not by value. This only lines up if both lists hold the same entries in the
        ' same order.
        If cbSame.Checked Then
            cbOwnerState.SelectedIndex = cbState.SelectedIndex
            cbOwnerCounty.SelectedIndex = cbCounty.SelectedIndex
        End If
    End Sub
#End Region
#Region "customFields"
    ''' <summary>
    ''' The field source depends on what is being edited. A historic property with an assessment
    ''' uses that assessment's fields. A historic property alone uses the property's fields. A new
    ''' property gets the automatic fields.
    ''' </summary>
    Private Sub LoadCustomFieldPanel(Optional ByVal workingCustomFields As CustomFieldCollection = Nothing)
        Dim theFields As New CustomFieldCollection
        If HistoricProperty IsNot Nothing Then
            If HistoricAssessment IsNot Nothing Then
                theFields = CustomField.GetCustomFieldForAssessment(AssessmentID)
            Else
                theFields = CustomField.GetCustomFieldsForProperty(PropertyID)
            End If
        Else

            theFields = CustomField.getAutomaticCustomFields
        End If
        ' WorkCustomFields is set to the same collection that is displayed below. loadCustomFields
        ' runs only after this point.
        WorkCustomFields = theFields
        ' One field goes in the middle box gbCF2. Two fields go in the outer boxes gbCF1 and
        ' gbCF3. Three fill every box. A count of 0 or more than 3 matches no case, so the boxes
        ' keep their earlier visibility and text.
        Select Case theFields.Count
            Case 1
                gbCF1.Visible = False
                gbCF3.Visible = False
                gbCF2.Visible = True
                gbCF2.Text = theFields.item(0).CustomField
                tbCustomField2.Text = theFields.item(0).theValue
                If theFields.item(0).IsUnique Then
                    lbCustomField2.Visible = True
                    lbCustomField2.Text = "Unique for each property"
                Else
                    lbCustomField2.Visible = False
                    lbCustomField2.Text = ""
                End If
                ' The loop finds the first field whose name equals the box caption. Since the
                ' caption came from item(0), k ends at 0 unless names repeat, and then the first
                ' match decides. Default and unique fields hide the Remove button.
                Dim k As Integer = 0
                For Each TheField As CustomField In theFields
                    If TheField.CustomField = gbCF2.Text Then
                        Exit For
                    Else
                        k += 1
                    End If
                Next
                If theFields.item(k).IsDefault Or theFields.item(k).IsUnique Then
                    btCF2Remove.Visible = False
                Else
                    btCF2Remove.Visible = True
                End If
            Case 2
                gbCF1.Visible = True
                gbCF3.Visible = True
                gbCF2.Visible = False
                gbCF1.Text = theFields.item(0).CustomField
                tbCustomField1.Text = theFields.item(0).theValue
                gbCF1.Visible = True
                If theFields.item(0).IsUnique Then
                    lbCustomField1.Visible = True
                    lbCustomField1.Text = "Unique for each property"
                Else
                    lbCustomField1.Visible = False
                    lbCustomField1.Text = ""
                End If
                Dim k As Integer = 0
                For Each TheField As CustomField In theFields
                    If TheField.CustomField = gbCF1.Text Then
                        Exit For
                    Else
                        k += 1
                    End If
                Next
                If theFields.item(k).IsDefault Or theFields.item(k).IsUnique Then
                    btCF1Remove.Visible = False
                Else
                    btCF1Remove.Visible = True
                End If
                gbCF3.Text = theFields.item(1).CustomField
                tbCustomField3.Text = theFields.item(1).theValue
                gbCF3.Visible = True
                If theFields.item(1).IsUnique Then
                    lbCustomField3.Visible = True
                    lbCustomField3.Text = "Unique for each property"
                Else
                    lbCustomField3.Visible = False
                    lbCustomField3.Text = ""
                End If
                ' The gbCF3 caption came from item(1). If item(0) has the same name, m stops at 0,
                ' and the Remove button follows the first field's flags instead.
                Dim m As Integer = 0
                For Each TheField As CustomField In theFields
                    If TheField.CustomField = gbCF3.Text Then
                        Exit For
                    Else
                        m += 1
                    End If
                Next
                If theFields.item(m).IsDefault Or theFields.item(m).IsUnique Then
                    btCF3Remove.Visible = False
                Else
                    btCF3Remove.Visible = True
                End If
            Case 3
                gbCF1.Text = theFields.item(0).CustomField
                tbCustomField1.Text = theFields.item(0).theValue
                gbCF1.Visible = True
                If theFields.item(0).IsUnique Then
                    lbCustomField1.Visible = True
                    lbCustomField1.Text = "Unique for each property"
                Else
                    lbCustomField1.Visible = False
                    lbCustomField1.Text = ""
                End If
                Dim k As Integer = 0
                For Each TheField As CustomField In theFields
                    If TheField.CustomField = gbCF1.Text Then
                        Exit For
                    Else
                        k += 1
                    End If
                Next
                If theFields.item(k).IsDefault Or theFields.item(k).IsUnique Then
                    btCF1Remove.Visible = False
                Else
                    btCF1Remove.Visible = True
                End If
                gbCF2.Text = theFields.item(1).CustomField
                tbCustomField2.Text = theFields.item(1).theValue
                gbCF2.Visible = True
                If theFields.item(1).IsUnique Then
                    lbCustomField2.Visible = True
                    lbCustomField2.Text = "Unique for each property"
                Else
                    lbCustomField2.Visible = False
                    lbCustomField2.Text = ""
                End If
                ' As above, m is the position of the first field named like gbCF2. With distinct
                ' names, that is 1.
                Dim m As Integer = 0
                For Each TheField As CustomField In theFields
                    If TheField.CustomField = gbCF2.Text Then
                        Exit For
                    Else
                        m += 1
                    End If
                Next
                If theFields.item(m).IsDefault Or theFields.item(m).IsUnique Then
                    btCF2Remove.Visible = False
                Else
                    btCF2Remove.Visible = True
                End If
                gbCF3.Text = theFields.item(2).CustomField
                tbCustomField3.Text = theFields.item(2).theValue
                gbCF3.Visible = True
                If theFields.item(2).IsUnique Then
                    lbCustomField3.Visible = True
                    lbCustomField3.Text = "Unique for each property"
                Else
                    lbCustomField3.Visible = False
                    lbCustomField3.Text = ""
                End If
                ' With distinct names, n ends at 2. A name shared with an earlier field makes the
                ' earlier field's flags decide this Remove button.
                Dim n As Integer = 0
                For Each TheField As CustomField In theFields
                    If TheField.CustomField = gbCF3.Text Then
                        Exit For
                    Else
                        n += 1
                    End If
                Next
                If theFields.item(n).IsDefault Or theFields.item(n).IsUnique Then
                    btCF3Remove.Visible = False
                Else
                    btCF3Remove.Visible = True
                End If
        End Select
        ' Three is the most fields that can be shown. At three, adding is blocked, and at any
        ' other count, the add controls are enabled again.
        If theFields.Count = 3 Then
            btAddField.Enabled = False
            cbCustomeFields.Enabled = False
        Else
            btAddField.Enabled = True
            cbCustomeFields.Enabled = True
        End If
        ' loadCustomFields runs last, after the panel layout is set and WorkCustomFields holds the
        ' collection fetched above.
        loadCustomFields()
    End Sub

#End Region
End Class
