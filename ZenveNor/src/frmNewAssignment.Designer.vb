<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewAssignment
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewAssignment))
        Me.cbStructureType = New System.Windows.Forms.ComboBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.tbLocalAssignmentID = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.tbLatitude = New System.Windows.Forms.TextBox
        Me.tbLongitude = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.tbYearOfConstruction = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.cbState = New System.Windows.Forms.ComboBox
        Me.cbCounty = New System.Windows.Forms.ComboBox
        Me.cbStreetSuffix = New System.Windows.Forms.ComboBox
        Me.tbLotNumber = New System.Windows.Forms.TextBox
        Me.tbParcelNumber = New System.Windows.Forms.TextBox
        Me.tbZipCode = New System.Windows.Forms.TextBox
        Me.tbCity = New System.Windows.Forms.TextBox
        Me.tbAddressLine2 = New System.Windows.Forms.TextBox
        Me.tbAddressLine1 = New System.Windows.Forms.TextBox
        Me.tbLastName = New System.Windows.Forms.TextBox
        Me.tbFirstName = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cbDateOfFirmPanelNon = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.cbRegFloodway = New System.Windows.Forms.ComboBox
        Me.cbFirmZone = New System.Windows.Forms.ComboBox
        Me.cbSuffix = New System.Windows.Forms.ComboBox
        Me.tbBFE = New System.Windows.Forms.TextBox
        Me.tbFirmPanelNumber = New System.Windows.Forms.TextBox
        Me.tbCommunityID = New System.Windows.Forms.TextBox
        Me.tbCommunityName = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.gbCF3 = New System.Windows.Forms.GroupBox
        Me.btCF3Remove = New Infragistics.Win.Misc.UltraButton
        Me.tbCustomField3 = New System.Windows.Forms.TextBox
        Me.lbCustomField3 = New System.Windows.Forms.Label
        Me.gbCF2 = New System.Windows.Forms.GroupBox
        Me.btCF2Remove = New Infragistics.Win.Misc.UltraButton
        Me.tbCustomField2 = New System.Windows.Forms.TextBox
        Me.lbCustomField2 = New System.Windows.Forms.Label
        Me.gbCF1 = New System.Windows.Forms.GroupBox
        Me.btCF1Remove = New Infragistics.Win.Misc.UltraButton
        Me.tbCustomField1 = New System.Windows.Forms.TextBox
        Me.lbCustomField1 = New System.Windows.Forms.Label
        Me.cbInspectors = New System.Windows.Forms.ComboBox
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox
        Me.UltraGroupBox3 = New Infragistics.Win.Misc.UltraGroupBox
        Me.UltraGroupBox4 = New Infragistics.Win.Misc.UltraGroupBox
        Me.btSave = New Infragistics.Win.Misc.UltraButton
        Me.btAssign = New Infragistics.Win.Misc.UltraButton
        CType(Me.cbDateOfFirmPanelNon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbCF3.SuspendLayout()
        Me.gbCF2.SuspendLayout()
        Me.gbCF1.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox3.SuspendLayout()
        CType(Me.UltraGroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'cbStructureType
        '
        Me.cbStructureType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbStructureType.FormattingEnabled = True
        Me.cbStructureType.Items.AddRange(New Object() {"Must Select One...", "Residential", "Non Residential"})
        Me.cbStructureType.Location = New System.Drawing.Point(484, 233)
        Me.cbStructureType.Name = "cbStructureType"
        Me.cbStructureType.Size = New System.Drawing.Size(189, 21)
        Me.cbStructureType.TabIndex = 16
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(394, 236)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(77, 13)
        Me.Label24.TabIndex = 28
        Me.Label24.Text = "Structure Type"
        '
        'tbLocalAssignmentID
        '
        Me.tbLocalAssignmentID.Location = New System.Drawing.Point(484, 207)
        Me.tbLocalAssignmentID.Name = "tbLocalAssignmentID"
        Me.tbLocalAssignmentID.Size = New System.Drawing.Size(189, 20)
        Me.tbLocalAssignmentID.TabIndex = 15
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(396, 210)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(75, 13)
        Me.Label23.TabIndex = 26
        Me.Label23.Text = "Assignment ID"
        '
        'tbLatitude
        '
        Me.tbLatitude.Location = New System.Drawing.Point(484, 177)
        Me.tbLatitude.Name = "tbLatitude"
        Me.tbLatitude.Size = New System.Drawing.Size(189, 20)
        Me.tbLatitude.TabIndex = 14
        '
        'tbLongitude
        '
        Me.tbLongitude.Location = New System.Drawing.Point(484, 147)
        Me.tbLongitude.Name = "tbLongitude"
        Me.tbLongitude.Size = New System.Drawing.Size(189, 20)
        Me.tbLongitude.TabIndex = 13
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(426, 179)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(45, 13)
        Me.Label22.TabIndex = 23
        Me.Label22.Text = "Latitude"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(417, 150)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(54, 13)
        Me.Label21.TabIndex = 22
        Me.Label21.Text = "Longitude"
        '
        'tbYearOfConstruction
        '
        Me.tbYearOfConstruction.Location = New System.Drawing.Point(484, 118)
        Me.tbYearOfConstruction.Name = "tbYearOfConstruction"
        Me.tbYearOfConstruction.Size = New System.Drawing.Size(189, 20)
        Me.tbYearOfConstruction.TabIndex = 12
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(368, 121)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(103, 13)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "Year of Construction"
        '
        'cbState
        '
        Me.cbState.FormattingEnabled = True
        Me.cbState.Location = New System.Drawing.Point(138, 202)
        Me.cbState.Name = "cbState"
        Me.cbState.Size = New System.Drawing.Size(191, 21)
        Me.cbState.TabIndex = 7
        '
        'cbCounty
        '
        Me.cbCounty.FormattingEnabled = True
        Me.cbCounty.Location = New System.Drawing.Point(138, 233)
        Me.cbCounty.Name = "cbCounty"
        Me.cbCounty.Size = New System.Drawing.Size(191, 21)
        Me.cbCounty.TabIndex = 8
        '
        'cbStreetSuffix
        '
        Me.cbStreetSuffix.FormattingEnabled = True
        Me.cbStreetSuffix.Location = New System.Drawing.Point(137, 141)
        Me.cbStreetSuffix.Name = "cbStreetSuffix"
        Me.cbStreetSuffix.Size = New System.Drawing.Size(191, 21)
        Me.cbStreetSuffix.TabIndex = 5
        '
        'tbLotNumber
        '
        Me.tbLotNumber.Location = New System.Drawing.Point(484, 89)
        Me.tbLotNumber.Name = "tbLotNumber"
        Me.tbLotNumber.Size = New System.Drawing.Size(189, 20)
        Me.tbLotNumber.TabIndex = 11
        '
        'tbParcelNumber
        '
        Me.tbParcelNumber.Location = New System.Drawing.Point(484, 62)
        Me.tbParcelNumber.Name = "tbParcelNumber"
        Me.tbParcelNumber.Size = New System.Drawing.Size(189, 20)
        Me.tbParcelNumber.TabIndex = 10
        '
        'tbZipCode
        '
        Me.tbZipCode.Location = New System.Drawing.Point(484, 32)
        Me.tbZipCode.Name = "tbZipCode"
        Me.tbZipCode.Size = New System.Drawing.Size(189, 20)
        Me.tbZipCode.TabIndex = 9
        '
        'tbCity
        '
        Me.tbCity.Location = New System.Drawing.Point(137, 172)
        Me.tbCity.Name = "tbCity"
        Me.tbCity.Size = New System.Drawing.Size(191, 20)
        Me.tbCity.TabIndex = 6
        '
        'tbAddressLine2
        '
        Me.tbAddressLine2.Location = New System.Drawing.Point(137, 114)
        Me.tbAddressLine2.Name = "tbAddressLine2"
        Me.tbAddressLine2.Size = New System.Drawing.Size(191, 20)
        Me.tbAddressLine2.TabIndex = 4
        '
        'tbAddressLine1
        '
        Me.tbAddressLine1.Location = New System.Drawing.Point(137, 87)
        Me.tbAddressLine1.Name = "tbAddressLine1"
        Me.tbAddressLine1.Size = New System.Drawing.Size(191, 20)
        Me.tbAddressLine1.TabIndex = 3
        '
        'tbLastName
        '
        Me.tbLastName.Location = New System.Drawing.Point(137, 57)
        Me.tbLastName.Name = "tbLastName"
        Me.tbLastName.Size = New System.Drawing.Size(191, 20)
        Me.tbLastName.TabIndex = 2
        '
        'tbFirstName
        '
        Me.tbFirstName.Location = New System.Drawing.Point(137, 29)
        Me.tbFirstName.Name = "tbFirstName"
        Me.tbFirstName.Size = New System.Drawing.Size(191, 20)
        Me.tbFirstName.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(409, 92)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(62, 13)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Lot Number"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(394, 65)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(77, 13)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Parcel Number"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(421, 35)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 13)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Zip Code"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(83, 205)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(32, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "State"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(75, 236)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "County"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(89, 175)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(24, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "City"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(49, 146)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Street Suffix"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(37, 117)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(76, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Address Street"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(28, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Address Number"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Owner's Last Name"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Owner's First Name"
        '
        'cbDateOfFirmPanelNon
        '
        Me.cbDateOfFirmPanelNon.DateTime = New Date(1753, 1, 1, 0, 0, 0, 0)
        Me.cbDateOfFirmPanelNon.Location = New System.Drawing.Point(483, 82)
        Me.cbDateOfFirmPanelNon.MaskInput = "{LOC}mm/dd/yyyy"
        Me.cbDateOfFirmPanelNon.Name = "cbDateOfFirmPanelNon"
        Me.cbDateOfFirmPanelNon.Size = New System.Drawing.Size(190, 21)
        Me.cbDateOfFirmPanelNon.TabIndex = 23
        Me.cbDateOfFirmPanelNon.Value = Nothing
        '
        'cbRegFloodway
        '
        Me.cbRegFloodway.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbRegFloodway.FormattingEnabled = True
        Me.cbRegFloodway.Location = New System.Drawing.Point(482, 111)
        Me.cbRegFloodway.Name = "cbRegFloodway"
        Me.cbRegFloodway.Size = New System.Drawing.Size(191, 21)
        Me.cbRegFloodway.TabIndex = 24
        '
        'cbFirmZone
        '
        Me.cbFirmZone.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFirmZone.FormattingEnabled = True
        Me.cbFirmZone.Location = New System.Drawing.Point(482, 55)
        Me.cbFirmZone.Name = "cbFirmZone"
        Me.cbFirmZone.Size = New System.Drawing.Size(191, 21)
        Me.cbFirmZone.TabIndex = 22
        '
        'cbSuffix
        '
        Me.cbSuffix.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbSuffix.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbSuffix.FormattingEnabled = True
        Me.cbSuffix.Items.AddRange(New Object() {"Select One", "A", "B", "C", "D", "E", "F", "G"})
        Me.cbSuffix.Location = New System.Drawing.Point(482, 28)
        Me.cbSuffix.Name = "cbSuffix"
        Me.cbSuffix.Size = New System.Drawing.Size(191, 21)
        Me.cbSuffix.TabIndex = 21
        '
        'tbBFE
        '
        Me.tbBFE.Location = New System.Drawing.Point(137, 114)
        Me.tbBFE.Name = "tbBFE"
        Me.tbBFE.Size = New System.Drawing.Size(191, 20)
        Me.tbBFE.TabIndex = 20
        '
        'tbFirmPanelNumber
        '
        Me.tbFirmPanelNumber.Location = New System.Drawing.Point(137, 87)
        Me.tbFirmPanelNumber.Name = "tbFirmPanelNumber"
        Me.tbFirmPanelNumber.Size = New System.Drawing.Size(191, 20)
        Me.tbFirmPanelNumber.TabIndex = 19
        '
        'tbCommunityID
        '
        Me.tbCommunityID.Location = New System.Drawing.Point(137, 58)
        Me.tbCommunityID.Name = "tbCommunityID"
        Me.tbCommunityID.Size = New System.Drawing.Size(191, 20)
        Me.tbCommunityID.TabIndex = 18
        '
        'tbCommunityName
        '
        Me.tbCommunityName.Location = New System.Drawing.Point(137, 31)
        Me.tbCommunityName.Name = "tbCommunityName"
        Me.tbCommunityName.Size = New System.Drawing.Size(191, 20)
        Me.tbCommunityName.TabIndex = 17
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(367, 114)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(106, 13)
        Me.Label20.TabIndex = 8
        Me.Label20.Text = "Regulatory Floodway"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(379, 87)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(94, 13)
        Me.Label19.TabIndex = 7
        Me.Label19.Text = "Date of FIRM Panel"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(419, 58)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(54, 13)
        Me.Label18.TabIndex = 6
        Me.Label18.Text = "FIRM Zone"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(440, 31)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(33, 13)
        Me.Label17.TabIndex = 5
        Me.Label17.Text = "Suffix"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(97, 117)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(27, 13)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "BFE"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(28, 90)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(96, 13)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "FIRM Panel Number"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(52, 61)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 13)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Community ID"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(35, 34)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(89, 13)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Community Name"
        '
        'gbCF3
        '
        Me.gbCF3.Controls.Add(Me.btCF3Remove)
        Me.gbCF3.Controls.Add(Me.tbCustomField3)
        Me.gbCF3.Controls.Add(Me.lbCustomField3)
        Me.gbCF3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCF3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.gbCF3.Location = New System.Drawing.Point(289, 25)
        Me.gbCF3.Name = "gbCF3"
        Me.gbCF3.Size = New System.Drawing.Size(135, 113)
        Me.gbCF3.TabIndex = 5
        Me.gbCF3.TabStop = False
        Me.gbCF3.Visible = False
        '
        'btCF3Remove
        '
        Me.btCF3Remove.Location = New System.Drawing.Point(32, 63)
        Me.btCF3Remove.Name = "btCF3Remove"
        Me.btCF3Remove.Size = New System.Drawing.Size(75, 23)
        Me.btCF3Remove.TabIndex = 30
        Me.btCF3Remove.Text = "Remove"
        '
        'tbCustomField3
        '
        Me.tbCustomField3.Location = New System.Drawing.Point(9, 29)
        Me.tbCustomField3.Name = "tbCustomField3"
        Me.tbCustomField3.Size = New System.Drawing.Size(116, 20)
        Me.tbCustomField3.TabIndex = 29
        '
        'lbCustomField3
        '
        Me.lbCustomField3.AutoSize = True
        Me.lbCustomField3.Location = New System.Drawing.Point(6, 96)
        Me.lbCustomField3.Name = "lbCustomField3"
        Me.lbCustomField3.Size = New System.Drawing.Size(28, 13)
        Me.lbCustomField3.TabIndex = 3
        Me.lbCustomField3.Text = "Test"
        '
        'gbCF2
        '
        Me.gbCF2.Controls.Add(Me.btCF2Remove)
        Me.gbCF2.Controls.Add(Me.tbCustomField2)
        Me.gbCF2.Controls.Add(Me.lbCustomField2)
        Me.gbCF2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCF2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.gbCF2.Location = New System.Drawing.Point(150, 25)
        Me.gbCF2.Name = "gbCF2"
        Me.gbCF2.Size = New System.Drawing.Size(135, 113)
        Me.gbCF2.TabIndex = 4
        Me.gbCF2.TabStop = False
        Me.gbCF2.Visible = False
        '
        'btCF2Remove
        '
        Me.btCF2Remove.Location = New System.Drawing.Point(32, 63)
        Me.btCF2Remove.Name = "btCF2Remove"
        Me.btCF2Remove.Size = New System.Drawing.Size(75, 23)
        Me.btCF2Remove.TabIndex = 28
        Me.btCF2Remove.Text = "Remove"
        '
        'tbCustomField2
        '
        Me.tbCustomField2.Location = New System.Drawing.Point(7, 29)
        Me.tbCustomField2.Name = "tbCustomField2"
        Me.tbCustomField2.Size = New System.Drawing.Size(116, 20)
        Me.tbCustomField2.TabIndex = 27
        '
        'lbCustomField2
        '
        Me.lbCustomField2.AutoSize = True
        Me.lbCustomField2.Location = New System.Drawing.Point(10, 96)
        Me.lbCustomField2.Name = "lbCustomField2"
        Me.lbCustomField2.Size = New System.Drawing.Size(35, 13)
        Me.lbCustomField2.TabIndex = 2
        Me.lbCustomField2.Text = "ZTest"
        '
        'gbCF1
        '
        Me.gbCF1.Controls.Add(Me.btCF1Remove)
        Me.gbCF1.Controls.Add(Me.tbCustomField1)
        Me.gbCF1.Controls.Add(Me.lbCustomField1)
        Me.gbCF1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCF1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.gbCF1.Location = New System.Drawing.Point(12, 25)
        Me.gbCF1.Name = "gbCF1"
        Me.gbCF1.Size = New System.Drawing.Size(135, 113)
        Me.gbCF1.TabIndex = 3
        Me.gbCF1.TabStop = False
        Me.gbCF1.Visible = False
        '
        'btCF1Remove
        '
        Me.btCF1Remove.Location = New System.Drawing.Point(27, 63)
        Me.btCF1Remove.Name = "btCF1Remove"
        Me.btCF1Remove.Size = New System.Drawing.Size(75, 23)
        Me.btCF1Remove.TabIndex = 26
        Me.btCF1Remove.Text = "Remove"
        '
        'tbCustomField1
        '
        Me.tbCustomField1.Location = New System.Drawing.Point(9, 29)
        Me.tbCustomField1.Name = "tbCustomField1"
        Me.tbCustomField1.Size = New System.Drawing.Size(116, 20)
        Me.tbCustomField1.TabIndex = 25
        '
        'lbCustomField1
        '
        Me.lbCustomField1.AutoSize = True
        Me.lbCustomField1.Location = New System.Drawing.Point(6, 96)
        Me.lbCustomField1.Name = "lbCustomField1"
        Me.lbCustomField1.Size = New System.Drawing.Size(28, 13)
        Me.lbCustomField1.TabIndex = 1
        Me.lbCustomField1.Text = "Test"
        '
        'cbInspectors
        '
        Me.cbInspectors.FormattingEnabled = True
        Me.cbInspectors.Location = New System.Drawing.Point(16, 38)
        Me.cbInspectors.Name = "cbInspectors"
        Me.cbInspectors.Size = New System.Drawing.Size(225, 21)
        Me.cbInspectors.TabIndex = 31
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Controls.Add(Me.cbStructureType)
        Me.UltraGroupBox1.Controls.Add(Me.Label1)
        Me.UltraGroupBox1.Controls.Add(Me.Label24)
        Me.UltraGroupBox1.Controls.Add(Me.Label2)
        Me.UltraGroupBox1.Controls.Add(Me.tbLocalAssignmentID)
        Me.UltraGroupBox1.Controls.Add(Me.Label3)
        Me.UltraGroupBox1.Controls.Add(Me.Label23)
        Me.UltraGroupBox1.Controls.Add(Me.Label4)
        Me.UltraGroupBox1.Controls.Add(Me.tbLatitude)
        Me.UltraGroupBox1.Controls.Add(Me.Label5)
        Me.UltraGroupBox1.Controls.Add(Me.tbLongitude)
        Me.UltraGroupBox1.Controls.Add(Me.Label6)
        Me.UltraGroupBox1.Controls.Add(Me.Label22)
        Me.UltraGroupBox1.Controls.Add(Me.Label7)
        Me.UltraGroupBox1.Controls.Add(Me.Label21)
        Me.UltraGroupBox1.Controls.Add(Me.Label8)
        Me.UltraGroupBox1.Controls.Add(Me.tbYearOfConstruction)
        Me.UltraGroupBox1.Controls.Add(Me.Label9)
        Me.UltraGroupBox1.Controls.Add(Me.Label12)
        Me.UltraGroupBox1.Controls.Add(Me.Label10)
        Me.UltraGroupBox1.Controls.Add(Me.cbState)
        Me.UltraGroupBox1.Controls.Add(Me.Label11)
        Me.UltraGroupBox1.Controls.Add(Me.cbCounty)
        Me.UltraGroupBox1.Controls.Add(Me.tbFirstName)
        Me.UltraGroupBox1.Controls.Add(Me.cbStreetSuffix)
        Me.UltraGroupBox1.Controls.Add(Me.tbLastName)
        Me.UltraGroupBox1.Controls.Add(Me.tbLotNumber)
        Me.UltraGroupBox1.Controls.Add(Me.tbAddressLine1)
        Me.UltraGroupBox1.Controls.Add(Me.tbParcelNumber)
        Me.UltraGroupBox1.Controls.Add(Me.tbAddressLine2)
        Me.UltraGroupBox1.Controls.Add(Me.tbZipCode)
        Me.UltraGroupBox1.Controls.Add(Me.tbCity)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(699, 267)
        Me.UltraGroupBox1.TabIndex = 23
        Me.UltraGroupBox1.Text = "Property Data"
        '
        'UltraGroupBox2
        '
        Me.UltraGroupBox2.Controls.Add(Me.cbDateOfFirmPanelNon)
        Me.UltraGroupBox2.Controls.Add(Me.Label13)
        Me.UltraGroupBox2.Controls.Add(Me.cbRegFloodway)
        Me.UltraGroupBox2.Controls.Add(Me.Label14)
        Me.UltraGroupBox2.Controls.Add(Me.cbFirmZone)
        Me.UltraGroupBox2.Controls.Add(Me.Label15)
        Me.UltraGroupBox2.Controls.Add(Me.cbSuffix)
        Me.UltraGroupBox2.Controls.Add(Me.Label16)
        Me.UltraGroupBox2.Controls.Add(Me.tbBFE)
        Me.UltraGroupBox2.Controls.Add(Me.Label17)
        Me.UltraGroupBox2.Controls.Add(Me.tbFirmPanelNumber)
        Me.UltraGroupBox2.Controls.Add(Me.Label18)
        Me.UltraGroupBox2.Controls.Add(Me.tbCommunityID)
        Me.UltraGroupBox2.Controls.Add(Me.Label19)
        Me.UltraGroupBox2.Controls.Add(Me.tbCommunityName)
        Me.UltraGroupBox2.Controls.Add(Me.Label20)
        Me.UltraGroupBox2.Location = New System.Drawing.Point(12, 285)
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.Size = New System.Drawing.Size(699, 151)
        Me.UltraGroupBox2.TabIndex = 77
        Me.UltraGroupBox2.Text = "NFIP Information"
        '
        'UltraGroupBox3
        '
        Me.UltraGroupBox3.Controls.Add(Me.gbCF3)
        Me.UltraGroupBox3.Controls.Add(Me.gbCF1)
        Me.UltraGroupBox3.Controls.Add(Me.gbCF2)
        Me.UltraGroupBox3.Location = New System.Drawing.Point(13, 442)
        Me.UltraGroupBox3.Name = "UltraGroupBox3"
        Me.UltraGroupBox3.Size = New System.Drawing.Size(436, 152)
        Me.UltraGroupBox3.TabIndex = 78
        Me.UltraGroupBox3.Text = "Custom Fields (Maximum of Three)"
        '
        'UltraGroupBox4
        '
        Me.UltraGroupBox4.Controls.Add(Me.btSave)
        Me.UltraGroupBox4.Controls.Add(Me.btAssign)
        Me.UltraGroupBox4.Controls.Add(Me.cbInspectors)
        Me.UltraGroupBox4.Location = New System.Drawing.Point(455, 443)
        Me.UltraGroupBox4.Name = "UltraGroupBox4"
        Me.UltraGroupBox4.Size = New System.Drawing.Size(256, 151)
        Me.UltraGroupBox4.TabIndex = 23
        Me.UltraGroupBox4.Text = "Inspector"
        '
        'btSave
        '
        Me.btSave.Location = New System.Drawing.Point(166, 81)
        Me.btSave.Name = "btSave"
        Me.btSave.Size = New System.Drawing.Size(75, 43)
        Me.btSave.TabIndex = 33
        Me.btSave.Text = "Save"
        '
        'btAssign
        '
        Me.btAssign.Location = New System.Drawing.Point(16, 81)
        Me.btAssign.Name = "btAssign"
        Me.btAssign.Size = New System.Drawing.Size(145, 43)
        Me.btAssign.TabIndex = 32
        Me.btAssign.Text = "Save and Assign to selected Inspector"
        '
        'frmNewAssignment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(723, 610)
        Me.Controls.Add(Me.UltraGroupBox4)
        Me.Controls.Add(Me.UltraGroupBox3)
        Me.Controls.Add(Me.UltraGroupBox2)
        Me.Controls.Add(Me.UltraGroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmNewAssignment"
        Me.Text = "New Assignment"
        CType(Me.cbDateOfFirmPanelNon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbCF3.ResumeLayout(False)
        Me.gbCF3.PerformLayout()
        Me.gbCF2.ResumeLayout(False)
        Me.gbCF2.PerformLayout()
        Me.gbCF1.ResumeLayout(False)
        Me.gbCF1.PerformLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        Me.UltraGroupBox2.PerformLayout()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox3.ResumeLayout(False)
        CType(Me.UltraGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tbLatitude As System.Windows.Forms.TextBox
    Friend WithEvents tbLongitude As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents tbYearOfConstruction As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cbState As System.Windows.Forms.ComboBox
    Friend WithEvents cbCounty As System.Windows.Forms.ComboBox
    Friend WithEvents cbStreetSuffix As System.Windows.Forms.ComboBox
    Friend WithEvents tbLotNumber As System.Windows.Forms.TextBox
    Friend WithEvents tbParcelNumber As System.Windows.Forms.TextBox
    Friend WithEvents tbZipCode As System.Windows.Forms.TextBox
    Friend WithEvents tbCity As System.Windows.Forms.TextBox
    Friend WithEvents tbAddressLine2 As System.Windows.Forms.TextBox
    Friend WithEvents tbAddressLine1 As System.Windows.Forms.TextBox
    Friend WithEvents tbLastName As System.Windows.Forms.TextBox
    Friend WithEvents tbFirstName As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbDateOfFirmPanelNon As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents cbRegFloodway As System.Windows.Forms.ComboBox
    Friend WithEvents cbFirmZone As System.Windows.Forms.ComboBox
    Friend WithEvents cbSuffix As System.Windows.Forms.ComboBox
    Friend WithEvents tbBFE As System.Windows.Forms.TextBox
    Friend WithEvents tbFirmPanelNumber As System.Windows.Forms.TextBox
    Friend WithEvents tbCommunityID As System.Windows.Forms.TextBox
    Friend WithEvents tbCommunityName As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents gbCF3 As System.Windows.Forms.GroupBox
    Friend WithEvents tbCustomField3 As System.Windows.Forms.TextBox
    Friend WithEvents lbCustomField3 As System.Windows.Forms.Label
    Friend WithEvents gbCF2 As System.Windows.Forms.GroupBox
    Friend WithEvents tbCustomField2 As System.Windows.Forms.TextBox
    Friend WithEvents lbCustomField2 As System.Windows.Forms.Label
    Friend WithEvents gbCF1 As System.Windows.Forms.GroupBox
    Friend WithEvents tbCustomField1 As System.Windows.Forms.TextBox
    Friend WithEvents lbCustomField1 As System.Windows.Forms.Label
    Friend WithEvents cbInspectors As System.Windows.Forms.ComboBox
    Friend WithEvents tbLocalAssignmentID As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cbStructureType As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraGroupBox3 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraGroupBox4 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents btCF3Remove As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btCF2Remove As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btCF1Remove As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btSave As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btAssign As Infragistics.Win.Misc.UltraButton
End Class
