<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPropertyPreview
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPropertyPreview))
        Me.tbState = New System.Windows.Forms.TextBox
        Me.tbCounty = New System.Windows.Forms.TextBox
        Me.tbStreetSuffix = New System.Windows.Forms.TextBox
        Me.tbPhoneNumber = New System.Windows.Forms.MaskedTextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.tbZipCode = New System.Windows.Forms.TextBox
        Me.tbCity = New System.Windows.Forms.TextBox
        Me.tbAddressLine2 = New System.Windows.Forms.TextBox
        Me.tbAddressLine1 = New System.Windows.Forms.TextBox
        Me.tbLastName = New System.Windows.Forms.TextBox
        Me.tbFirstName = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.tbRegFloodWay = New System.Windows.Forms.TextBox
        Me.tbDateOfFirmPanel = New System.Windows.Forms.TextBox
        Me.tbFirmZone = New System.Windows.Forms.TextBox
        Me.tbSuffix = New System.Windows.Forms.TextBox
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
        Me.tbSubdivision = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.tbFloorElevation = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.tbStructureType = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.tbLatitude = New System.Windows.Forms.TextBox
        Me.tbLongitude = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.tbYear = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.tbLot = New System.Windows.Forms.TextBox
        Me.tbParcel = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.gbCF1 = New System.Windows.Forms.GroupBox
        Me.btCF1Remove = New Infragistics.Win.Misc.UltraButton
        Me.tbCustomField1 = New System.Windows.Forms.TextBox
        Me.lbCustomField1 = New System.Windows.Forms.Label
        Me.gbCF2 = New System.Windows.Forms.GroupBox
        Me.btCF2Remove = New Infragistics.Win.Misc.UltraButton
        Me.tbCustomField2 = New System.Windows.Forms.TextBox
        Me.lbCustomField2 = New System.Windows.Forms.Label
        Me.gbCF3 = New System.Windows.Forms.GroupBox
        Me.btCF3Remove = New Infragistics.Win.Misc.UltraButton
        Me.tbCustomField3 = New System.Windows.Forms.TextBox
        Me.lbCustomField3 = New System.Windows.Forms.Label
        Me.tbSquareFoot = New System.Windows.Forms.TextBox
        Me.bcgWorker = New System.ComponentModel.BackgroundWorker
        Me.UcPossibleMatches1 = New ZenveNor.ucPossibleMatches
        Me.GroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.GroupBox3 = New Infragistics.Win.Misc.UltraGroupBox
        Me.GroupBox2 = New Infragistics.Win.Misc.UltraGroupBox
        Me.btNewAssesment = New Infragistics.Win.Misc.UltraButton
        Me.GroupBox4 = New Infragistics.Win.Misc.UltraGroupBox
        Me.GroupBox5 = New Infragistics.Win.Misc.UltraGroupBox
        Me.gbCF1.SuspendLayout()
        Me.gbCF2.SuspendLayout()
        Me.gbCF3.SuspendLayout()
        CType(Me.GroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.GroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.GroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.GroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.GroupBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbState
        '
        Me.tbState.Enabled = False
        Me.tbState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbState.Location = New System.Drawing.Point(475, 56)
        Me.tbState.Name = "tbState"
        Me.tbState.Size = New System.Drawing.Size(173, 20)
        Me.tbState.TabIndex = 8
        '
        'tbCounty
        '
        Me.tbCounty.Enabled = False
        Me.tbCounty.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCounty.Location = New System.Drawing.Point(475, 88)
        Me.tbCounty.Name = "tbCounty"
        Me.tbCounty.Size = New System.Drawing.Size(173, 20)
        Me.tbCounty.TabIndex = 7
        '
        'tbStreetSuffix
        '
        Me.tbStreetSuffix.Enabled = False
        Me.tbStreetSuffix.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbStreetSuffix.Location = New System.Drawing.Point(154, 138)
        Me.tbStreetSuffix.Name = "tbStreetSuffix"
        Me.tbStreetSuffix.Size = New System.Drawing.Size(150, 20)
        Me.tbStreetSuffix.TabIndex = 5
        '
        'tbPhoneNumber
        '
        Me.tbPhoneNumber.Enabled = False
        Me.tbPhoneNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPhoneNumber.Location = New System.Drawing.Point(475, 144)
        Me.tbPhoneNumber.Mask = "(999) 000-0000"
        Me.tbPhoneNumber.Name = "tbPhoneNumber"
        Me.tbPhoneNumber.Size = New System.Drawing.Size(173, 20)
        Me.tbPhoneNumber.TabIndex = 10
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(330, 148)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(78, 13)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "Phone Number"
        '
        'tbZipCode
        '
        Me.tbZipCode.Enabled = False
        Me.tbZipCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbZipCode.Location = New System.Drawing.Point(475, 116)
        Me.tbZipCode.Name = "tbZipCode"
        Me.tbZipCode.Size = New System.Drawing.Size(173, 20)
        Me.tbZipCode.TabIndex = 9
        '
        'tbCity
        '
        Me.tbCity.Enabled = False
        Me.tbCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCity.Location = New System.Drawing.Point(475, 28)
        Me.tbCity.Name = "tbCity"
        Me.tbCity.Size = New System.Drawing.Size(173, 20)
        Me.tbCity.TabIndex = 6
        '
        'tbAddressLine2
        '
        Me.tbAddressLine2.Enabled = False
        Me.tbAddressLine2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAddressLine2.Location = New System.Drawing.Point(154, 113)
        Me.tbAddressLine2.Name = "tbAddressLine2"
        Me.tbAddressLine2.Size = New System.Drawing.Size(150, 20)
        Me.tbAddressLine2.TabIndex = 4
        '
        'tbAddressLine1
        '
        Me.tbAddressLine1.Enabled = False
        Me.tbAddressLine1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAddressLine1.Location = New System.Drawing.Point(154, 86)
        Me.tbAddressLine1.Name = "tbAddressLine1"
        Me.tbAddressLine1.Size = New System.Drawing.Size(150, 20)
        Me.tbAddressLine1.TabIndex = 3
        '
        'tbLastName
        '
        Me.tbLastName.Enabled = False
        Me.tbLastName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbLastName.Location = New System.Drawing.Point(154, 56)
        Me.tbLastName.Name = "tbLastName"
        Me.tbLastName.Size = New System.Drawing.Size(150, 20)
        Me.tbLastName.TabIndex = 2
        '
        'tbFirstName
        '
        Me.tbFirstName.Enabled = False
        Me.tbFirstName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbFirstName.Location = New System.Drawing.Point(154, 28)
        Me.tbFirstName.Name = "tbFirstName"
        Me.tbFirstName.Size = New System.Drawing.Size(150, 20)
        Me.tbFirstName.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(332, 119)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 13)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Zip Code"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(332, 59)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(32, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "State"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(332, 89)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "County"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(332, 31)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(24, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "City"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 145)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Street Suffix"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 116)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(76, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Address Street"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 89)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Address Number"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Owner's Last Name"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Owner's First Name"
        '
        'tbRegFloodWay
        '
        Me.tbRegFloodWay.Enabled = False
        Me.tbRegFloodWay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbRegFloodWay.Location = New System.Drawing.Point(476, 108)
        Me.tbRegFloodWay.Name = "tbRegFloodWay"
        Me.tbRegFloodWay.Size = New System.Drawing.Size(173, 20)
        Me.tbRegFloodWay.TabIndex = 8
        '
        'tbDateOfFirmPanel
        '
        Me.tbDateOfFirmPanel.Enabled = False
        Me.tbDateOfFirmPanel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDateOfFirmPanel.Location = New System.Drawing.Point(476, 81)
        Me.tbDateOfFirmPanel.Name = "tbDateOfFirmPanel"
        Me.tbDateOfFirmPanel.Size = New System.Drawing.Size(173, 20)
        Me.tbDateOfFirmPanel.TabIndex = 7
        '
        'tbFirmZone
        '
        Me.tbFirmZone.Enabled = False
        Me.tbFirmZone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbFirmZone.Location = New System.Drawing.Point(475, 55)
        Me.tbFirmZone.Name = "tbFirmZone"
        Me.tbFirmZone.Size = New System.Drawing.Size(173, 20)
        Me.tbFirmZone.TabIndex = 6
        '
        'tbSuffix
        '
        Me.tbSuffix.Enabled = False
        Me.tbSuffix.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSuffix.Location = New System.Drawing.Point(475, 29)
        Me.tbSuffix.Name = "tbSuffix"
        Me.tbSuffix.Size = New System.Drawing.Size(173, 20)
        Me.tbSuffix.TabIndex = 5
        '
        'tbBFE
        '
        Me.tbBFE.Enabled = False
        Me.tbBFE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbBFE.Location = New System.Drawing.Point(154, 112)
        Me.tbBFE.Name = "tbBFE"
        Me.tbBFE.Size = New System.Drawing.Size(150, 20)
        Me.tbBFE.TabIndex = 4
        '
        'tbFirmPanelNumber
        '
        Me.tbFirmPanelNumber.Enabled = False
        Me.tbFirmPanelNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbFirmPanelNumber.Location = New System.Drawing.Point(154, 85)
        Me.tbFirmPanelNumber.Name = "tbFirmPanelNumber"
        Me.tbFirmPanelNumber.Size = New System.Drawing.Size(150, 20)
        Me.tbFirmPanelNumber.TabIndex = 3
        '
        'tbCommunityID
        '
        Me.tbCommunityID.Enabled = False
        Me.tbCommunityID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCommunityID.Location = New System.Drawing.Point(154, 55)
        Me.tbCommunityID.Name = "tbCommunityID"
        Me.tbCommunityID.Size = New System.Drawing.Size(150, 20)
        Me.tbCommunityID.TabIndex = 2
        '
        'tbCommunityName
        '
        Me.tbCommunityName.Enabled = False
        Me.tbCommunityName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCommunityName.Location = New System.Drawing.Point(154, 29)
        Me.tbCommunityName.Name = "tbCommunityName"
        Me.tbCommunityName.Size = New System.Drawing.Size(150, 20)
        Me.tbCommunityName.TabIndex = 1
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(326, 113)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(106, 13)
        Me.Label20.TabIndex = 8
        Me.Label20.Text = "Regulatory Floodway"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(327, 88)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(101, 13)
        Me.Label19.TabIndex = 7
        Me.Label19.Text = "Date of FIRM Panel"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(327, 59)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(61, 13)
        Me.Label18.TabIndex = 6
        Me.Label18.Text = "FIRM Zone"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(327, 32)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(33, 13)
        Me.Label17.TabIndex = 5
        Me.Label17.Text = "Suffix"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(12, 115)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(107, 13)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "Base Flood Elevation"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(12, 88)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(103, 13)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "FIRM Panel Number"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(12, 59)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 13)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Community ID"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(12, 32)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(89, 13)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Community Name"
        '
        'tbSubdivision
        '
        Me.tbSubdivision.Enabled = False
        Me.tbSubdivision.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSubdivision.Location = New System.Drawing.Point(476, 28)
        Me.tbSubdivision.Name = "tbSubdivision"
        Me.tbSubdivision.Size = New System.Drawing.Size(173, 20)
        Me.tbSubdivision.TabIndex = 5
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(330, 31)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(61, 13)
        Me.Label21.TabIndex = 30
        Me.Label21.Text = "Subdivision"
        '
        'tbFloorElevation
        '
        Me.tbFloorElevation.Enabled = False
        Me.tbFloorElevation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbFloorElevation.Location = New System.Drawing.Point(162, 60)
        Me.tbFloorElevation.Name = "tbFloorElevation"
        Me.tbFloorElevation.Size = New System.Drawing.Size(143, 20)
        Me.tbFloorElevation.TabIndex = 2
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(13, 65)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(99, 13)
        Me.Label12.TabIndex = 28
        Me.Label12.Text = "First Floor Elevation"
        '
        'tbStructureType
        '
        Me.tbStructureType.Enabled = False
        Me.tbStructureType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbStructureType.Location = New System.Drawing.Point(162, 28)
        Me.tbStructureType.Name = "tbStructureType"
        Me.tbStructureType.Size = New System.Drawing.Size(143, 20)
        Me.tbStructureType.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(13, 35)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(77, 13)
        Me.Label11.TabIndex = 26
        Me.Label11.Text = "Structure Type"
        '
        'tbLatitude
        '
        Me.tbLatitude.Enabled = False
        Me.tbLatitude.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbLatitude.Location = New System.Drawing.Point(162, 88)
        Me.tbLatitude.Name = "tbLatitude"
        Me.tbLatitude.Size = New System.Drawing.Size(143, 20)
        Me.tbLatitude.TabIndex = 4
        '
        'tbLongitude
        '
        Me.tbLongitude.Enabled = False
        Me.tbLongitude.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbLongitude.Location = New System.Drawing.Point(162, 120)
        Me.tbLongitude.Name = "tbLongitude"
        Me.tbLongitude.Size = New System.Drawing.Size(143, 20)
        Me.tbLongitude.TabIndex = 3
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(13, 91)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(45, 13)
        Me.Label23.TabIndex = 23
        Me.Label23.Text = "Latitude"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(13, 121)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(54, 13)
        Me.Label24.TabIndex = 22
        Me.Label24.Text = "Longitude"
        '
        'tbYear
        '
        Me.tbYear.Enabled = False
        Me.tbYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbYear.Location = New System.Drawing.Point(476, 120)
        Me.tbYear.Name = "tbYear"
        Me.tbYear.Size = New System.Drawing.Size(173, 20)
        Me.tbYear.TabIndex = 8
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(330, 121)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(103, 13)
        Me.Label25.TabIndex = 21
        Me.Label25.Text = "Year of Construction"
        '
        'tbLot
        '
        Me.tbLot.Enabled = False
        Me.tbLot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbLot.Location = New System.Drawing.Point(476, 88)
        Me.tbLot.Name = "tbLot"
        Me.tbLot.Size = New System.Drawing.Size(173, 20)
        Me.tbLot.TabIndex = 7
        '
        'tbParcel
        '
        Me.tbParcel.Enabled = False
        Me.tbParcel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbParcel.Location = New System.Drawing.Point(476, 56)
        Me.tbParcel.Name = "tbParcel"
        Me.tbParcel.Size = New System.Drawing.Size(173, 20)
        Me.tbParcel.TabIndex = 6
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(327, 91)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(62, 13)
        Me.Label26.TabIndex = 10
        Me.Label26.Text = "Lot Number"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(327, 61)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(77, 13)
        Me.Label27.TabIndex = 9
        Me.Label27.Text = "Parcel Number"
        '
        'gbCF1
        '
        Me.gbCF1.Controls.Add(Me.btCF1Remove)
        Me.gbCF1.Controls.Add(Me.tbCustomField1)
        Me.gbCF1.Controls.Add(Me.lbCustomField1)
        Me.gbCF1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCF1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.gbCF1.Location = New System.Drawing.Point(14, 19)
        Me.gbCF1.Name = "gbCF1"
        Me.gbCF1.Size = New System.Drawing.Size(157, 113)
        Me.gbCF1.TabIndex = 10
        Me.gbCF1.TabStop = False
        Me.gbCF1.Visible = False
        '
        'btCF1Remove
        '
        Me.btCF1Remove.Location = New System.Drawing.Point(37, 63)
        Me.btCF1Remove.Name = "btCF1Remove"
        Me.btCF1Remove.Size = New System.Drawing.Size(85, 23)
        Me.btCF1Remove.TabIndex = 4
        Me.btCF1Remove.Text = "Remove"
        '
        'tbCustomField1
        '
        Me.tbCustomField1.Enabled = False
        Me.tbCustomField1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCustomField1.Location = New System.Drawing.Point(10, 29)
        Me.tbCustomField1.Name = "tbCustomField1"
        Me.tbCustomField1.Size = New System.Drawing.Size(135, 20)
        Me.tbCustomField1.TabIndex = 0
        '
        'lbCustomField1
        '
        Me.lbCustomField1.AutoSize = True
        Me.lbCustomField1.Location = New System.Drawing.Point(7, 96)
        Me.lbCustomField1.Name = "lbCustomField1"
        Me.lbCustomField1.Size = New System.Drawing.Size(28, 13)
        Me.lbCustomField1.TabIndex = 1
        Me.lbCustomField1.Text = "Test"
        '
        'gbCF2
        '
        Me.gbCF2.Controls.Add(Me.btCF2Remove)
        Me.gbCF2.Controls.Add(Me.tbCustomField2)
        Me.gbCF2.Controls.Add(Me.lbCustomField2)
        Me.gbCF2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCF2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.gbCF2.Location = New System.Drawing.Point(14, 138)
        Me.gbCF2.Name = "gbCF2"
        Me.gbCF2.Size = New System.Drawing.Size(157, 113)
        Me.gbCF2.TabIndex = 11
        Me.gbCF2.TabStop = False
        Me.gbCF2.Visible = False
        '
        'btCF2Remove
        '
        Me.btCF2Remove.Location = New System.Drawing.Point(39, 63)
        Me.btCF2Remove.Name = "btCF2Remove"
        Me.btCF2Remove.Size = New System.Drawing.Size(87, 23)
        Me.btCF2Remove.TabIndex = 5
        Me.btCF2Remove.Text = "Remove"
        '
        'tbCustomField2
        '
        Me.tbCustomField2.Enabled = False
        Me.tbCustomField2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCustomField2.Location = New System.Drawing.Point(8, 29)
        Me.tbCustomField2.Name = "tbCustomField2"
        Me.tbCustomField2.Size = New System.Drawing.Size(135, 20)
        Me.tbCustomField2.TabIndex = 0
        '
        'lbCustomField2
        '
        Me.lbCustomField2.AutoSize = True
        Me.lbCustomField2.Location = New System.Drawing.Point(12, 96)
        Me.lbCustomField2.Name = "lbCustomField2"
        Me.lbCustomField2.Size = New System.Drawing.Size(35, 13)
        Me.lbCustomField2.TabIndex = 2
        Me.lbCustomField2.Text = "ZTest"
        '
        'gbCF3
        '
        Me.gbCF3.Controls.Add(Me.btCF3Remove)
        Me.gbCF3.Controls.Add(Me.tbCustomField3)
        Me.gbCF3.Controls.Add(Me.lbCustomField3)
        Me.gbCF3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCF3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.gbCF3.Location = New System.Drawing.Point(14, 257)
        Me.gbCF3.Name = "gbCF3"
        Me.gbCF3.Size = New System.Drawing.Size(157, 113)
        Me.gbCF3.TabIndex = 12
        Me.gbCF3.TabStop = False
        Me.gbCF3.Visible = False
        '
        'btCF3Remove
        '
        Me.btCF3Remove.Location = New System.Drawing.Point(35, 63)
        Me.btCF3Remove.Name = "btCF3Remove"
        Me.btCF3Remove.Size = New System.Drawing.Size(87, 23)
        Me.btCF3Remove.TabIndex = 6
        Me.btCF3Remove.Text = "Remove"
        '
        'tbCustomField3
        '
        Me.tbCustomField3.Enabled = False
        Me.tbCustomField3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCustomField3.Location = New System.Drawing.Point(10, 29)
        Me.tbCustomField3.Name = "tbCustomField3"
        Me.tbCustomField3.Size = New System.Drawing.Size(135, 20)
        Me.tbCustomField3.TabIndex = 0
        '
        'lbCustomField3
        '
        Me.lbCustomField3.AutoSize = True
        Me.lbCustomField3.Location = New System.Drawing.Point(7, 96)
        Me.lbCustomField3.Name = "lbCustomField3"
        Me.lbCustomField3.Size = New System.Drawing.Size(28, 13)
        Me.lbCustomField3.TabIndex = 3
        Me.lbCustomField3.Text = "Test"
        '
        'tbSquareFoot
        '
        Me.tbSquareFoot.Enabled = False
        Me.tbSquareFoot.Location = New System.Drawing.Point(22, 49)
        Me.tbSquareFoot.Name = "tbSquareFoot"
        Me.tbSquareFoot.Size = New System.Drawing.Size(133, 20)
        Me.tbSquareFoot.TabIndex = 0
        '
        'UcPossibleMatches1
        '
        Me.UcPossibleMatches1.Location = New System.Drawing.Point(44, 571)
        Me.UcPossibleMatches1.Name = "UcPossibleMatches1"
        Me.UcPossibleMatches1.Size = New System.Drawing.Size(758, 220)
        Me.UcPossibleMatches1.TabIndex = 7
        Me.UcPossibleMatches1.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.tbState)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.tbCounty)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.tbStreetSuffix)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.tbPhoneNumber)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.tbZipCode)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.tbCity)
        Me.GroupBox1.Controls.Add(Me.tbAddressLine2)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.tbAddressLine1)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.tbLastName)
        Me.GroupBox1.Controls.Add(Me.tbFirstName)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GroupBox1.Location = New System.Drawing.Point(33, 21)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(661, 173)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.Text = "Property Address"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.tbSubdivision)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.Label27)
        Me.GroupBox3.Controls.Add(Me.tbFloorElevation)
        Me.GroupBox3.Controls.Add(Me.Label26)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.tbLatitude)
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.Controls.Add(Me.tbParcel)
        Me.GroupBox3.Controls.Add(Me.tbStructureType)
        Me.GroupBox3.Controls.Add(Me.tbLot)
        Me.GroupBox3.Controls.Add(Me.Label25)
        Me.GroupBox3.Controls.Add(Me.tbYear)
        Me.GroupBox3.Controls.Add(Me.tbLongitude)
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GroupBox3.Location = New System.Drawing.Point(33, 210)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(661, 155)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.Text = "Property Information"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.tbRegFloodWay)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.tbDateOfFirmPanel)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.tbFirmZone)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.tbSuffix)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.tbBFE)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.tbFirmPanelNumber)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.tbCommunityID)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.tbCommunityName)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GroupBox2.Location = New System.Drawing.Point(33, 371)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(661, 141)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.Text = "NFIP Information"
        '
        'btNewAssesment
        '
        Me.btNewAssesment.Location = New System.Drawing.Point(321, 532)
        Me.btNewAssesment.Name = "btNewAssesment"
        Me.btNewAssesment.Size = New System.Drawing.Size(169, 23)
        Me.btNewAssesment.TabIndex = 6
        Me.btNewAssesment.Text = "New Assessment"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.gbCF1)
        Me.GroupBox4.Controls.Add(Me.gbCF3)
        Me.GroupBox4.Controls.Add(Me.gbCF2)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GroupBox4.Location = New System.Drawing.Point(700, 20)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(182, 378)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.Text = "Custom Fields"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.tbSquareFoot)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GroupBox5.Location = New System.Drawing.Point(700, 405)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(182, 107)
        Me.GroupBox5.TabIndex = 5
        Me.GroupBox5.Text = "Square Footage"
        '
        'frmPropertyPreview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(903, 812)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.btNewAssesment)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.UcPossibleMatches1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPropertyPreview"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Base Property Information"
        Me.gbCF1.ResumeLayout(False)
        Me.gbCF1.PerformLayout()
        Me.gbCF2.ResumeLayout(False)
        Me.gbCF2.PerformLayout()
        Me.gbCF3.ResumeLayout(False)
        Me.gbCF3.PerformLayout()
        CType(Me.GroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.GroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.GroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.GroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.GroupBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tbZipCode As System.Windows.Forms.TextBox
    Friend WithEvents tbCity As System.Windows.Forms.TextBox
    Friend WithEvents tbAddressLine2 As System.Windows.Forms.TextBox
    Friend WithEvents tbAddressLine1 As System.Windows.Forms.TextBox
    Friend WithEvents tbLastName As System.Windows.Forms.TextBox
    Friend WithEvents tbFirstName As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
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
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents tbYear As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents tbLot As System.Windows.Forms.TextBox
    Friend WithEvents tbParcel As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents tbPhoneNumber As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents tbStructureType As System.Windows.Forms.TextBox
    Friend WithEvents tbFloorElevation As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents tbSubdivision As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents tbState As System.Windows.Forms.TextBox
    Friend WithEvents tbCounty As System.Windows.Forms.TextBox
    Friend WithEvents tbStreetSuffix As System.Windows.Forms.TextBox
    Friend WithEvents tbRegFloodWay As System.Windows.Forms.TextBox
    Friend WithEvents tbDateOfFirmPanel As System.Windows.Forms.TextBox
    Friend WithEvents tbFirmZone As System.Windows.Forms.TextBox
    Friend WithEvents tbSuffix As System.Windows.Forms.TextBox
    Friend WithEvents UcPossibleMatches1 As ucPossibleMatches
    Friend WithEvents gbCF1 As System.Windows.Forms.GroupBox
    Friend WithEvents tbCustomField1 As System.Windows.Forms.TextBox
    Friend WithEvents lbCustomField1 As System.Windows.Forms.Label
    Friend WithEvents gbCF2 As System.Windows.Forms.GroupBox
    Friend WithEvents tbCustomField2 As System.Windows.Forms.TextBox
    Friend WithEvents lbCustomField2 As System.Windows.Forms.Label
    Friend WithEvents gbCF3 As System.Windows.Forms.GroupBox
    Friend WithEvents tbCustomField3 As System.Windows.Forms.TextBox
    Friend WithEvents lbCustomField3 As System.Windows.Forms.Label
    Friend WithEvents tbSquareFoot As System.Windows.Forms.TextBox
    Friend WithEvents bcgWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents GroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents GroupBox3 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents GroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents btNewAssesment As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btCF1Remove As Infragistics.Win.Misc.UltraButton
    Friend WithEvents GroupBox4 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents btCF2Remove As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btCF3Remove As Infragistics.Win.Misc.UltraButton
    Friend WithEvents GroupBox5 As Infragistics.Win.Misc.UltraGroupBox
End Class
