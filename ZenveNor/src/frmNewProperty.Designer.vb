<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewProperty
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewProperty))
        Me.cbDateOfFirmPanelNon = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.cbRegFloodway = New System.Windows.Forms.ComboBox
        Me.cbFirmZone = New System.Windows.Forms.ComboBox
        Me.cbSuffix = New System.Windows.Forms.ComboBox
        Me.tbBFE = New System.Windows.Forms.TextBox
        Me.tbFirmPanelNumber = New System.Windows.Forms.TextBox
        Me.tbCommunityID = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.tbCommunityName = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.cbCounty = New System.Windows.Forms.ComboBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.cbStructureType = New System.Windows.Forms.ComboBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.tbLatitude = New System.Windows.Forms.TextBox
        Me.tbLongitude = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.tbYearOfConstruction = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.cbState = New System.Windows.Forms.ComboBox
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
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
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
        Me.cbCustomeFields = New System.Windows.Forms.ComboBox
        Me.Label67 = New System.Windows.Forms.Label
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.cbdvLoadDefaultValues = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.GroupBox38 = New Infragistics.Win.Misc.UltraGroupBox
        Me.btAddField = New Infragistics.Win.Misc.UltraButton
        Me.Button1 = New Infragistics.Win.Misc.UltraButton
        Me.UcPossibleMatches = New ZenveNor.ucPossibleMatches
        CType(Me.cbDateOfFirmPanelNon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbCF3.SuspendLayout()
        Me.gbCF2.SuspendLayout()
        Me.gbCF1.SuspendLayout()
        CType(Me.GroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.GroupBox38, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox38.SuspendLayout()
        Me.SuspendLayout()
        '
        'cbDateOfFirmPanelNon
        '
        Me.cbDateOfFirmPanelNon.DateTime = New Date(1753, 1, 1, 0, 0, 0, 0)
        Me.cbDateOfFirmPanelNon.Location = New System.Drawing.Point(493, 23)
        Me.cbDateOfFirmPanelNon.MaskInput = "{LOC}mm/dd/yyyy"
        Me.cbDateOfFirmPanelNon.Name = "cbDateOfFirmPanelNon"
        Me.cbDateOfFirmPanelNon.Size = New System.Drawing.Size(190, 21)
        Me.cbDateOfFirmPanelNon.TabIndex = 4
        Me.cbDateOfFirmPanelNon.Value = Nothing
        '
        'cbRegFloodway
        '
        Me.cbRegFloodway.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbRegFloodway.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbRegFloodway.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbRegFloodway.FormattingEnabled = True
        Me.cbRegFloodway.Location = New System.Drawing.Point(493, 111)
        Me.cbRegFloodway.Name = "cbRegFloodway"
        Me.cbRegFloodway.Size = New System.Drawing.Size(191, 21)
        Me.cbRegFloodway.TabIndex = 7
        '
        'cbFirmZone
        '
        Me.cbFirmZone.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbFirmZone.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbFirmZone.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFirmZone.FormattingEnabled = True
        Me.cbFirmZone.Location = New System.Drawing.Point(147, 114)
        Me.cbFirmZone.Name = "cbFirmZone"
        Me.cbFirmZone.Size = New System.Drawing.Size(191, 21)
        Me.cbFirmZone.TabIndex = 3
        '
        'cbSuffix
        '
        Me.cbSuffix.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbSuffix.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbSuffix.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSuffix.FormattingEnabled = True
        Me.cbSuffix.Items.AddRange(New Object() {"Select One", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"})
        Me.cbSuffix.Location = New System.Drawing.Point(493, 50)
        Me.cbSuffix.Name = "cbSuffix"
        Me.cbSuffix.Size = New System.Drawing.Size(191, 21)
        Me.cbSuffix.TabIndex = 5
        '
        'tbBFE
        '
        Me.tbBFE.Location = New System.Drawing.Point(492, 80)
        Me.tbBFE.Name = "tbBFE"
        Me.tbBFE.Size = New System.Drawing.Size(191, 20)
        Me.tbBFE.TabIndex = 6
        '
        'tbFirmPanelNumber
        '
        Me.tbFirmPanelNumber.Location = New System.Drawing.Point(147, 84)
        Me.tbFirmPanelNumber.Name = "tbFirmPanelNumber"
        Me.tbFirmPanelNumber.Size = New System.Drawing.Size(191, 20)
        Me.tbFirmPanelNumber.TabIndex = 2
        '
        'tbCommunityID
        '
        Me.tbCommunityID.Location = New System.Drawing.Point(147, 55)
        Me.tbCommunityID.Name = "tbCommunityID"
        Me.tbCommunityID.Size = New System.Drawing.Size(191, 20)
        Me.tbCommunityID.TabIndex = 1
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(374, 83)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(110, 13)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "Base Flood Elevation:"
        '
        'tbCommunityName
        '
        Me.tbCommunityName.Location = New System.Drawing.Point(147, 28)
        Me.tbCommunityName.Name = "tbCommunityName"
        Me.tbCommunityName.Size = New System.Drawing.Size(191, 20)
        Me.tbCommunityName.TabIndex = 0
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(378, 113)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(109, 13)
        Me.Label20.TabIndex = 8
        Me.Label20.Text = "Regulatory Floodway:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(383, 27)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(104, 13)
        Me.Label19.TabIndex = 7
        Me.Label19.Text = "Date of FIRM Panel:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(77, 117)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(64, 13)
        Me.Label18.TabIndex = 6
        Me.Label18.Text = "FIRM Zone:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(451, 52)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(36, 13)
        Me.Label17.TabIndex = 5
        Me.Label17.Text = "Suffix:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(35, 87)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(106, 13)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "FIRM Panel Number:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(66, 58)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(75, 13)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Community ID:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(49, 31)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(92, 13)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Community Name:"
        '
        'cbCounty
        '
        Me.cbCounty.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbCounty.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbCounty.FormattingEnabled = True
        Me.cbCounty.Location = New System.Drawing.Point(475, 21)
        Me.cbCounty.Name = "cbCounty"
        Me.cbCounty.Size = New System.Drawing.Size(194, 21)
        Me.cbCounty.TabIndex = 7
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(426, 27)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(43, 13)
        Me.Label24.TabIndex = 77
        Me.Label24.Text = "County:"
        '
        'cbStructureType
        '
        Me.cbStructureType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbStructureType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbStructureType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbStructureType.FormattingEnabled = True
        Me.cbStructureType.Items.AddRange(New Object() {"Select One...", "Residential", "Non-Residential"})
        Me.cbStructureType.Location = New System.Drawing.Point(475, 225)
        Me.cbStructureType.Name = "cbStructureType"
        Me.cbStructureType.Size = New System.Drawing.Size(194, 21)
        Me.cbStructureType.TabIndex = 14
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(388, 228)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(80, 13)
        Me.Label23.TabIndex = 26
        Me.Label23.Text = "Structure Type:"
        '
        'tbLatitude
        '
        Me.tbLatitude.Location = New System.Drawing.Point(475, 166)
        Me.tbLatitude.Name = "tbLatitude"
        Me.tbLatitude.Size = New System.Drawing.Size(194, 20)
        Me.tbLatitude.TabIndex = 12
        '
        'tbLongitude
        '
        Me.tbLongitude.Location = New System.Drawing.Point(475, 196)
        Me.tbLongitude.Name = "tbLongitude"
        Me.tbLongitude.Size = New System.Drawing.Size(194, 20)
        Me.tbLongitude.TabIndex = 13
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(421, 169)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(48, 13)
        Me.Label22.TabIndex = 23
        Me.Label22.Text = "Latitude:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(412, 199)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(57, 13)
        Me.Label21.TabIndex = 22
        Me.Label21.Text = "Longitude:"
        '
        'tbYearOfConstruction
        '
        Me.tbYearOfConstruction.Location = New System.Drawing.Point(475, 138)
        Me.tbYearOfConstruction.Name = "tbYearOfConstruction"
        Me.tbYearOfConstruction.Size = New System.Drawing.Size(194, 20)
        Me.tbYearOfConstruction.TabIndex = 11
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(363, 141)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(106, 13)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "Year of Construction:"
        '
        'cbState
        '
        Me.cbState.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbState.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbState.FormattingEnabled = True
        Me.cbState.Location = New System.Drawing.Point(139, 199)
        Me.cbState.Name = "cbState"
        Me.cbState.Size = New System.Drawing.Size(194, 21)
        Me.cbState.TabIndex = 6
        '
        'cbStreetSuffix
        '
        Me.cbStreetSuffix.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbStreetSuffix.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbStreetSuffix.FormattingEnabled = True
        Me.cbStreetSuffix.Location = New System.Drawing.Point(139, 136)
        Me.cbStreetSuffix.Name = "cbStreetSuffix"
        Me.cbStreetSuffix.Size = New System.Drawing.Size(194, 21)
        Me.cbStreetSuffix.TabIndex = 4
        '
        'tbLotNumber
        '
        Me.tbLotNumber.Location = New System.Drawing.Point(475, 109)
        Me.tbLotNumber.Name = "tbLotNumber"
        Me.tbLotNumber.Size = New System.Drawing.Size(194, 20)
        Me.tbLotNumber.TabIndex = 10
        '
        'tbParcelNumber
        '
        Me.tbParcelNumber.Location = New System.Drawing.Point(475, 82)
        Me.tbParcelNumber.Name = "tbParcelNumber"
        Me.tbParcelNumber.Size = New System.Drawing.Size(194, 20)
        Me.tbParcelNumber.TabIndex = 9
        '
        'tbZipCode
        '
        Me.tbZipCode.Location = New System.Drawing.Point(475, 52)
        Me.tbZipCode.Name = "tbZipCode"
        Me.tbZipCode.Size = New System.Drawing.Size(194, 20)
        Me.tbZipCode.TabIndex = 8
        '
        'tbCity
        '
        Me.tbCity.Location = New System.Drawing.Point(139, 167)
        Me.tbCity.Name = "tbCity"
        Me.tbCity.Size = New System.Drawing.Size(194, 20)
        Me.tbCity.TabIndex = 5
        '
        'tbAddressLine2
        '
        Me.tbAddressLine2.Location = New System.Drawing.Point(139, 109)
        Me.tbAddressLine2.Name = "tbAddressLine2"
        Me.tbAddressLine2.Size = New System.Drawing.Size(194, 20)
        Me.tbAddressLine2.TabIndex = 3
        '
        'tbAddressLine1
        '
        Me.tbAddressLine1.Location = New System.Drawing.Point(139, 82)
        Me.tbAddressLine1.Name = "tbAddressLine1"
        Me.tbAddressLine1.Size = New System.Drawing.Size(194, 20)
        Me.tbAddressLine1.TabIndex = 2
        '
        'tbLastName
        '
        Me.tbLastName.Location = New System.Drawing.Point(139, 52)
        Me.tbLastName.Name = "tbLastName"
        Me.tbLastName.Size = New System.Drawing.Size(194, 20)
        Me.tbLastName.TabIndex = 1
        '
        'tbFirstName
        '
        Me.tbFirstName.Location = New System.Drawing.Point(139, 24)
        Me.tbFirstName.Name = "tbFirstName"
        Me.tbFirstName.Size = New System.Drawing.Size(194, 20)
        Me.tbFirstName.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(404, 112)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 13)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Lot Number:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(389, 85)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 13)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Parcel Number:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(416, 55)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 13)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Zip Code:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(92, 207)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "State:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(100, 174)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(27, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "City:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(60, 145)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Street Suffix:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(58, 116)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Street Name:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(49, 89)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Street Number:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(25, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(102, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Owner's Last Name:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(26, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Owner's First Name:"
        '
        'gbCF3
        '
        Me.gbCF3.Controls.Add(Me.btCF3Remove)
        Me.gbCF3.Controls.Add(Me.tbCustomField3)
        Me.gbCF3.Controls.Add(Me.lbCustomField3)
        Me.gbCF3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCF3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.gbCF3.Location = New System.Drawing.Point(460, 19)
        Me.gbCF3.Name = "gbCF3"
        Me.gbCF3.Size = New System.Drawing.Size(135, 113)
        Me.gbCF3.TabIndex = 5
        Me.gbCF3.TabStop = False
        Me.gbCF3.Visible = False
        '
        'btCF3Remove
        '
        Me.btCF3Remove.Location = New System.Drawing.Point(33, 55)
        Me.btCF3Remove.Name = "btCF3Remove"
        Me.btCF3Remove.Size = New System.Drawing.Size(75, 23)
        Me.btCF3Remove.TabIndex = 4
        Me.btCF3Remove.Text = "Remove"
        '
        'tbCustomField3
        '
        Me.tbCustomField3.Location = New System.Drawing.Point(9, 29)
        Me.tbCustomField3.Name = "tbCustomField3"
        Me.tbCustomField3.Size = New System.Drawing.Size(116, 20)
        Me.tbCustomField3.TabIndex = 0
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
        Me.gbCF2.Location = New System.Drawing.Point(321, 19)
        Me.gbCF2.Name = "gbCF2"
        Me.gbCF2.Size = New System.Drawing.Size(135, 113)
        Me.gbCF2.TabIndex = 4
        Me.gbCF2.TabStop = False
        Me.gbCF2.Visible = False
        '
        'btCF2Remove
        '
        Me.btCF2Remove.Location = New System.Drawing.Point(30, 55)
        Me.btCF2Remove.Name = "btCF2Remove"
        Me.btCF2Remove.Size = New System.Drawing.Size(75, 23)
        Me.btCF2Remove.TabIndex = 3
        Me.btCF2Remove.Text = "Remove"
        '
        'tbCustomField2
        '
        Me.tbCustomField2.Location = New System.Drawing.Point(7, 29)
        Me.tbCustomField2.Name = "tbCustomField2"
        Me.tbCustomField2.Size = New System.Drawing.Size(116, 20)
        Me.tbCustomField2.TabIndex = 0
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
        Me.gbCF1.Location = New System.Drawing.Point(183, 19)
        Me.gbCF1.Name = "gbCF1"
        Me.gbCF1.Size = New System.Drawing.Size(135, 113)
        Me.gbCF1.TabIndex = 3
        Me.gbCF1.TabStop = False
        Me.gbCF1.Visible = False
        '
        'btCF1Remove
        '
        Me.btCF1Remove.Location = New System.Drawing.Point(29, 55)
        Me.btCF1Remove.Name = "btCF1Remove"
        Me.btCF1Remove.Size = New System.Drawing.Size(75, 23)
        Me.btCF1Remove.TabIndex = 2
        Me.btCF1Remove.Text = "Remove"
        '
        'tbCustomField1
        '
        Me.tbCustomField1.Location = New System.Drawing.Point(9, 29)
        Me.tbCustomField1.Name = "tbCustomField1"
        Me.tbCustomField1.Size = New System.Drawing.Size(116, 20)
        Me.tbCustomField1.TabIndex = 0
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
        'cbCustomeFields
        '
        Me.cbCustomeFields.FormattingEnabled = True
        Me.cbCustomeFields.Location = New System.Drawing.Point(21, 59)
        Me.cbCustomeFields.Name = "cbCustomeFields"
        Me.cbCustomeFields.Size = New System.Drawing.Size(146, 21)
        Me.cbCustomeFields.TabIndex = 0
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(18, 43)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(77, 13)
        Me.Label67.TabIndex = 0
        Me.Label67.Text = "Choose a field:"
        '
        'cbdvLoadDefaultValues
        '
        Me.cbdvLoadDefaultValues.AutoSize = True
        Me.cbdvLoadDefaultValues.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbdvLoadDefaultValues.Location = New System.Drawing.Point(12, 12)
        Me.cbdvLoadDefaultValues.Name = "cbdvLoadDefaultValues"
        Me.cbdvLoadDefaultValues.Size = New System.Drawing.Size(244, 17)
        Me.cbdvLoadDefaultValues.TabIndex = 81
        Me.cbdvLoadDefaultValues.Text = "Use Default Values to preload common values"
        Me.cbdvLoadDefaultValues.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.cbCounty)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cbStructureType)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.tbLatitude)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.tbLongitude)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.tbYearOfConstruction)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.cbState)
        Me.GroupBox1.Controls.Add(Me.tbFirstName)
        Me.GroupBox1.Controls.Add(Me.cbStreetSuffix)
        Me.GroupBox1.Controls.Add(Me.tbLastName)
        Me.GroupBox1.Controls.Add(Me.tbLotNumber)
        Me.GroupBox1.Controls.Add(Me.tbAddressLine1)
        Me.GroupBox1.Controls.Add(Me.tbParcelNumber)
        Me.GroupBox1.Controls.Add(Me.tbAddressLine2)
        Me.GroupBox1.Controls.Add(Me.tbZipCode)
        Me.GroupBox1.Controls.Add(Me.tbCity)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 35)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(715, 260)
        Me.GroupBox1.TabIndex = 82
        Me.GroupBox1.Text = "Property Data"
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UltraGroupBox1.Controls.Add(Me.cbDateOfFirmPanelNon)
        Me.UltraGroupBox1.Controls.Add(Me.Label13)
        Me.UltraGroupBox1.Controls.Add(Me.cbRegFloodway)
        Me.UltraGroupBox1.Controls.Add(Me.Label14)
        Me.UltraGroupBox1.Controls.Add(Me.cbFirmZone)
        Me.UltraGroupBox1.Controls.Add(Me.Label15)
        Me.UltraGroupBox1.Controls.Add(Me.cbSuffix)
        Me.UltraGroupBox1.Controls.Add(Me.Label17)
        Me.UltraGroupBox1.Controls.Add(Me.tbBFE)
        Me.UltraGroupBox1.Controls.Add(Me.Label18)
        Me.UltraGroupBox1.Controls.Add(Me.tbFirmPanelNumber)
        Me.UltraGroupBox1.Controls.Add(Me.Label19)
        Me.UltraGroupBox1.Controls.Add(Me.tbCommunityID)
        Me.UltraGroupBox1.Controls.Add(Me.Label20)
        Me.UltraGroupBox1.Controls.Add(Me.Label16)
        Me.UltraGroupBox1.Controls.Add(Me.tbCommunityName)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(12, 301)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(715, 148)
        Me.UltraGroupBox1.TabIndex = 83
        Me.UltraGroupBox1.Text = "NFIP Information"
        '
        'GroupBox38
        '
        Me.GroupBox38.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox38.Controls.Add(Me.btAddField)
        Me.GroupBox38.Controls.Add(Me.gbCF3)
        Me.GroupBox38.Controls.Add(Me.Label67)
        Me.GroupBox38.Controls.Add(Me.gbCF2)
        Me.GroupBox38.Controls.Add(Me.cbCustomeFields)
        Me.GroupBox38.Controls.Add(Me.gbCF1)
        Me.GroupBox38.Location = New System.Drawing.Point(12, 455)
        Me.GroupBox38.Name = "GroupBox38"
        Me.GroupBox38.Size = New System.Drawing.Size(715, 150)
        Me.GroupBox38.TabIndex = 84
        Me.GroupBox38.Text = "Custom Fields (Maximum of three)"
        '
        'btAddField
        '
        Me.btAddField.Location = New System.Drawing.Point(49, 90)
        Me.btAddField.Name = "btAddField"
        Me.btAddField.Size = New System.Drawing.Size(75, 23)
        Me.btAddField.TabIndex = 0
        Me.btAddField.Text = "Add Field"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(296, 610)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(116, 28)
        Me.Button1.TabIndex = 85
        Me.Button1.Text = "Save"
        '
        'UcPossibleMatches
        '
        Me.UcPossibleMatches.Location = New System.Drawing.Point(31, 647)
        Me.UcPossibleMatches.Name = "UcPossibleMatches"
        Me.UcPossibleMatches.Size = New System.Drawing.Size(686, 221)
        Me.UcPossibleMatches.TabIndex = 76
        Me.UcPossibleMatches.Visible = False
        '
        'frmNewProperty
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(739, 891)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox38)
        Me.Controls.Add(Me.UltraGroupBox1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cbdvLoadDefaultValues)
        Me.Controls.Add(Me.UcPossibleMatches)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmNewProperty"
        Me.Text = "Property Details"
        CType(Me.cbDateOfFirmPanelNon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbCF3.ResumeLayout(False)
        Me.gbCF3.PerformLayout()
        Me.gbCF2.ResumeLayout(False)
        Me.gbCF2.PerformLayout()
        Me.gbCF1.ResumeLayout(False)
        Me.gbCF1.PerformLayout()
        CType(Me.GroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        CType(Me.GroupBox38, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox38.ResumeLayout(False)
        Me.GroupBox38.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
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
    Friend WithEvents tbLatitude As System.Windows.Forms.TextBox
    Friend WithEvents tbLongitude As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents tbYearOfConstruction As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cbState As System.Windows.Forms.ComboBox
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
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gbCF3 As System.Windows.Forms.GroupBox
    Friend WithEvents tbCustomField3 As System.Windows.Forms.TextBox
    Friend WithEvents lbCustomField3 As System.Windows.Forms.Label
    Friend WithEvents gbCF2 As System.Windows.Forms.GroupBox
    Friend WithEvents tbCustomField2 As System.Windows.Forms.TextBox
    Friend WithEvents lbCustomField2 As System.Windows.Forms.Label
    Friend WithEvents gbCF1 As System.Windows.Forms.GroupBox
    Friend WithEvents tbCustomField1 As System.Windows.Forms.TextBox
    Friend WithEvents lbCustomField1 As System.Windows.Forms.Label
    Friend WithEvents cbCustomeFields As System.Windows.Forms.ComboBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents cbStructureType As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents UcPossibleMatches As ZenveNor.ucPossibleMatches
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents cbCounty As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cbdvLoadDefaultValues As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents GroupBox38 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Button1 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btAddField As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btCF3Remove As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btCF2Remove As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btCF1Remove As Infragistics.Win.Misc.UltraButton
End Class
