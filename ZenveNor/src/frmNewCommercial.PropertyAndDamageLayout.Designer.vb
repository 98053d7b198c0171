Partial Class frmNewCommercial
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewCommercial))
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(30, 146)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(69, 13)
        Me.Label32.TabIndex = 46
        Me.Label32.Text = "Street Name:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(29, 178)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(70, 13)
        Me.Label24.TabIndex = 63
        Me.Label24.Text = "Street Suffix :"
        '
        'tbOwnerAddressLine1
        '
        Me.tbOwnerAddressLine1.Location = New System.Drawing.Point(105, 114)
        Me.tbOwnerAddressLine1.Name = "tbOwnerAddressLine1"
        Me.tbOwnerAddressLine1.Size = New System.Drawing.Size(133, 20)
        Me.tbOwnerAddressLine1.TabIndex = 24
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(55, 379)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(44, 13)
        Me.Label37.TabIndex = 56
        Me.Label37.Text = "Care of:"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(21, 117)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(78, 13)
        Me.Label33.TabIndex = 44
        Me.Label33.Text = "Street Number:"
        '
        'tbCareOf
        '
        Me.tbCareOf.Location = New System.Drawing.Point(105, 376)
        Me.tbCareOf.Name = "tbCareOf"
        Me.tbCareOf.Size = New System.Drawing.Size(229, 20)
        Me.tbCareOf.TabIndex = 32
        '
        'tbOwnerZip
        '
        Me.tbOwnerZip.Location = New System.Drawing.Point(105, 308)
        Me.tbOwnerZip.Name = "tbOwnerZip"
        Me.tbOwnerZip.Size = New System.Drawing.Size(133, 20)
        Me.tbOwnerZip.TabIndex = 30
        '
        'cbOwnerCounty
        '
        Me.cbOwnerCounty.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbOwnerCounty.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbOwnerCounty.FormattingEnabled = True
        Me.cbOwnerCounty.Location = New System.Drawing.Point(104, 273)
        Me.cbOwnerCounty.Name = "cbOwnerCounty"
        Me.cbOwnerCounty.Size = New System.Drawing.Size(229, 21)
        Me.cbOwnerCounty.TabIndex = 29
        '
        'tbOwnerFirstName
        '
        Me.tbOwnerFirstName.Location = New System.Drawing.Point(105, 53)
        Me.tbOwnerFirstName.Name = "tbOwnerFirstName"
        Me.tbOwnerFirstName.Size = New System.Drawing.Size(229, 20)
        Me.tbOwnerFirstName.TabIndex = 22
        '
        'tbOwnerLastName
        '
        Me.tbOwnerLastName.Location = New System.Drawing.Point(105, 84)
        Me.tbOwnerLastName.Name = "tbOwnerLastName"
        Me.tbOwnerLastName.Size = New System.Drawing.Size(229, 20)
        Me.tbOwnerLastName.TabIndex = 23
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(71, 311)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(25, 13)
        Me.Label30.TabIndex = 50
        Me.Label30.Text = "Zip:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(56, 276)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(43, 13)
        Me.Label28.TabIndex = 54
        Me.Label28.Text = "County:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(58, 344)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(41, 13)
        Me.Label29.TabIndex = 52
        Me.Label29.Text = "Phone:"
        '
        'cbOwnerState
        '
        Me.cbOwnerState.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbOwnerState.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbOwnerState.FormattingEnabled = True
        Me.cbOwnerState.Location = New System.Drawing.Point(105, 240)
        Me.cbOwnerState.Name = "cbOwnerState"
        Me.cbOwnerState.Size = New System.Drawing.Size(189, 21)
        Me.cbOwnerState.TabIndex = 28
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(38, 87)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(61, 13)
        Me.Label34.TabIndex = 42
        Me.Label34.Text = "Last Name:"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(39, 56)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(60, 13)
        Me.Label35.TabIndex = 40
        Me.Label35.Text = "First Name:"
        '
        'UltraGroupBox2
        '
        Me.UltraGroupBox2.Controls.Add(Me.Label10)
        Me.UltraGroupBox2.Controls.Add(Me.tbSubdivision)
        Me.UltraGroupBox2.Controls.Add(Me.Label13)
        Me.UltraGroupBox2.Controls.Add(Me.Label11)
        Me.UltraGroupBox2.Controls.Add(Me.tbFloorElevation)
        Me.UltraGroupBox2.Controls.Add(Me.tbParcelNumber)
        Me.UltraGroupBox2.Controls.Add(Me.tbDatum)
        Me.UltraGroupBox2.Controls.Add(Me.tbLotNumber)
        Me.UltraGroupBox2.Controls.Add(Me.Label12)
        Me.UltraGroupBox2.Controls.Add(Me.Label14)
        Me.UltraGroupBox2.Location = New System.Drawing.Point(7, 66)
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.Size = New System.Drawing.Size(342, 163)
        Me.UltraGroupBox2.TabIndex = 81
        Me.UltraGroupBox2.Text = "Subdivision"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(63, 27)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Subdivision:"
        '
        'tbSubdivision
        '
        Me.tbSubdivision.Location = New System.Drawing.Point(131, 24)
        Me.tbSubdivision.Name = "tbSubdivision"
        Me.tbSubdivision.Size = New System.Drawing.Size(196, 20)
        Me.tbSubdivision.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(18, 108)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(109, 13)
        Me.Label13.TabIndex = 10
        Me.Label13.Text = "Elev. of Lowest Floor:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(47, 53)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 13)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Parcel Number:"
        '
        'tbFloorElevation
        '
        Me.tbFloorElevation.Location = New System.Drawing.Point(131, 102)
        Me.tbFloorElevation.Name = "tbFloorElevation"
        Me.tbFloorElevation.Size = New System.Drawing.Size(196, 20)
        Me.tbFloorElevation.TabIndex = 4
        '
        'tbParcelNumber
        '
        Me.tbParcelNumber.Location = New System.Drawing.Point(131, 50)
        Me.tbParcelNumber.Name = "tbParcelNumber"
        Me.tbParcelNumber.Size = New System.Drawing.Size(196, 20)
        Me.tbParcelNumber.TabIndex = 2
        '
        'tbDatum
        '
        Me.tbDatum.Location = New System.Drawing.Point(131, 128)
        Me.tbDatum.Name = "tbDatum"
        Me.tbDatum.Size = New System.Drawing.Size(196, 20)
        Me.tbDatum.TabIndex = 5
        '
        'tbLotNumber
        '
        Me.tbLotNumber.Location = New System.Drawing.Point(131, 76)
        Me.tbLotNumber.Name = "tbLotNumber"
        Me.tbLotNumber.Size = New System.Drawing.Size(196, 20)
        Me.tbLotNumber.TabIndex = 3
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(62, 79)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(65, 13)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "Lot Number:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(86, 131)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 13)
        Me.Label14.TabIndex = 12
        Me.Label14.Text = "Datum:"
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Controls.Add(Me.tbCommunityNameID)
        Me.UltraGroupBox1.Controls.Add(Me.Label19)
        Me.UltraGroupBox1.Controls.Add(Me.tbCommunityName)
        Me.UltraGroupBox1.Controls.Add(Me.Label16)
        Me.UltraGroupBox1.Controls.Add(Me.tbLatitude)
        Me.UltraGroupBox1.Controls.Add(Me.Label17)
        Me.UltraGroupBox1.Controls.Add(Me.tbLongitude)
        Me.UltraGroupBox1.Controls.Add(Me.Label18)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(352, 66)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(351, 163)
        Me.UltraGroupBox1.TabIndex = 82
        Me.UltraGroupBox1.Text = "Community"
        '
        'tbCommunityNameID
        '
        Me.tbCommunityNameID.Location = New System.Drawing.Point(138, 25)
        Me.tbCommunityNameID.Name = "tbCommunityNameID"
        Me.tbCommunityNameID.Size = New System.Drawing.Size(196, 20)
        Me.tbCommunityNameID.TabIndex = 6
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(26, 28)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(102, 13)
        Me.Label19.TabIndex = 14
        Me.Label19.Text = "NFIP Community ID:"
        '
        'tbCommunityName
        '
        Me.tbCommunityName.Location = New System.Drawing.Point(138, 59)
        Me.tbCommunityName.Name = "tbCommunityName"
        Me.tbCommunityName.Size = New System.Drawing.Size(196, 20)
        Me.tbCommunityName.TabIndex = 7
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(71, 130)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(57, 13)
        Me.Label16.TabIndex = 20
        Me.Label16.Text = "Longitude:"
        '
        'tbLatitude
        '
        Me.tbLatitude.Location = New System.Drawing.Point(138, 94)
        Me.tbLatitude.Name = "tbLatitude"
        Me.tbLatitude.Size = New System.Drawing.Size(196, 20)
        Me.tbLatitude.TabIndex = 8
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(79, 98)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(48, 13)
        Me.Label17.TabIndex = 18
        Me.Label17.Text = "Latitude:"
        '
        'tbLongitude
        '
        Me.tbLongitude.Location = New System.Drawing.Point(138, 127)
        Me.tbLongitude.Name = "tbLongitude"
        Me.tbLongitude.Size = New System.Drawing.Size(196, 20)
        Me.tbLongitude.TabIndex = 9
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(8, 62)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(119, 13)
        Me.Label18.TabIndex = 16
        Me.Label18.Text = "NFIP Community Name:"
        '
        'UltraPanel1
        '
        '
        'UltraPanel1.ClientArea
        '
        Me.UltraPanel1.ClientArea.Controls.Add(Me.UltraLabel2)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.UltraLabel1)
        Me.UltraPanel1.Location = New System.Drawing.Point(4, 3)
        Me.UltraPanel1.Name = "UltraPanel1"
        Me.UltraPanel1.Size = New System.Drawing.Size(699, 57)
        Me.UltraPanel1.TabIndex = 0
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
        Me.UltraLabel1.Size = New System.Drawing.Size(521, 20)
        Me.UltraLabel1.TabIndex = 78
        Me.UltraLabel1.Text = "Depending on your display resolution, you may need to scroll down to access all " & _
            "data fields on this tab."
        '
        'tabDamage
        '
        Me.tabDamage.Controls.Add(Me.UltraGroupBox10)
        Me.tabDamage.Controls.Add(Me.UltraGroupBox9)
        Me.tabDamage.Controls.Add(Me.UltraGroupBox8)
        Me.tabDamage.Controls.Add(Me.UltraGroupBox7)
        Me.tabDamage.Controls.Add(Me.UltraGroupBox5)
        Me.tabDamage.Controls.Add(Me.Panel2)
        Me.tabDamage.Location = New System.Drawing.Point(4, 22)
        Me.tabDamage.Name = "tabDamage"
        Me.tabDamage.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDamage.Size = New System.Drawing.Size(709, 911)
        Me.tabDamage.TabIndex = 1
        Me.tabDamage.Text = "Structure/Damage/NFIP Info"
        Me.tabDamage.UseVisualStyleBackColor = True
        '
        'UltraGroupBox10
        '
        Me.UltraGroupBox10.Controls.Add(Me.cbDateOfFirmPanel)
        Me.UltraGroupBox10.Controls.Add(Me.Label59)
        Me.UltraGroupBox10.Controls.Add(Me.cbSuffix)
        Me.UltraGroupBox10.Controls.Add(Me.Label56)
        Me.UltraGroupBox10.Controls.Add(Me.cbFirmZone)
        Me.UltraGroupBox10.Controls.Add(Me.Label54)
        Me.UltraGroupBox10.Controls.Add(Me.tbFirmPanelNumber)
        Me.UltraGroupBox10.Controls.Add(Me.tbBFE)
        Me.UltraGroupBox10.Controls.Add(Me.lbFirmPanelNumber)
        Me.UltraGroupBox10.Controls.Add(Me.Label55)
        Me.UltraGroupBox10.Controls.Add(Me.Label57)
        Me.UltraGroupBox10.Controls.Add(Me.tbCommunityNFIPID)
        Me.UltraGroupBox10.Controls.Add(Me.Label58)
        Me.UltraGroupBox10.Controls.Add(Me.cbFloodWay)
        Me.UltraGroupBox10.Location = New System.Drawing.Point(399, 203)
        Me.UltraGroupBox10.Name = "UltraGroupBox10"
        Me.UltraGroupBox10.Size = New System.Drawing.Size(301, 262)
        Me.UltraGroupBox10.TabIndex = 82
        Me.UltraGroupBox10.Text = "NFIP Information"
        '
        'cbDateOfFirmPanel
        '
        Me.cbDateOfFirmPanel.DateTime = New Date(1753, 1, 1, 0, 0, 0, 0)
        Me.cbDateOfFirmPanel.Location = New System.Drawing.Point(127, 117)
        Me.cbDateOfFirmPanel.MaskInput = "{LOC}mm/dd/yyyy"
        Me.cbDateOfFirmPanel.Name = "cbDateOfFirmPanel"
        Me.cbDateOfFirmPanel.Size = New System.Drawing.Size(144, 21)
        Me.cbDateOfFirmPanel.TabIndex = 22
        Me.cbDateOfFirmPanel.Value = Nothing
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(11, 28)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(105, 13)
        Me.Label59.TabIndex = 39
        Me.Label59.Text = "NFIP Community ID :"
        '
        'cbSuffix
        '
        Me.cbSuffix.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbSuffix.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbSuffix.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSuffix.FormattingEnabled = True
        Me.cbSuffix.Items.AddRange(New Object() {"None", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"})
        Me.cbSuffix.Location = New System.Drawing.Point(127, 86)
        Me.cbSuffix.Name = "cbSuffix"
        Me.cbSuffix.Size = New System.Drawing.Size(144, 21)
        Me.cbSuffix.TabIndex = 21
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(52, 157)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(64, 13)
        Me.Label56.TabIndex = 45
        Me.Label56.Text = "FIRM Zone:"
        '
        'cbFirmZone
        '
        Me.cbFirmZone.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFirmZone.FormattingEnabled = True
        Me.cbFirmZone.Location = New System.Drawing.Point(127, 149)
        Me.cbFirmZone.Name = "cbFirmZone"
        Me.cbFirmZone.Size = New System.Drawing.Size(121, 21)
        Me.cbFirmZone.TabIndex = 23
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(7, 221)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(109, 13)
        Me.Label54.TabIndex = 49
        Me.Label54.Text = "Regulatory Floodway:"
        '
        'tbFirmPanelNumber
        '
        Me.tbFirmPanelNumber.Location = New System.Drawing.Point(127, 54)
        Me.tbFirmPanelNumber.Name = "tbFirmPanelNumber"
        Me.tbFirmPanelNumber.Size = New System.Drawing.Size(149, 20)
        Me.tbFirmPanelNumber.TabIndex = 20
        '
        'tbBFE
        '
        Me.tbBFE.Location = New System.Drawing.Point(127, 186)
        Me.tbBFE.Name = "tbBFE"
        Me.tbBFE.Size = New System.Drawing.Size(159, 20)
        Me.tbBFE.TabIndex = 24
        '
        'lbFirmPanelNumber
        '
        Me.lbFirmPanelNumber.AutoSize = True
        Me.lbFirmPanelNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFirmPanelNumber.Location = New System.Drawing.Point(8, 57)
        Me.lbFirmPanelNumber.Name = "lbFirmPanelNumber"
        Me.lbFirmPanelNumber.Size = New System.Drawing.Size(106, 13)
        Me.lbFirmPanelNumber.TabIndex = 60
        Me.lbFirmPanelNumber.Text = "FIRM Panel Number:"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(4, 189)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(110, 13)
        Me.Label55.TabIndex = 47
        Me.Label55.Text = "Base Flood Elevation:"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(12, 121)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(104, 13)
        Me.Label57.TabIndex = 43
        Me.Label57.Text = "Date of FIRM Panel:"
        '
        'tbCommunityNFIPID
        '
        Me.tbCommunityNFIPID.Location = New System.Drawing.Point(127, 25)
        Me.tbCommunityNFIPID.Name = "tbCommunityNFIPID"
        Me.tbCommunityNFIPID.ReadOnly = True
        Me.tbCommunityNFIPID.Size = New System.Drawing.Size(149, 20)
        Me.tbCommunityNFIPID.TabIndex = 19
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(80, 89)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(36, 13)
        Me.Label58.TabIndex = 41
        Me.Label58.Text = "Suffix:"
        '
        'cbFloodWay
        '
        Me.cbFloodWay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFloodWay.FormattingEnabled = True
        Me.cbFloodWay.Location = New System.Drawing.Point(127, 218)
        Me.cbFloodWay.Name = "cbFloodWay"
        Me.cbFloodWay.Size = New System.Drawing.Size(145, 21)
        Me.cbFloodWay.TabIndex = 25
        '
        'UltraGroupBox9
        '
        Me.UltraGroupBox9.Controls.Add(Me.rtbCommunityUse)
        Me.UltraGroupBox9.Controls.Add(Me.Label60)
        Me.UltraGroupBox9.Location = New System.Drawing.Point(396, 471)
        Me.UltraGroupBox9.Name = "UltraGroupBox9"
        Me.UltraGroupBox9.Size = New System.Drawing.Size(304, 434)
        Me.UltraGroupBox9.TabIndex = 83
        Me.UltraGroupBox9.Text = "Community Information"
        '
        'rtbCommunityUse
        '
        Me.rtbCommunityUse.Location = New System.Drawing.Point(13, 42)
        Me.rtbCommunityUse.Name = "rtbCommunityUse"
        Me.rtbCommunityUse.Size = New System.Drawing.Size(284, 375)
        Me.rtbCommunityUse.TabIndex = 26
        Me.rtbCommunityUse.Text = ""
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(9, 26)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(209, 13)
        Me.Label60.TabIndex = 53
        Me.Label60.Text = "Space for Community Specific Information: "
        '
        'UltraGroupBox8
        '
        Me.UltraGroupBox8.Controls.Add(Me.cbNoPyhsicalDamage)
        Me.UltraGroupBox8.Controls.Add(Me.Label43)
        Me.UltraGroupBox8.Controls.Add(Me.Label74)
        Me.UltraGroupBox8.Controls.Add(Me.tbOtherCauseOfDamage)
        Me.UltraGroupBox8.Controls.Add(Me.Label51)
        Me.UltraGroupBox8.Controls.Add(Me.lbOtherCauseOfDamage)
        Me.UltraGroupBox8.Controls.Add(Me.tbDepthOfFloodAboveFloor)
        Me.UltraGroupBox8.Controls.Add(Me.cbDateOfDamage)
        Me.UltraGroupBox8.Controls.Add(Me.Label40)
        Me.UltraGroupBox8.Controls.Add(Me.tbDepthOfFlood)
        Me.UltraGroupBox8.Controls.Add(Me.cbUnitOfMeasureTime)
        Me.UltraGroupBox8.Controls.Add(Me.Label53)
        Me.UltraGroupBox8.Controls.Add(Me.tbDurationOfFlood)
        Me.UltraGroupBox8.Controls.Add(Me.cbDamage)
        Me.UltraGroupBox8.Controls.Add(Me.Label41)
        Me.UltraGroupBox8.Location = New System.Drawing.Point(7, 471)
        Me.UltraGroupBox8.Name = "UltraGroupBox8"
        Me.UltraGroupBox8.Size = New System.Drawing.Size(381, 434)
        Me.UltraGroupBox8.TabIndex = 80
        Me.UltraGroupBox8.Text = "Damage Information"
        '
        'cbNoPyhsicalDamage
        '
        Me.cbNoPyhsicalDamage.AutoSize = True
        Me.cbNoPyhsicalDamage.Location = New System.Drawing.Point(186, 99)
        Me.cbNoPyhsicalDamage.Name = "cbNoPyhsicalDamage"
        Me.cbNoPyhsicalDamage.Size = New System.Drawing.Size(15, 14)
        Me.cbNoPyhsicalDamage.TabIndex = 10
        Me.cbNoPyhsicalDamage.UseVisualStyleBackColor = True
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(53, 35)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(126, 13)
        Me.Label43.TabIndex = 16
        Me.Label43.Text = "Date Damage Occurred: "
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.Location = New System.Drawing.Point(67, 99)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(112, 13)
        Me.Label74.TabIndex = 55
        Me.Label74.Text = "No Physical Damage: "
        '
        'tbOtherCauseOfDamage
        '
        Me.tbOtherCauseOfDamage.Location = New System.Drawing.Point(15, 259)
        Me.tbOtherCauseOfDamage.Multiline = True
        Me.tbOtherCauseOfDamage.Name = "tbOtherCauseOfDamage"
        Me.tbOtherCauseOfDamage.Size = New System.Drawing.Size(338, 158)
        Me.tbOtherCauseOfDamage.TabIndex = 15
        Me.tbOtherCauseOfDamage.Visible = False
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(17, 202)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(162, 13)
        Me.Label51.TabIndex = 36
        Me.Label51.Text = "Depth of Flood Above First Floor:"
        '
        'lbOtherCauseOfDamage
        '
        Me.lbOtherCauseOfDamage.AutoSize = True
        Me.lbOtherCauseOfDamage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbOtherCauseOfDamage.Location = New System.Drawing.Point(12, 243)
        Me.lbOtherCauseOfDamage.Name = "lbOtherCauseOfDamage"
        Me.lbOtherCauseOfDamage.Size = New System.Drawing.Size(193, 13)
        Me.lbOtherCauseOfDamage.TabIndex = 53
        Me.lbOtherCauseOfDamage.Text = "Cause of Damage (if 'other' is selected) "
        Me.lbOtherCauseOfDamage.Visible = False
        '
        'tbDepthOfFloodAboveFloor
        '
        Me.tbDepthOfFloodAboveFloor.Location = New System.Drawing.Point(185, 199)
        Me.tbDepthOfFloodAboveFloor.Name = "tbDepthOfFloodAboveFloor"
        Me.tbDepthOfFloodAboveFloor.Size = New System.Drawing.Size(168, 20)
        Me.tbDepthOfFloodAboveFloor.TabIndex = 14
        '
        'cbDateOfDamage
        '
        Me.cbDateOfDamage.DateTime = New Date(1753, 1, 1, 0, 0, 0, 0)
        Me.cbDateOfDamage.FormatString = ""
        Me.cbDateOfDamage.Location = New System.Drawing.Point(185, 31)
        Me.cbDateOfDamage.MaskInput = "{LOC}mm/dd/yyyy"
        Me.cbDateOfDamage.Name = "cbDateOfDamage"
        Me.cbDateOfDamage.Size = New System.Drawing.Size(168, 21)
        Me.cbDateOfDamage.TabIndex = 8
        Me.cbDateOfDamage.Value = Nothing
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(88, 128)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(91, 13)
        Me.Label40.TabIndex = 22
        Me.Label40.Text = "Duration of flood: "
        '
        'tbDepthOfFlood
        '
        Me.tbDepthOfFlood.Location = New System.Drawing.Point(185, 163)
        Me.tbDepthOfFlood.Name = "tbDepthOfFlood"
        Me.tbDepthOfFlood.Size = New System.Drawing.Size(168, 20)
        Me.tbDepthOfFlood.TabIndex = 13
        '
        'cbUnitOfMeasureTime
        '
        Me.cbUnitOfMeasureTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbUnitOfMeasureTime.FormattingEnabled = True
        Me.cbUnitOfMeasureTime.Items.AddRange(New Object() {"Select One", "Hours", "Days"})
        Me.cbUnitOfMeasureTime.Location = New System.Drawing.Point(250, 125)
        Me.cbUnitOfMeasureTime.Name = "cbUnitOfMeasureTime"
        Me.cbUnitOfMeasureTime.Size = New System.Drawing.Size(103, 21)
        Me.cbUnitOfMeasureTime.TabIndex = 12
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(27, 166)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(152, 13)
        Me.Label53.TabIndex = 51
        Me.Label53.Text = "Depth of Flood Above Ground:"
        '
        'tbDurationOfFlood
        '
        Me.tbDurationOfFlood.Location = New System.Drawing.Point(185, 125)
        Me.tbDurationOfFlood.Name = "tbDurationOfFlood"
        Me.tbDurationOfFlood.Size = New System.Drawing.Size(42, 20)
        Me.tbDurationOfFlood.TabIndex = 11
        '
        'cbDamage
        '
        Me.cbDamage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDamage.FormattingEnabled = True
        Me.cbDamage.Location = New System.Drawing.Point(185, 66)
        Me.cbDamage.Name = "cbDamage"
        Me.cbDamage.Size = New System.Drawing.Size(168, 21)
        Me.cbDamage.TabIndex = 9
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(81, 69)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(98, 13)
        Me.Label41.TabIndex = 20
        Me.Label41.Text = "Cause of Damage: "
        '
        'UltraGroupBox7
        '
        Me.UltraGroupBox7.Controls.Add(Me.tbResidenceInformation)
        Me.UltraGroupBox7.Controls.Add(Me.Label118)
        Me.UltraGroupBox7.Controls.Add(Me.pbHelpQuality)
        Me.UltraGroupBox7.Controls.Add(Me.Label127)
        Me.UltraGroupBox7.Controls.Add(Me.pbHelpConveyance)
        Me.UltraGroupBox7.Controls.Add(Me.Label126)
        Me.UltraGroupBox7.Controls.Add(Me.pbHelpSprinkler)
        Me.UltraGroupBox7.Controls.Add(Me.Label120)
        Me.UltraGroupBox7.Controls.Add(Me.pbHelpUse)
        Me.UltraGroupBox7.Controls.Add(Me.cbStories)
        Me.UltraGroupBox7.Controls.Add(Me.pbHelpStories)
        Me.UltraGroupBox7.Controls.Add(Me.cbUse)
        Me.UltraGroupBox7.Controls.Add(Me.cbDateOfConstruction)
        Me.UltraGroupBox7.Controls.Add(Me.cbQuality)
        Me.UltraGroupBox7.Controls.Add(Me.cbConveyance)
        Me.UltraGroupBox7.Controls.Add(Me.Label119)
        Me.UltraGroupBox7.Controls.Add(Me.cbSprinkler)
        Me.UltraGroupBox7.Controls.Add(Me.Label110)
        Me.UltraGroupBox7.Controls.Add(Me.Label109)
        Me.UltraGroupBox7.Location = New System.Drawing.Point(6, 63)
        Me.UltraGroupBox7.Name = "UltraGroupBox7"
        Me.UltraGroupBox7.Size = New System.Drawing.Size(387, 402)
        Me.UltraGroupBox7.TabIndex = 79
        Me.UltraGroupBox7.Text = "Structure Information"
        '
        'tbResidenceInformation
        '
        Me.tbResidenceInformation.Location = New System.Drawing.Point(10, 284)
        Me.tbResidenceInformation.Name = "tbResidenceInformation"
        Me.tbResidenceInformation.Size = New System.Drawing.Size(359, 101)
        Me.tbResidenceInformation.TabIndex = 7
        Me.tbResidenceInformation.Text = ""
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label118.Location = New System.Drawing.Point(13, 25)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(106, 13)
        Me.Label118.TabIndex = 14
        Me.Label118.Text = "Year of Construction:"
        '
        'pbHelpQuality
        '
        Me.pbHelpQuality.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbHelpQuality.Image = CType(resources.GetObject("pbHelpQuality.Image"), System.Drawing.Image)
        Me.pbHelpQuality.Location = New System.Drawing.Point(125, 227)
        Me.pbHelpQuality.Name = "pbHelpQuality"
        Me.pbHelpQuality.Size = New System.Drawing.Size(17, 20)
        Me.pbHelpQuality.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbHelpQuality.TabIndex = 82
        Me.pbHelpQuality.TabStop = False
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label127.Location = New System.Drawing.Point(11, 268)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(111, 13)
        Me.Label127.TabIndex = 18
        Me.Label127.Text = "Structure Information: "
        '
        'pbHelpConveyance
        '
        Me.pbHelpConveyance.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbHelpConveyance.Image = CType(resources.GetObject("pbHelpConveyance.Image"), System.Drawing.Image)
        Me.pbHelpConveyance.Location = New System.Drawing.Point(125, 187)
        Me.pbHelpConveyance.Name = "pbHelpConveyance"
        Me.pbHelpConveyance.Size = New System.Drawing.Size(17, 20)
        Me.pbHelpConveyance.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbHelpConveyance.TabIndex = 81
        Me.pbHelpConveyance.TabStop = False
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label126.Location = New System.Drawing.Point(74, 230)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(45, 13)
        Me.Label126.TabIndex = 26
        Me.Label126.Text = "Quality: "
        '
        'pbHelpSprinkler
        '
        Me.pbHelpSprinkler.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbHelpSprinkler.Image = CType(resources.GetObject("pbHelpSprinkler.Image"), System.Drawing.Image)
        Me.pbHelpSprinkler.Location = New System.Drawing.Point(125, 146)
        Me.pbHelpSprinkler.Name = "pbHelpSprinkler"
        Me.pbHelpSprinkler.Size = New System.Drawing.Size(17, 20)
        Me.pbHelpSprinkler.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbHelpSprinkler.TabIndex = 80
        Me.pbHelpSprinkler.TabStop = False
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label120.Location = New System.Drawing.Point(41, 107)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(78, 13)
        Me.Label120.TabIndex = 28
        Me.Label120.Text = "Structure Use :"
        '
        'pbHelpUse
        '
        Me.pbHelpUse.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbHelpUse.Image = CType(resources.GetObject("pbHelpUse.Image"), System.Drawing.Image)
        Me.pbHelpUse.Location = New System.Drawing.Point(125, 103)
        Me.pbHelpUse.Name = "pbHelpUse"
        Me.pbHelpUse.Size = New System.Drawing.Size(17, 20)
        Me.pbHelpUse.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbHelpUse.TabIndex = 79
        Me.pbHelpUse.TabStop = False
        '
        'cbStories
        '
        Me.cbStories.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbStories.FormattingEnabled = True
        Me.cbStories.Location = New System.Drawing.Point(148, 63)
        Me.cbStories.Name = "cbStories"
        Me.cbStories.Size = New System.Drawing.Size(90, 21)
        Me.cbStories.TabIndex = 2
        '
        'pbHelpStories
        '
        Me.pbHelpStories.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbHelpStories.Image = CType(resources.GetObject("pbHelpStories.Image"), System.Drawing.Image)
        Me.pbHelpStories.Location = New System.Drawing.Point(125, 64)
        Me.pbHelpStories.Name = "pbHelpStories"
        Me.pbHelpStories.Size = New System.Drawing.Size(17, 20)
        Me.pbHelpStories.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbHelpStories.TabIndex = 78
        Me.pbHelpStories.TabStop = False
        '
        'cbUse
        '
        Me.cbUse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbUse.FormattingEnabled = True
        Me.cbUse.Location = New System.Drawing.Point(148, 104)
        Me.cbUse.Name = "cbUse"
        Me.cbUse.Size = New System.Drawing.Size(206, 21)
        Me.cbUse.TabIndex = 3
        '
        'cbDateOfConstruction
        '
        Me.cbDateOfConstruction.Location = New System.Drawing.Point(148, 22)
        Me.cbDateOfConstruction.Name = "cbDateOfConstruction"
        Me.cbDateOfConstruction.Size = New System.Drawing.Size(90, 20)
        Me.cbDateOfConstruction.TabIndex = 1
        '
        'cbQuality
        '
        Me.cbQuality.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbQuality.FormattingEnabled = True
        Me.cbQuality.Location = New System.Drawing.Point(148, 227)
        Me.cbQuality.Name = "cbQuality"
        Me.cbQuality.Size = New System.Drawing.Size(201, 21)
        Me.cbQuality.TabIndex = 6
        '
        'cbConveyance
        '
        Me.cbConveyance.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbConveyance.FormattingEnabled = True
        Me.cbConveyance.Location = New System.Drawing.Point(148, 186)
        Me.cbConveyance.Name = "cbConveyance"
        Me.cbConveyance.Size = New System.Drawing.Size(201, 21)
        Me.cbConveyance.TabIndex = 5
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label119.Location = New System.Drawing.Point(22, 66)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(97, 13)
        Me.Label119.TabIndex = 24
        Me.Label119.Text = "Number of Stories :"
        '
        'cbSprinkler
        '
        Me.cbSprinkler.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSprinkler.FormattingEnabled = True
        Me.cbSprinkler.Location = New System.Drawing.Point(148, 145)
        Me.cbSprinkler.Name = "cbSprinkler"
        Me.cbSprinkler.Size = New System.Drawing.Size(201, 21)
        Me.cbSprinkler.TabIndex = 4
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label110.Location = New System.Drawing.Point(34, 148)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(88, 13)
        Me.Label110.TabIndex = 37
        Me.Label110.Text = "Sprinkler System:"
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label109.Location = New System.Drawing.Point(49, 189)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(73, 13)
        Me.Label109.TabIndex = 38
        Me.Label109.Text = "Conveyance: "
        '
        'UltraGroupBox5
        '
        Me.UltraGroupBox5.Controls.Add(Me.tbInspectorPhoneNumber)
        Me.UltraGroupBox5.Controls.Add(Me.Label46)
        Me.UltraGroupBox5.Controls.Add(Me.cbDateOfInspection)
        Me.UltraGroupBox5.Controls.Add(Me.Label50)
        Me.UltraGroupBox5.Controls.Add(Me.tbInspectorName)
        Me.UltraGroupBox5.Controls.Add(Me.Label45)
        Me.UltraGroupBox5.Location = New System.Drawing.Point(399, 63)
        Me.UltraGroupBox5.Name = "UltraGroupBox5"
        Me.UltraGroupBox5.Size = New System.Drawing.Size(304, 137)
        Me.UltraGroupBox5.TabIndex = 81
        Me.UltraGroupBox5.Text = "Inspector Information"
        '
        'tbInspectorPhoneNumber
        '
        Me.tbInspectorPhoneNumber.Location = New System.Drawing.Point(120, 62)
        Me.tbInspectorPhoneNumber.Mask = "(999) 000-0000"
        Me.tbInspectorPhoneNumber.Name = "tbInspectorPhoneNumber"
        Me.tbInspectorPhoneNumber.Size = New System.Drawing.Size(112, 20)
        Me.tbInspectorPhoneNumber.TabIndex = 17
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(19, 28)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(95, 13)
        Me.Label46.TabIndex = 30
        Me.Label46.Text = "Inspector's Name: "
        '
        'cbDateOfInspection
        '
        Me.cbDateOfInspection.DateTime = New Date(1753, 1, 1, 0, 0, 0, 0)
        Me.cbDateOfInspection.Location = New System.Drawing.Point(120, 102)
        Me.cbDateOfInspection.MaskInput = "{LOC}mm/dd/yyyy"
        Me.cbDateOfInspection.Name = "cbDateOfInspection"
        Me.cbDateOfInspection.Size = New System.Drawing.Size(112, 21)
        Me.cbDateOfInspection.TabIndex = 18
        Me.cbDateOfInspection.Value = Nothing
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(14, 107)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(100, 13)
        Me.Label50.TabIndex = 34
        Me.Label50.Text = "Date of Inspection: "
    End Sub

End Class
