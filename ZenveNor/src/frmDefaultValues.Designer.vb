<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDefaultValues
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDefaultValues))
        Me.GroupBox2 = New Infragistics.Win.Misc.UltraGroupBox
        Me.tbdvLocalMultiplier = New System.Windows.Forms.TextBox
        Me.Label73 = New System.Windows.Forms.Label
        Me.cbdvCauseOfDamage = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.tbdvInspectorPhoneNumber = New System.Windows.Forms.MaskedTextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.cbdvDateOfInspection = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.Label12 = New System.Windows.Forms.Label
        Me.cbdvUnitOfMeasureTime = New System.Windows.Forms.ComboBox
        Me.tbdvInspectedBy = New System.Windows.Forms.TextBox
        Me.tbdvDurationOfFlood = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.cbdvDateDamagedOccurred = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.cbdvCounty = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cbdvState = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.tbdvDatum = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.tbdvZip = New System.Windows.Forms.TextBox
        Me.tbdvCity = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.tbdvYearOfConstruction = New System.Windows.Forms.TextBox
        Me.tbdvNFIPCommunityID = New System.Windows.Forms.TextBox
        Me.tbdvNFIPCommunityName = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.cbdvDateOfFirmPanel = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.cbdvFirmZone = New System.Windows.Forms.ComboBox
        Me.tbdvFirmPanelNumber = New System.Windows.Forms.TextBox
        Me.lbFirmPanelNumber = New System.Windows.Forms.Label
        Me.rtbdvCommunityUse = New System.Windows.Forms.RichTextBox
        Me.cbdvFW = New System.Windows.Forms.ComboBox
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.tbdvBFE = New System.Windows.Forms.TextBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.cbdvSuffix = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.GroupBox3 = New Infragistics.Win.Misc.UltraGroupBox
        Me.btndvClear = New Infragistics.Win.Misc.UltraButton
        Me.btndvSave = New Infragistics.Win.Misc.UltraButton
        Me.btndvDelete = New Infragistics.Win.Misc.UltraButton
        CType(Me.GroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.cbdvDateOfInspection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbdvDateDamagedOccurred, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbdvDateOfFirmPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.GroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.tbdvLocalMultiplier)
        Me.GroupBox2.Controls.Add(Me.Label73)
        Me.GroupBox2.Controls.Add(Me.cbdvCauseOfDamage)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.tbdvInspectorPhoneNumber)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.cbdvDateOfInspection)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.cbdvUnitOfMeasureTime)
        Me.GroupBox2.Controls.Add(Me.tbdvInspectedBy)
        Me.GroupBox2.Controls.Add(Me.tbdvDurationOfFlood)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.cbdvDateDamagedOccurred)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 148)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(751, 172)
        Me.GroupBox2.TabIndex = 25
        Me.GroupBox2.Text = "Default Values for Damage / Cost Information"
        '
        'tbdvLocalMultiplier
        '
        Me.tbdvLocalMultiplier.Location = New System.Drawing.Point(180, 139)
        Me.tbdvLocalMultiplier.Name = "tbdvLocalMultiplier"
        Me.tbdvLocalMultiplier.Size = New System.Drawing.Size(177, 20)
        Me.tbdvLocalMultiplier.TabIndex = 11
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label73.Location = New System.Drawing.Point(54, 142)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(120, 13)
        Me.Label73.TabIndex = 96
        Me.Label73.Text = "Geographic Adjustment:"
        '
        'cbdvCauseOfDamage
        '
        Me.cbdvCauseOfDamage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbdvCauseOfDamage.FormattingEnabled = True
        Me.cbdvCauseOfDamage.Location = New System.Drawing.Point(177, 71)
        Me.cbdvCauseOfDamage.Name = "cbdvCauseOfDamage"
        Me.cbdvCauseOfDamage.Size = New System.Drawing.Size(180, 21)
        Me.cbdvCauseOfDamage.TabIndex = 8
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(42, 35)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(123, 13)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "Date Damage Occurred:"
        '
        'tbdvInspectorPhoneNumber
        '
        Me.tbdvInspectorPhoneNumber.Location = New System.Drawing.Point(511, 68)
        Me.tbdvInspectorPhoneNumber.Mask = "(999) 000-0000"
        Me.tbdvInspectorPhoneNumber.Name = "tbdvInspectorPhoneNumber"
        Me.tbdvInspectorPhoneNumber.Size = New System.Drawing.Size(180, 20)
        Me.tbdvInspectorPhoneNumber.TabIndex = 13
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(80, 110)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(91, 13)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "Duration of Flood:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(400, 103)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(97, 13)
        Me.Label9.TabIndex = 95
        Me.Label9.Text = "Date of Inspection:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(402, 67)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(95, 13)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "Inspector's Phone:"
        '
        'cbdvDateOfInspection
        '
        Me.cbdvDateOfInspection.DateTime = New Date(1753, 1, 1, 0, 0, 0, 0)
        Me.cbdvDateOfInspection.Location = New System.Drawing.Point(511, 103)
        Me.cbdvDateOfInspection.MaskInput = "{LOC}mm/dd/yyyy"
        Me.cbdvDateOfInspection.Name = "cbdvDateOfInspection"
        Me.cbdvDateOfInspection.Size = New System.Drawing.Size(180, 21)
        Me.cbdvDateOfInspection.TabIndex = 14
        Me.cbdvDateOfInspection.Value = Nothing
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(405, 31)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(92, 13)
        Me.Label12.TabIndex = 5
        Me.Label12.Text = "Inspector's Name:"
        '
        'cbdvUnitOfMeasureTime
        '
        Me.cbdvUnitOfMeasureTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbdvUnitOfMeasureTime.FormattingEnabled = True
        Me.cbdvUnitOfMeasureTime.Items.AddRange(New Object() {"Select One", "Hours", "Days"})
        Me.cbdvUnitOfMeasureTime.Location = New System.Drawing.Point(242, 107)
        Me.cbdvUnitOfMeasureTime.Name = "cbdvUnitOfMeasureTime"
        Me.cbdvUnitOfMeasureTime.Size = New System.Drawing.Size(115, 21)
        Me.cbdvUnitOfMeasureTime.TabIndex = 10
        '
        'tbdvInspectedBy
        '
        Me.tbdvInspectedBy.Location = New System.Drawing.Point(511, 28)
        Me.tbdvInspectedBy.Name = "tbdvInspectedBy"
        Me.tbdvInspectedBy.Size = New System.Drawing.Size(180, 20)
        Me.tbdvInspectedBy.TabIndex = 12
        '
        'tbdvDurationOfFlood
        '
        Me.tbdvDurationOfFlood.Location = New System.Drawing.Point(177, 107)
        Me.tbdvDurationOfFlood.Name = "tbdvDurationOfFlood"
        Me.tbdvDurationOfFlood.Size = New System.Drawing.Size(42, 20)
        Me.tbdvDurationOfFlood.TabIndex = 9
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(76, 74)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(95, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Cause of Damage:"
        '
        'cbdvDateDamagedOccurred
        '
        Me.cbdvDateDamagedOccurred.DateTime = New Date(1753, 1, 1, 0, 0, 0, 0)
        Me.cbdvDateDamagedOccurred.Location = New System.Drawing.Point(177, 31)
        Me.cbdvDateDamagedOccurred.MaskInput = "{LOC}mm/dd/yyyy"
        Me.cbdvDateDamagedOccurred.Name = "cbdvDateDamagedOccurred"
        Me.cbdvDateDamagedOccurred.Size = New System.Drawing.Size(180, 21)
        Me.cbdvDateDamagedOccurred.TabIndex = 7
        Me.cbdvDateDamagedOccurred.Value = Nothing
        '
        'cbdvCounty
        '
        Me.cbdvCounty.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbdvCounty.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbdvCounty.FormattingEnabled = True
        Me.cbdvCounty.Location = New System.Drawing.Point(177, 94)
        Me.cbdvCounty.Name = "cbdvCounty"
        Me.cbdvCounty.Size = New System.Drawing.Size(183, 21)
        Me.cbdvCounty.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(128, 98)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(43, 13)
        Me.Label8.TabIndex = 81
        Me.Label8.Text = "County:"
        '
        'cbdvState
        '
        Me.cbdvState.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbdvState.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbdvState.FormattingEnabled = True
        Me.cbdvState.Location = New System.Drawing.Point(177, 65)
        Me.cbdvState.Name = "cbdvState"
        Me.cbdvState.Size = New System.Drawing.Size(183, 21)
        Me.cbdvState.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(136, 69)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 13)
        Me.Label7.TabIndex = 79
        Me.Label7.Text = "State:"
        '
        'tbdvDatum
        '
        Me.tbdvDatum.Location = New System.Drawing.Point(511, 92)
        Me.tbdvDatum.Name = "tbdvDatum"
        Me.tbdvDatum.Size = New System.Drawing.Size(180, 20)
        Me.tbdvDatum.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(456, 95)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Datum:"
        '
        'tbdvZip
        '
        Me.tbdvZip.Location = New System.Drawing.Point(511, 30)
        Me.tbdvZip.Name = "tbdvZip"
        Me.tbdvZip.Size = New System.Drawing.Size(180, 20)
        Me.tbdvZip.TabIndex = 4
        '
        'tbdvCity
        '
        Me.tbdvCity.Location = New System.Drawing.Point(177, 33)
        Me.tbdvCity.Name = "tbdvCity"
        Me.tbdvCity.Size = New System.Drawing.Size(183, 20)
        Me.tbdvCity.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(472, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(25, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Zip:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(144, 36)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "City:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(391, 66)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(106, 13)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "Year of Construction:"
        '
        'tbdvYearOfConstruction
        '
        Me.tbdvYearOfConstruction.Location = New System.Drawing.Point(511, 62)
        Me.tbdvYearOfConstruction.Name = "tbdvYearOfConstruction"
        Me.tbdvYearOfConstruction.Size = New System.Drawing.Size(180, 20)
        Me.tbdvYearOfConstruction.TabIndex = 5
        '
        'tbdvNFIPCommunityID
        '
        Me.tbdvNFIPCommunityID.Location = New System.Drawing.Point(174, 60)
        Me.tbdvNFIPCommunityID.Name = "tbdvNFIPCommunityID"
        Me.tbdvNFIPCommunityID.Size = New System.Drawing.Size(183, 20)
        Me.tbdvNFIPCommunityID.TabIndex = 16
        '
        'tbdvNFIPCommunityName
        '
        Me.tbdvNFIPCommunityName.Location = New System.Drawing.Point(174, 27)
        Me.tbdvNFIPCommunityName.Name = "tbdvNFIPCommunityName"
        Me.tbdvNFIPCommunityName.Size = New System.Drawing.Size(183, 20)
        Me.tbdvNFIPCommunityName.TabIndex = 15
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(49, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(119, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "NFIP Community Name:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(66, 62)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(102, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "NFIP Community ID:"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(390, 96)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(209, 13)
        Me.Label60.TabIndex = 108
        Me.Label60.Text = "Space for Community Specific Information: "
        '
        'cbdvDateOfFirmPanel
        '
        Me.cbdvDateOfFirmPanel.DateTime = New Date(1753, 1, 1, 0, 0, 0, 0)
        Me.cbdvDateOfFirmPanel.Location = New System.Drawing.Point(174, 199)
        Me.cbdvDateOfFirmPanel.MaskInput = "{LOC}mm/dd/yyyy"
        Me.cbdvDateOfFirmPanel.Name = "cbdvDateOfFirmPanel"
        Me.cbdvDateOfFirmPanel.Size = New System.Drawing.Size(183, 21)
        Me.cbdvDateOfFirmPanel.TabIndex = 20
        Me.cbdvDateOfFirmPanel.Value = Nothing
        '
        'cbdvFirmZone
        '
        Me.cbdvFirmZone.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbdvFirmZone.FormattingEnabled = True
        Me.cbdvFirmZone.ItemHeight = 13
        Me.cbdvFirmZone.Location = New System.Drawing.Point(174, 162)
        Me.cbdvFirmZone.Name = "cbdvFirmZone"
        Me.cbdvFirmZone.Size = New System.Drawing.Size(183, 21)
        Me.cbdvFirmZone.TabIndex = 19
        '
        'tbdvFirmPanelNumber
        '
        Me.tbdvFirmPanelNumber.Location = New System.Drawing.Point(174, 92)
        Me.tbdvFirmPanelNumber.Name = "tbdvFirmPanelNumber"
        Me.tbdvFirmPanelNumber.Size = New System.Drawing.Size(183, 20)
        Me.tbdvFirmPanelNumber.TabIndex = 17
        '
        'lbFirmPanelNumber
        '
        Me.lbFirmPanelNumber.AutoSize = True
        Me.lbFirmPanelNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFirmPanelNumber.Location = New System.Drawing.Point(62, 96)
        Me.lbFirmPanelNumber.Name = "lbFirmPanelNumber"
        Me.lbFirmPanelNumber.Size = New System.Drawing.Size(106, 13)
        Me.lbFirmPanelNumber.TabIndex = 109
        Me.lbFirmPanelNumber.Text = "FIRM Panel Number:"
        '
        'rtbdvCommunityUse
        '
        Me.rtbdvCommunityUse.Location = New System.Drawing.Point(393, 112)
        Me.rtbdvCommunityUse.Name = "rtbdvCommunityUse"
        Me.rtbdvCommunityUse.Size = New System.Drawing.Size(325, 108)
        Me.rtbdvCommunityUse.TabIndex = 23
        Me.rtbdvCommunityUse.Text = ""
        '
        'cbdvFW
        '
        Me.cbdvFW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbdvFW.FormattingEnabled = True
        Me.cbdvFW.Location = New System.Drawing.Point(544, 60)
        Me.cbdvFW.Name = "cbdvFW"
        Me.cbdvFW.Size = New System.Drawing.Size(177, 21)
        Me.cbdvFW.TabIndex = 22
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(132, 126)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(36, 13)
        Me.Label58.TabIndex = 103
        Me.Label58.Text = "Suffix:"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(64, 202)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(104, 13)
        Me.Label57.TabIndex = 104
        Me.Label57.Text = "Date of FIRM Panel:"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(428, 27)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(110, 13)
        Me.Label55.TabIndex = 106
        Me.Label55.Text = "Base Flood Elevation:"
        '
        'tbdvBFE
        '
        Me.tbdvBFE.Location = New System.Drawing.Point(544, 24)
        Me.tbdvBFE.Name = "tbdvBFE"
        Me.tbdvBFE.Size = New System.Drawing.Size(177, 20)
        Me.tbdvBFE.TabIndex = 21
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(429, 64)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(109, 13)
        Me.Label54.TabIndex = 107
        Me.Label54.Text = "Regulatory Floodway:"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(104, 167)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(64, 13)
        Me.Label56.TabIndex = 105
        Me.Label56.Text = "FIRM Zone:"
        '
        'cbdvSuffix
        '
        Me.cbdvSuffix.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbdvSuffix.FormattingEnabled = True
        Me.cbdvSuffix.Items.AddRange(New Object() {"None", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"})
        Me.cbdvSuffix.Location = New System.Drawing.Point(174, 124)
        Me.cbdvSuffix.Name = "cbdvSuffix"
        Me.cbdvSuffix.Size = New System.Drawing.Size(183, 21)
        Me.cbdvSuffix.TabIndex = 18
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cbdvCounty)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.tbdvYearOfConstruction)
        Me.GroupBox1.Controls.Add(Me.cbdvState)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.tbdvDatum)
        Me.GroupBox1.Controls.Add(Me.tbdvCity)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.tbdvZip)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 11)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(751, 130)
        Me.GroupBox1.TabIndex = 24
        Me.GroupBox1.Text = "Default Values for Address / Structure Information"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.tbdvNFIPCommunityName)
        Me.GroupBox3.Controls.Add(Me.Label56)
        Me.GroupBox3.Controls.Add(Me.cbdvSuffix)
        Me.GroupBox3.Controls.Add(Me.Label57)
        Me.GroupBox3.Controls.Add(Me.cbdvFW)
        Me.GroupBox3.Controls.Add(Me.tbdvFirmPanelNumber)
        Me.GroupBox3.Controls.Add(Me.Label55)
        Me.GroupBox3.Controls.Add(Me.lbFirmPanelNumber)
        Me.GroupBox3.Controls.Add(Me.Label54)
        Me.GroupBox3.Controls.Add(Me.cbdvFirmZone)
        Me.GroupBox3.Controls.Add(Me.Label58)
        Me.GroupBox3.Controls.Add(Me.Label60)
        Me.GroupBox3.Controls.Add(Me.cbdvDateOfFirmPanel)
        Me.GroupBox3.Controls.Add(Me.tbdvBFE)
        Me.GroupBox3.Controls.Add(Me.tbdvNFIPCommunityID)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.rtbdvCommunityUse)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 326)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(751, 234)
        Me.GroupBox3.TabIndex = 26
        Me.GroupBox3.Text = "Default Values for NFIP Information"
        '
        'btndvClear
        '
        Me.btndvClear.Location = New System.Drawing.Point(498, 568)
        Me.btndvClear.Name = "btndvClear"
        Me.btndvClear.Size = New System.Drawing.Size(103, 23)
        Me.btndvClear.TabIndex = 27
        Me.btndvClear.Text = "Clear All Values"
        '
        'btndvSave
        '
        Me.btndvSave.Location = New System.Drawing.Point(688, 568)
        Me.btndvSave.Name = "btndvSave"
        Me.btndvSave.Size = New System.Drawing.Size(75, 23)
        Me.btndvSave.TabIndex = 29
        Me.btndvSave.Text = "Save"
        '
        'btndvDelete
        '
        Me.btndvDelete.Location = New System.Drawing.Point(607, 568)
        Me.btndvDelete.Name = "btndvDelete"
        Me.btndvDelete.Size = New System.Drawing.Size(75, 23)
        Me.btndvDelete.TabIndex = 28
        Me.btndvDelete.Text = "Delete"
        '
        'frmDefaultValues
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(775, 596)
        Me.Controls.Add(Me.btndvDelete)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btndvSave)
        Me.Controls.Add(Me.btndvClear)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDefaultValues"
        Me.Text = "Enter Default Values for Assessments"
        CType(Me.GroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.cbdvDateOfInspection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbdvDateDamagedOccurred, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbdvDateOfFirmPanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.GroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tbdvNFIPCommunityName As System.Windows.Forms.TextBox
    Friend WithEvents tbdvZip As System.Windows.Forms.TextBox
    Friend WithEvents tbdvCity As System.Windows.Forms.TextBox
    Friend WithEvents tbdvDatum As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbdvNFIPCommunityID As System.Windows.Forms.TextBox
    Friend WithEvents cbdvCounty As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cbdvState As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tbdvYearOfConstruction As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents tbdvInspectedBy As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cbdvDateDamagedOccurred As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents cbdvUnitOfMeasureTime As System.Windows.Forms.ComboBox
    Friend WithEvents tbdvDurationOfFlood As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cbdvDateOfInspection As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents tbdvInspectorPhoneNumber As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents cbdvDateOfFirmPanel As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents cbdvFirmZone As System.Windows.Forms.ComboBox
    Friend WithEvents tbdvFirmPanelNumber As System.Windows.Forms.TextBox
    Friend WithEvents lbFirmPanelNumber As System.Windows.Forms.Label
    Friend WithEvents rtbdvCommunityUse As System.Windows.Forms.RichTextBox
    Friend WithEvents cbdvFW As System.Windows.Forms.ComboBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents tbdvBFE As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents cbdvCauseOfDamage As System.Windows.Forms.ComboBox
    Friend WithEvents cbdvSuffix As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents GroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents GroupBox3 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents btndvClear As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btndvSave As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btndvDelete As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents tbdvLocalMultiplier As System.Windows.Forms.TextBox
End Class
