Partial Class frmNewResidential
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewResidential))
        'tbOwnerPhone
        '
        Me.tbOwnerPhone.Location = New System.Drawing.Point(93, 359)
        Me.tbOwnerPhone.Mask = "(999) 000-0000"
        Me.tbOwnerPhone.Name = "tbOwnerPhone"
        Me.tbOwnerPhone.Size = New System.Drawing.Size(104, 20)
        Me.tbOwnerPhone.TabIndex = 31
        '
        'cbOwnerState
        '
        Me.cbOwnerState.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbOwnerState.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbOwnerState.FormattingEnabled = True
        Me.cbOwnerState.Location = New System.Drawing.Point(93, 257)
        Me.cbOwnerState.Name = "cbOwnerState"
        Me.cbOwnerState.Size = New System.Drawing.Size(189, 21)
        Me.cbOwnerState.TabIndex = 28
        '
        'cbOwnerStreetSuffix
        '
        Me.cbOwnerStreetSuffix.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbOwnerStreetSuffix.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbOwnerStreetSuffix.FormattingEnabled = True
        Me.cbOwnerStreetSuffix.Location = New System.Drawing.Point(93, 190)
        Me.cbOwnerStreetSuffix.Name = "cbOwnerStreetSuffix"
        Me.cbOwnerStreetSuffix.Size = New System.Drawing.Size(119, 21)
        Me.cbOwnerStreetSuffix.TabIndex = 26
        '
        'tbOwnerZip
        '
        Me.tbOwnerZip.Location = New System.Drawing.Point(93, 326)
        Me.tbOwnerZip.Name = "tbOwnerZip"
        Me.tbOwnerZip.Size = New System.Drawing.Size(119, 20)
        Me.tbOwnerZip.TabIndex = 30
        '
        'tbOwnerCity
        '
        Me.tbOwnerCity.Location = New System.Drawing.Point(93, 225)
        Me.tbOwnerCity.Name = "tbOwnerCity"
        Me.tbOwnerCity.Size = New System.Drawing.Size(236, 20)
        Me.tbOwnerCity.TabIndex = 27
        '
        'tbOwnerAddressLine2
        '
        Me.tbOwnerAddressLine2.Location = New System.Drawing.Point(93, 157)
        Me.tbOwnerAddressLine2.Name = "tbOwnerAddressLine2"
        Me.tbOwnerAddressLine2.Size = New System.Drawing.Size(236, 20)
        Me.tbOwnerAddressLine2.TabIndex = 25
        '
        'tbOwnerAddressLine1
        '
        Me.tbOwnerAddressLine1.Location = New System.Drawing.Point(93, 123)
        Me.tbOwnerAddressLine1.Name = "tbOwnerAddressLine1"
        Me.tbOwnerAddressLine1.Size = New System.Drawing.Size(104, 20)
        Me.tbOwnerAddressLine1.TabIndex = 24
        '
        'tbOwnerLastName
        '
        Me.tbOwnerLastName.Location = New System.Drawing.Point(93, 89)
        Me.tbOwnerLastName.Name = "tbOwnerLastName"
        Me.tbOwnerLastName.Size = New System.Drawing.Size(236, 20)
        Me.tbOwnerLastName.TabIndex = 23
        '
        'tbOwnerFirstName
        '
        Me.tbOwnerFirstName.Location = New System.Drawing.Point(93, 57)
        Me.tbOwnerFirstName.Name = "tbOwnerFirstName"
        Me.tbOwnerFirstName.Size = New System.Drawing.Size(236, 20)
        Me.tbOwnerFirstName.TabIndex = 22
        '
        'cbOwnerCounty
        '
        Me.cbOwnerCounty.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbOwnerCounty.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbOwnerCounty.FormattingEnabled = True
        Me.cbOwnerCounty.Location = New System.Drawing.Point(93, 292)
        Me.cbOwnerCounty.Name = "cbOwnerCounty"
        Me.cbOwnerCounty.Size = New System.Drawing.Size(236, 21)
        Me.cbOwnerCounty.TabIndex = 29
        '
        'cbSame
        '
        Me.cbSame.Location = New System.Drawing.Point(28, 30)
        Me.cbSame.Name = "cbSame"
        Me.cbSame.Size = New System.Drawing.Size(204, 20)
        Me.cbSame.TabIndex = 21
        Me.cbSame.Text = "Check if same as Building Address"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(51, 261)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(35, 13)
        Me.Label31.TabIndex = 83
        Me.Label31.Text = "State:"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(16, 164)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(69, 13)
        Me.Label32.TabIndex = 82
        Me.Label32.Text = "Street Name:"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(8, 127)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(78, 13)
        Me.Label33.TabIndex = 81
        Me.Label33.Text = "Street Number:"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(56, 228)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(30, 13)
        Me.Label36.TabIndex = 89
        Me.Label36.Text = "City :"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(45, 359)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(41, 13)
        Me.Label29.TabIndex = 85
        Me.Label29.Text = "Phone:"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(61, 332)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(25, 13)
        Me.Label30.TabIndex = 84
        Me.Label30.Text = "Zip:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(16, 196)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(70, 13)
        Me.Label24.TabIndex = 88
        Me.Label24.Text = "Street Suffix :"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(25, 93)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(61, 13)
        Me.Label34.TabIndex = 80
        Me.Label34.Text = "Last Name:"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(42, 391)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(44, 13)
        Me.Label37.TabIndex = 87
        Me.Label37.Text = "Care of:"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(26, 60)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(60, 13)
        Me.Label35.TabIndex = 79
        Me.Label35.Text = "First Name:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(43, 296)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(43, 13)
        Me.Label28.TabIndex = 86
        Me.Label28.Text = "County:"
        '
        'UltraGroupBox13
        '
        Me.UltraGroupBox13.Controls.Add(Me.tbLongitude)
        Me.UltraGroupBox13.Controls.Add(Me.tbLatitude)
        Me.UltraGroupBox13.Controls.Add(Me.tbCommunityName)
        Me.UltraGroupBox13.Controls.Add(Me.tbCommunityNameID)
        Me.UltraGroupBox13.Controls.Add(Me.Label19)
        Me.UltraGroupBox13.Controls.Add(Me.Label16)
        Me.UltraGroupBox13.Controls.Add(Me.Label17)
        Me.UltraGroupBox13.Controls.Add(Me.Label18)
        Me.UltraGroupBox13.Location = New System.Drawing.Point(353, 69)
        Me.UltraGroupBox13.Name = "UltraGroupBox13"
        Me.UltraGroupBox13.Size = New System.Drawing.Size(350, 171)
        Me.UltraGroupBox13.TabIndex = 82
        Me.UltraGroupBox13.Text = "Community"
        '
        'tbLongitude
        '
        Me.tbLongitude.Location = New System.Drawing.Point(136, 122)
        Me.tbLongitude.Name = "tbLongitude"
        Me.tbLongitude.Size = New System.Drawing.Size(196, 20)
        Me.tbLongitude.TabIndex = 9
        '
        'tbLatitude
        '
        Me.tbLatitude.Location = New System.Drawing.Point(136, 91)
        Me.tbLatitude.Name = "tbLatitude"
        Me.tbLatitude.Size = New System.Drawing.Size(196, 20)
        Me.tbLatitude.TabIndex = 8
        '
        'tbCommunityName
        '
        Me.tbCommunityName.Location = New System.Drawing.Point(136, 60)
        Me.tbCommunityName.Name = "tbCommunityName"
        Me.tbCommunityName.Size = New System.Drawing.Size(196, 20)
        Me.tbCommunityName.TabIndex = 7
        '
        'tbCommunityNameID
        '
        Me.tbCommunityNameID.Location = New System.Drawing.Point(136, 29)
        Me.tbCommunityNameID.Name = "tbCommunityNameID"
        Me.tbCommunityNameID.Size = New System.Drawing.Size(196, 20)
        Me.tbCommunityNameID.TabIndex = 6
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(28, 32)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(102, 13)
        Me.Label19.TabIndex = 25
        Me.Label19.Text = "NFIP Community ID:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(73, 125)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(57, 13)
        Me.Label16.TabIndex = 28
        Me.Label16.Text = "Longitude:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(82, 94)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(48, 13)
        Me.Label17.TabIndex = 27
        Me.Label17.Text = "Latitude:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(11, 63)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(119, 13)
        Me.Label18.TabIndex = 26
        Me.Label18.Text = "NFIP Community Name:"
        '
        'UltraGroupBox12
        '
        Me.UltraGroupBox12.Controls.Add(Me.tbDatum)
        Me.UltraGroupBox12.Controls.Add(Me.tbFloorElevation)
        Me.UltraGroupBox12.Controls.Add(Me.tbLotNumber)
        Me.UltraGroupBox12.Controls.Add(Me.tbParcelNumber)
        Me.UltraGroupBox12.Controls.Add(Me.tbSubdivision)
        Me.UltraGroupBox12.Controls.Add(Me.Label10)
        Me.UltraGroupBox12.Controls.Add(Me.Label11)
        Me.UltraGroupBox12.Controls.Add(Me.Label13)
        Me.UltraGroupBox12.Controls.Add(Me.Label14)
        Me.UltraGroupBox12.Controls.Add(Me.Label12)
        Me.UltraGroupBox12.Location = New System.Drawing.Point(3, 69)
        Me.UltraGroupBox12.Name = "UltraGroupBox12"
        Me.UltraGroupBox12.Size = New System.Drawing.Size(341, 171)
        Me.UltraGroupBox12.TabIndex = 81
        Me.UltraGroupBox12.Text = "Subdivision"
        '
        'tbDatum
        '
        Me.tbDatum.Location = New System.Drawing.Point(123, 139)
        Me.tbDatum.Name = "tbDatum"
        Me.tbDatum.Size = New System.Drawing.Size(196, 20)
        Me.tbDatum.TabIndex = 5
        '
        'tbFloorElevation
        '
        Me.tbFloorElevation.Location = New System.Drawing.Point(123, 109)
        Me.tbFloorElevation.Name = "tbFloorElevation"
        Me.tbFloorElevation.Size = New System.Drawing.Size(196, 20)
        Me.tbFloorElevation.TabIndex = 4
        '
        'tbLotNumber
        '
        Me.tbLotNumber.Location = New System.Drawing.Point(123, 82)
        Me.tbLotNumber.Name = "tbLotNumber"
        Me.tbLotNumber.Size = New System.Drawing.Size(196, 20)
        Me.tbLotNumber.TabIndex = 3
        '
        'tbParcelNumber
        '
        Me.tbParcelNumber.Location = New System.Drawing.Point(123, 54)
        Me.tbParcelNumber.Name = "tbParcelNumber"
        Me.tbParcelNumber.Size = New System.Drawing.Size(196, 20)
        Me.tbParcelNumber.TabIndex = 2
        '
        'tbSubdivision
        '
        Me.tbSubdivision.Location = New System.Drawing.Point(123, 26)
        Me.tbSubdivision.Name = "tbSubdivision"
        Me.tbSubdivision.Size = New System.Drawing.Size(196, 20)
        Me.tbSubdivision.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(53, 32)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Subdivision:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(37, 57)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 13)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Parcel Number:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(8, 113)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(109, 13)
        Me.Label13.TabIndex = 10
        Me.Label13.Text = "Elev. of Lowest Floor:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(76, 140)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 13)
        Me.Label14.TabIndex = 12
        Me.Label14.Text = "Datum:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(52, 86)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(65, 13)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "Lot Number:"
        '
        'btnGetCarryOver
        '
        Me.btnGetCarryOver.Location = New System.Drawing.Point(461, 859)
        Me.btnGetCarryOver.Name = "btnGetCarryOver"
        Me.btnGetCarryOver.Size = New System.Drawing.Size(236, 33)
        Me.btnGetCarryOver.TabIndex = 41
        Me.btnGetCarryOver.Text = "Carry Over Data From Previous Record"
        '
        'UltraPanel1
        '
        Me.UltraPanel1.ClientArea.Controls.Add(Me.lnkExpandCollapse)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.UltraLabel2)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.UltraLabel1)
        Me.UltraPanel1.Location = New System.Drawing.Point(4, 2)
        Me.UltraPanel1.Name = "UltraPanel1"
        Me.UltraPanel1.Size = New System.Drawing.Size(699, 61)
        Me.UltraPanel1.TabIndex = 78
        '
        'lnkExpandCollapse
        '
        Me.lnkExpandCollapse.AutoSize = True
        Me.lnkExpandCollapse.Location = New System.Drawing.Point(580, 10)
        Me.lnkExpandCollapse.Name = "lnkExpandCollapse"
        Me.lnkExpandCollapse.Size = New System.Drawing.Size(102, 13)
        Me.lnkExpandCollapse.TabIndex = 80
        Me.lnkExpandCollapse.TabStop = True
        Me.lnkExpandCollapse.Text = "Expand/Collapse All"
        Me.lnkExpandCollapse.Visible = False
        '
        'UltraLabel2
        '
        Me.UltraLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel2.Location = New System.Drawing.Point(15, 5)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(152, 23)
        Me.UltraLabel2.TabIndex = 79
        Me.UltraLabel2.Text = "Address"
        '
        'UltraLabel1
        '
        Me.UltraLabel1.Location = New System.Drawing.Point(15, 34)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(521, 23)
        Me.UltraLabel1.TabIndex = 78
        Me.UltraLabel1.Text = "Depending on your display resolution, you may need to scroll down to access all da" & _
            "ta fields on this tab."
        '
        'tabDamage
        '
        Me.tabDamage.Controls.Add(Me.UltraGroupBox6)
        Me.tabDamage.Controls.Add(Me.UltraGroupBox5)
        Me.tabDamage.Controls.Add(Me.UltraGroupBox4)
        Me.tabDamage.Controls.Add(Me.UltraGroupBox3)
        Me.tabDamage.Controls.Add(Me.UltraGroupBox2)
        Me.tabDamage.Controls.Add(Me.UltraGroupBox1)
        Me.tabDamage.Controls.Add(Me.Panel2)
        Me.tabDamage.Location = New System.Drawing.Point(4, 22)
        Me.tabDamage.Name = "tabDamage"
        Me.tabDamage.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDamage.Size = New System.Drawing.Size(709, 911)
        Me.tabDamage.TabIndex = 1
        Me.tabDamage.Text = "Structure/Damage/NFIP Info"
        Me.tabDamage.UseVisualStyleBackColor = True
        '
        'UltraGroupBox6
        '
        Me.UltraGroupBox6.Controls.Add(Me.tbInspectorPhoneNumber)
        Me.UltraGroupBox6.Controls.Add(Me.Label46)
        Me.UltraGroupBox6.Controls.Add(Me.cbDateOfInspection)
        Me.UltraGroupBox6.Controls.Add(Me.Label50)
        Me.UltraGroupBox6.Controls.Add(Me.tbInspectorName)
        Me.UltraGroupBox6.Controls.Add(Me.Label45)
        Me.UltraGroupBox6.Location = New System.Drawing.Point(399, 70)
        Me.UltraGroupBox6.Name = "UltraGroupBox6"
        Me.UltraGroupBox6.Size = New System.Drawing.Size(304, 168)
        Me.UltraGroupBox6.TabIndex = 38
        Me.UltraGroupBox6.Text = "Inspector Information"
        '
        'tbInspectorPhoneNumber
        '
        Me.tbInspectorPhoneNumber.Location = New System.Drawing.Point(122, 68)
        Me.tbInspectorPhoneNumber.Mask = "(999) 000-0000"
        Me.tbInspectorPhoneNumber.Name = "tbInspectorPhoneNumber"
        Me.tbInspectorPhoneNumber.Size = New System.Drawing.Size(159, 20)
        Me.tbInspectorPhoneNumber.TabIndex = 20
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(21, 34)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(95, 13)
        Me.Label46.TabIndex = 30
        Me.Label46.Text = "Inspector's Name: "
        '
        'cbDateOfInspection
        '
        Me.cbDateOfInspection.DateTime = New Date(1753, 1, 1, 0, 0, 0, 0)
        Me.cbDateOfInspection.Location = New System.Drawing.Point(122, 108)
        Me.cbDateOfInspection.MaskInput = "{LOC}mm/dd/yyyy"
        Me.cbDateOfInspection.Name = "cbDateOfInspection"
        Me.cbDateOfInspection.Size = New System.Drawing.Size(135, 21)
        Me.cbDateOfInspection.TabIndex = 21
        Me.cbDateOfInspection.Value = Nothing
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(16, 112)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(100, 13)
        Me.Label50.TabIndex = 34
        Me.Label50.Text = "Date of Inspection: "
        '
        'tbInspectorName
        '
        Me.tbInspectorName.Location = New System.Drawing.Point(122, 31)
        Me.tbInspectorName.Name = "tbInspectorName"
        Me.tbInspectorName.Size = New System.Drawing.Size(159, 20)
        Me.tbInspectorName.TabIndex = 19
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(18, 71)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(98, 13)
        Me.Label45.TabIndex = 32
        Me.Label45.Text = "Inspector's Phone: "
        '
        'UltraGroupBox5
        '
        Me.UltraGroupBox5.Controls.Add(Me.cbDateOfFirmPanel)
        Me.UltraGroupBox5.Controls.Add(Me.Label59)
        Me.UltraGroupBox5.Controls.Add(Me.cbSuffix)
        Me.UltraGroupBox5.Controls.Add(Me.Label56)
        Me.UltraGroupBox5.Controls.Add(Me.cbFirmZone)
        Me.UltraGroupBox5.Controls.Add(Me.Label54)
        Me.UltraGroupBox5.Controls.Add(Me.tbFirmPanelNumber)
        Me.UltraGroupBox5.Controls.Add(Me.tbBFE)
        Me.UltraGroupBox5.Controls.Add(Me.lbFirmPanelNumber)
        Me.UltraGroupBox5.Controls.Add(Me.Label55)
        Me.UltraGroupBox5.Controls.Add(Me.Label57)
        Me.UltraGroupBox5.Controls.Add(Me.tbCommunityNFIPID)
        Me.UltraGroupBox5.Controls.Add(Me.Label58)
        Me.UltraGroupBox5.Controls.Add(Me.cbFloodWay)
        Me.UltraGroupBox5.Location = New System.Drawing.Point(399, 244)
        Me.UltraGroupBox5.Name = "UltraGroupBox5"
        Me.UltraGroupBox5.Size = New System.Drawing.Size(302, 258)
        Me.UltraGroupBox5.TabIndex = 39
        Me.UltraGroupBox5.Text = "NFIP Information"
        '
        'cbDateOfFirmPanel
        '
        Me.cbDateOfFirmPanel.DateTime = New Date(1753, 1, 1, 0, 0, 0, 0)
        Me.cbDateOfFirmPanel.Location = New System.Drawing.Point(127, 114)
        Me.cbDateOfFirmPanel.MaskInput = "{LOC}mm/dd/yyyy"
        Me.cbDateOfFirmPanel.Name = "cbDateOfFirmPanel"
        Me.cbDateOfFirmPanel.Size = New System.Drawing.Size(144, 21)
        Me.cbDateOfFirmPanel.TabIndex = 25
        Me.cbDateOfFirmPanel.Value = Nothing
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(15, 25)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(105, 13)
        Me.Label59.TabIndex = 39
        Me.Label59.Text = "NFIP Community ID :"
        '
        'cbSuffix
        '
        Me.cbSuffix.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSuffix.FormattingEnabled = True
        Me.cbSuffix.Items.AddRange(New Object() {"None", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"})
        Me.cbSuffix.Location = New System.Drawing.Point(127, 83)
        Me.cbSuffix.Name = "cbSuffix"
        Me.cbSuffix.Size = New System.Drawing.Size(144, 21)
        Me.cbSuffix.TabIndex = 24
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(56, 154)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(64, 13)
        Me.Label56.TabIndex = 45
        Me.Label56.Text = "FIRM Zone:"
        '
        'cbFirmZone
        '
        Me.cbFirmZone.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFirmZone.FormattingEnabled = True
        Me.cbFirmZone.Location = New System.Drawing.Point(127, 146)
        Me.cbFirmZone.Name = "cbFirmZone"
        Me.cbFirmZone.Size = New System.Drawing.Size(121, 21)
        Me.cbFirmZone.TabIndex = 26
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(11, 218)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(109, 13)
        Me.Label54.TabIndex = 49
        Me.Label54.Text = "Regulatory Floodway:"
        '
        'tbFirmPanelNumber
        '
        Me.tbFirmPanelNumber.Location = New System.Drawing.Point(127, 51)
        Me.tbFirmPanelNumber.Name = "tbFirmPanelNumber"
        Me.tbFirmPanelNumber.Size = New System.Drawing.Size(149, 20)
        Me.tbFirmPanelNumber.TabIndex = 23
        '
        'tbBFE
        '
        Me.tbBFE.Location = New System.Drawing.Point(127, 183)
        Me.tbBFE.Name = "tbBFE"
        Me.tbBFE.Size = New System.Drawing.Size(159, 20)
        Me.tbBFE.TabIndex = 27
        '
        'lbFirmPanelNumber
        '
        Me.lbFirmPanelNumber.AutoSize = True
        Me.lbFirmPanelNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFirmPanelNumber.Location = New System.Drawing.Point(10, 54)
        Me.lbFirmPanelNumber.Name = "lbFirmPanelNumber"
        Me.lbFirmPanelNumber.Size = New System.Drawing.Size(106, 13)
        Me.lbFirmPanelNumber.TabIndex = 60
        Me.lbFirmPanelNumber.Text = "FIRM Panel Number:"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(10, 186)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(110, 13)
        Me.Label55.TabIndex = 47
        Me.Label55.Text = "Base Flood Elevation:"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(16, 118)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(104, 13)
        Me.Label57.TabIndex = 43
        Me.Label57.Text = "Date of FIRM Panel:"
        '
        'tbCommunityNFIPID
        '
        Me.tbCommunityNFIPID.Location = New System.Drawing.Point(127, 22)
        Me.tbCommunityNFIPID.Name = "tbCommunityNFIPID"
        Me.tbCommunityNFIPID.ReadOnly = True
        Me.tbCommunityNFIPID.Size = New System.Drawing.Size(149, 20)
        Me.tbCommunityNFIPID.TabIndex = 22
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(84, 86)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(36, 13)
        Me.Label58.TabIndex = 41
        Me.Label58.Text = "Suffix:"
        '
        'cbFloodWay
        '
        Me.cbFloodWay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFloodWay.FormattingEnabled = True
        Me.cbFloodWay.Location = New System.Drawing.Point(127, 215)
        Me.cbFloodWay.Name = "cbFloodWay"
        Me.cbFloodWay.Size = New System.Drawing.Size(145, 21)
        Me.cbFloodWay.TabIndex = 28
        '
        'UltraGroupBox4
        '
        Me.UltraGroupBox4.Controls.Add(Me.rtbCommunityUse)
        Me.UltraGroupBox4.Controls.Add(Me.Label60)
        Me.UltraGroupBox4.Location = New System.Drawing.Point(399, 509)
        Me.UltraGroupBox4.Name = "UltraGroupBox4"
        Me.UltraGroupBox4.Size = New System.Drawing.Size(302, 389)
        Me.UltraGroupBox4.TabIndex = 40
        Me.UltraGroupBox4.Text = "Community Information"
        '
        'rtbCommunityUse
        '
        Me.rtbCommunityUse.Location = New System.Drawing.Point(10, 45)
        Me.rtbCommunityUse.Name = "rtbCommunityUse"
        Me.rtbCommunityUse.Size = New System.Drawing.Size(277, 334)
        Me.rtbCommunityUse.TabIndex = 29
        Me.rtbCommunityUse.Text = ""
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(6, 29)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(209, 13)
        Me.Label60.TabIndex = 53
        Me.Label60.Text = "Space for Community Specific Information: "
        '
        'UltraGroupBox3
        '
        Me.UltraGroupBox3.Controls.Add(Me.cbNoPyhsicalDamage)
        Me.UltraGroupBox3.Controls.Add(Me.cbDateOfDamage)
        Me.UltraGroupBox3.Controls.Add(Me.Label89)
        Me.UltraGroupBox3.Controls.Add(Me.tbOtherCauseOfDamage)
        Me.UltraGroupBox3.Controls.Add(Me.Label51)
        Me.UltraGroupBox3.Controls.Add(Me.lbOtherCauseOfDamage)
        Me.UltraGroupBox3.Controls.Add(Me.tbDepthOfFloodAboveFloor)
        Me.UltraGroupBox3.Controls.Add(Me.Label40)
        Me.UltraGroupBox3.Controls.Add(Me.tbDepthOfFlood)
        Me.UltraGroupBox3.Controls.Add(Me.cbUnitOfMeasureTime)
        Me.UltraGroupBox3.Controls.Add(Me.Label53)
        Me.UltraGroupBox3.Controls.Add(Me.Label43)
        Me.UltraGroupBox3.Controls.Add(Me.tbDurationOfFlood)
        Me.UltraGroupBox3.Controls.Add(Me.cbDamage)
        Me.UltraGroupBox3.Controls.Add(Me.Label41)
        Me.UltraGroupBox3.Location = New System.Drawing.Point(3, 599)
        Me.UltraGroupBox3.Name = "UltraGroupBox3"
        Me.UltraGroupBox3.Size = New System.Drawing.Size(390, 299)
        Me.UltraGroupBox3.TabIndex = 37
        Me.UltraGroupBox3.Text = "Damage Information"
        '
        'cbNoPyhsicalDamage
        '
        Me.cbNoPyhsicalDamage.AutoSize = True
        Me.cbNoPyhsicalDamage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbNoPyhsicalDamage.Location = New System.Drawing.Point(182, 91)
        Me.cbNoPyhsicalDamage.Name = "cbNoPyhsicalDamage"
        Me.cbNoPyhsicalDamage.Size = New System.Drawing.Size(15, 14)
        Me.cbNoPyhsicalDamage.TabIndex = 13
        Me.cbNoPyhsicalDamage.UseVisualStyleBackColor = True
        '
        'cbDateOfDamage
        '
        Me.cbDateOfDamage.DateTime = New Date(1753, 1, 1, 0, 0, 0, 0)
        Me.cbDateOfDamage.FormatString = ""
        Me.cbDateOfDamage.Location = New System.Drawing.Point(182, 24)
        Me.cbDateOfDamage.MaskInput = "{LOC}mm/dd/yyyy"
        Me.cbDateOfDamage.Name = "cbDateOfDamage"
        Me.cbDateOfDamage.Size = New System.Drawing.Size(168, 21)
        Me.cbDateOfDamage.TabIndex = 11
        Me.cbDateOfDamage.Value = Nothing
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.Location = New System.Drawing.Point(64, 91)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(112, 13)
        Me.Label89.TabIndex = 54
        Me.Label89.Text = "No Physical Damage: "
        '
        'tbOtherCauseOfDamage
        '
        Me.tbOtherCauseOfDamage.Location = New System.Drawing.Point(15, 243)
        Me.tbOtherCauseOfDamage.Multiline = True
        Me.tbOtherCauseOfDamage.Name = "tbOtherCauseOfDamage"
        Me.tbOtherCauseOfDamage.Size = New System.Drawing.Size(361, 40)
        Me.tbOtherCauseOfDamage.TabIndex = 18
        Me.tbOtherCauseOfDamage.Visible = False
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(12, 190)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(162, 13)
        Me.Label51.TabIndex = 36
        Me.Label51.Text = "Depth of Flood Above First Floor:"
        '
        'lbOtherCauseOfDamage
        '
        Me.lbOtherCauseOfDamage.AutoSize = True
        Me.lbOtherCauseOfDamage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbOtherCauseOfDamage.Location = New System.Drawing.Point(12, 227)
        Me.lbOtherCauseOfDamage.Name = "lbOtherCauseOfDamage"
        Me.lbOtherCauseOfDamage.Size = New System.Drawing.Size(193, 13)
        Me.lbOtherCauseOfDamage.TabIndex = 53
        Me.lbOtherCauseOfDamage.Text = "Cause of Damage (if 'other' is selected) "
        Me.lbOtherCauseOfDamage.Visible = False
        '
        'tbDepthOfFloodAboveFloor
        '
        Me.tbDepthOfFloodAboveFloor.Location = New System.Drawing.Point(182, 187)
        Me.tbDepthOfFloodAboveFloor.Name = "tbDepthOfFloodAboveFloor"
        Me.tbDepthOfFloodAboveFloor.Size = New System.Drawing.Size(168, 20)
        Me.tbDepthOfFloodAboveFloor.TabIndex = 17
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(83, 122)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(91, 13)
        Me.Label40.TabIndex = 22
        Me.Label40.Text = "Duration of flood: "
        '
        'tbDepthOfFlood
        '
        Me.tbDepthOfFlood.Location = New System.Drawing.Point(182, 154)
        Me.tbDepthOfFlood.Name = "tbDepthOfFlood"
        Me.tbDepthOfFlood.Size = New System.Drawing.Size(168, 20)
        Me.tbDepthOfFlood.TabIndex = 16
        '
        'cbUnitOfMeasureTime
        '
        Me.cbUnitOfMeasureTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbUnitOfMeasureTime.FormattingEnabled = True
        Me.cbUnitOfMeasureTime.Items.AddRange(New Object() {"Select One", "Hours", "Days"})
        Me.cbUnitOfMeasureTime.Location = New System.Drawing.Point(247, 119)
        Me.cbUnitOfMeasureTime.Name = "cbUnitOfMeasureTime"
        Me.cbUnitOfMeasureTime.Size = New System.Drawing.Size(103, 21)
        Me.cbUnitOfMeasureTime.TabIndex = 15
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(22, 157)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(152, 13)
        Me.Label53.TabIndex = 51
        Me.Label53.Text = "Depth of Flood Above Ground:"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(48, 28)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(126, 13)
        Me.Label43.TabIndex = 16
        Me.Label43.Text = "Date Damage Occurred: "
        '
        'tbDurationOfFlood
        '
        Me.tbDurationOfFlood.Location = New System.Drawing.Point(182, 119)
        Me.tbDurationOfFlood.Name = "tbDurationOfFlood"
        Me.tbDurationOfFlood.Size = New System.Drawing.Size(42, 20)
        Me.tbDurationOfFlood.TabIndex = 14
        '
        'cbDamage
        '
        Me.cbDamage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDamage.FormattingEnabled = True
        Me.cbDamage.Location = New System.Drawing.Point(182, 59)
        Me.cbDamage.Name = "cbDamage"
        Me.cbDamage.Size = New System.Drawing.Size(168, 21)
        Me.cbDamage.TabIndex = 12
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(76, 62)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(98, 13)
        Me.Label41.TabIndex = 20
        Me.Label41.Text = "Cause of Damage: "
        '
        'UltraGroupBox2
        '
        Me.UltraGroupBox2.Controls.Add(Me.tbResidenceInformation)
        Me.UltraGroupBox2.Controls.Add(Me.cbQuality)
        Me.UltraGroupBox2.Controls.Add(Me.pbHelpQuality)
        Me.UltraGroupBox2.Controls.Add(Me.Label42)
        Me.UltraGroupBox2.Controls.Add(Me.cbDateOfConstruction)
        Me.UltraGroupBox2.Controls.Add(Me.Label48)
        Me.UltraGroupBox2.Controls.Add(Me.Label44)
        Me.UltraGroupBox2.Location = New System.Drawing.Point(3, 394)
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.Size = New System.Drawing.Size(390, 199)
        Me.UltraGroupBox2.TabIndex = 36
        Me.UltraGroupBox2.Text = "Structure Information"
        '
        'tbResidenceInformation
        '
        Me.tbResidenceInformation.Location = New System.Drawing.Point(11, 113)
        Me.tbResidenceInformation.Name = "tbResidenceInformation"
        Me.tbResidenceInformation.Size = New System.Drawing.Size(356, 72)
        Me.tbResidenceInformation.TabIndex = 10
        Me.tbResidenceInformation.Text = ""
        '
        'cbQuality
        '
        Me.cbQuality.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbQuality.FormattingEnabled = True
        Me.cbQuality.Location = New System.Drawing.Point(131, 60)
        Me.cbQuality.Name = "cbQuality"
        Me.cbQuality.Size = New System.Drawing.Size(201, 21)
        Me.cbQuality.TabIndex = 9
        '
        'pbHelpQuality
        '
        Me.pbHelpQuality.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbHelpQuality.Image = CType(resources.GetObject("pbHelpQuality.Image"), System.Drawing.Image)
        Me.pbHelpQuality.Location = New System.Drawing.Point(107, 61)
        Me.pbHelpQuality.Name = "pbHelpQuality"
        Me.pbHelpQuality.Size = New System.Drawing.Size(17, 20)
        Me.pbHelpQuality.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbHelpQuality.TabIndex = 78
        Me.pbHelpQuality.TabStop = False
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(11, 95)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(119, 13)
        Me.Label42.TabIndex = 18
        Me.Label42.Text = "Residence Information: "
        '
        'cbDateOfConstruction
        '
        Me.cbDateOfConstruction.Location = New System.Drawing.Point(131, 27)
        Me.cbDateOfConstruction.Name = "cbDateOfConstruction"
        Me.cbDateOfConstruction.Size = New System.Drawing.Size(100, 20)
        Me.cbDateOfConstruction.TabIndex = 8
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(67, 65)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(45, 13)
        Me.Label48.TabIndex = 26
        Me.Label48.Text = "Quality: "
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(12, 30)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(106, 13)
        Me.Label44.TabIndex = 14
        Me.Label44.Text = "Year of Construction:"
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Controls.Add(Me.pbHelpStories)
        Me.UltraGroupBox1.Controls.Add(Me.pbHelpHVAC)
        Me.UltraGroupBox1.Controls.Add(Me.pbHelpExteriorFinish)
        Me.UltraGroupBox1.Controls.Add(Me.pbHelpRoof)
        Me.UltraGroupBox1.Controls.Add(Me.pbHelpSuperstructure)
        Me.UltraGroupBox1.Controls.Add(Me.pbHelpFoundation)
        Me.UltraGroupBox1.Controls.Add(Me.cbStory)
        Me.UltraGroupBox1.Controls.Add(Me.Label72)
        Me.UltraGroupBox1.Controls.Add(Me.cbExteriorFinish)
        Me.UltraGroupBox1.Controls.Add(Me.Label68)
        Me.UltraGroupBox1.Controls.Add(Me.cbHVAC)
        Me.UltraGroupBox1.Controls.Add(Me.Label139)
        Me.UltraGroupBox1.Controls.Add(Me.Label49)
        Me.UltraGroupBox1.Controls.Add(Me.cbSuperStructure)
        Me.UltraGroupBox1.Controls.Add(Me.cbResidenceType)
        Me.UltraGroupBox1.Controls.Add(Me.Label82)
        Me.UltraGroupBox1.Controls.Add(Me.cbRoofing)
        Me.UltraGroupBox1.Controls.Add(Me.cbFoundation)
        Me.UltraGroupBox1.Controls.Add(Me.Label80)
        Me.UltraGroupBox1.Controls.Add(Me.Label74)
    End Sub

End Class
