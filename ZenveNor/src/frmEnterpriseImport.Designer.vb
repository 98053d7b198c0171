Imports Infragistics.Win.Misc

Partial Class frmEnterpriseImport
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEnterpriseImport))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.pnlMapping = New System.Windows.Forms.Panel()
        Me.btAttemptImport = New Infragistics.Win.Misc.UltraButton()
        Me.GroupBox31 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.cbTotalSqFt = New System.Windows.Forms.ComboBox()
        Me.tbTotalSqFt = New System.Windows.Forms.TextBox()
        Me.GroupBox32 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.cbDatum = New System.Windows.Forms.ComboBox()
        Me.tbDatum = New System.Windows.Forms.TextBox()
        Me.GroupBox29 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.cbFFE = New System.Windows.Forms.ComboBox()
        Me.tbFFE = New System.Windows.Forms.TextBox()
        Me.GroupBox30 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.cbSubdivision = New System.Windows.Forms.ComboBox()
        Me.tbSubdivision = New System.Windows.Forms.TextBox()
        Me.GroupBox20 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cbRegFloodway = New System.Windows.Forms.ComboBox()
        Me.tbRegFloodway = New System.Windows.Forms.TextBox()
        Me.GroupBox17 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cbDateOfFirmPanel = New System.Windows.Forms.ComboBox()
        Me.tbDateOfFirmPanel = New System.Windows.Forms.TextBox()
        Me.GroupBox24 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cbLatitude = New System.Windows.Forms.ComboBox()
        Me.tbLatitude = New System.Windows.Forms.TextBox()
        Me.GroupBox13 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cbCommunityID = New System.Windows.Forms.ComboBox()
        Me.tbCommunityID = New System.Windows.Forms.TextBox()
        Me.GroupBox18 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cbFirmZone = New System.Windows.Forms.ComboBox()
        Me.tbFirmZone = New System.Windows.Forms.TextBox()
        Me.GroupBox16 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cbSuffix = New System.Windows.Forms.ComboBox()
        Me.tbSuffix = New System.Windows.Forms.TextBox()
        Me.GroupBox28 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.cbPhoneNumber = New System.Windows.Forms.ComboBox()
        Me.tbPhoneNumber = New System.Windows.Forms.TextBox()
        Me.UltraGroupBox5 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.tbNonResidentialString = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.tbResidentialString = New System.Windows.Forms.TextBox()
        Me.tbStructureType = New System.Windows.Forms.TextBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.cbStructureType = New System.Windows.Forms.ComboBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.GroupBox19 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.cbBFE = New System.Windows.Forms.ComboBox()
        Me.tbBFE = New System.Windows.Forms.TextBox()
        Me.GroupBox15 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cbFirmPanel = New System.Windows.Forms.ComboBox()
        Me.tbFirmPanel = New System.Windows.Forms.TextBox()
        Me.GroupBox12 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.tbCommunityName = New System.Windows.Forms.TextBox()
        Me.cbCommunityName = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.GroupBox23 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cbLongitude = New System.Windows.Forms.ComboBox()
        Me.tbLongitude = New System.Windows.Forms.TextBox()
        Me.GroupBox14 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cbDateOfConstruction = New System.Windows.Forms.ComboBox()
        Me.tbYearOfConstruction = New System.Windows.Forms.TextBox()
        Me.GroupBox10 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cbCounty = New System.Windows.Forms.ComboBox()
        Me.tbCounty = New System.Windows.Forms.TextBox()
        Me.GroupBox9 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cbCity = New System.Windows.Forms.ComboBox()
        Me.tbCity = New System.Windows.Forms.TextBox()
        Me.GroupBox8 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.cbAddressLine2Parse = New System.Windows.Forms.ComboBox()
        Me.tbAddressLine2 = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.cbAddressLine2 = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox26 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.tbDirection = New System.Windows.Forms.TextBox()
        Me.cbDirection = New System.Windows.Forms.ComboBox()
        Me.GroupBox6 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cbParcelNumber = New System.Windows.Forms.ComboBox()
        Me.tbParcelNumber = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.cboOLNParse = New System.Windows.Forms.ComboBox()
        Me.tbOLNText = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cbOLN = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox21 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.cbZip = New System.Windows.Forms.ComboBox()
        Me.tbZip = New System.Windows.Forms.TextBox()
        Me.UltraGroupBox6 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cbState = New System.Windows.Forms.ComboBox()
        Me.tbState = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.cbUnit = New System.Windows.Forms.ComboBox()
        Me.tbUnit = New System.Windows.Forms.TextBox()
        Me.GroupBox25 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.cbStreetSuffixParse = New System.Windows.Forms.ComboBox()
        Me.tbStreetSuffix = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.cbStreetSuffix = New System.Windows.Forms.ComboBox()
        Me.GroupBox7 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.cbAddressLine1Parse = New System.Windows.Forms.ComboBox()
        Me.tbAddressLine1 = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.cbAddressLine1 = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.tbLotNumber = New System.Windows.Forms.TextBox()
        Me.cbLotNumber = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.cboOFNParse = New System.Windows.Forms.ComboBox()
        Me.tbOFNText = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbOFN = New System.Windows.Forms.ComboBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.tbRow16 = New System.Windows.Forms.TextBox()
        Me.tbRow15 = New System.Windows.Forms.TextBox()
        Me.tbRow14 = New System.Windows.Forms.TextBox()
        Me.tbRow13 = New System.Windows.Forms.TextBox()
        Me.tbRow12 = New System.Windows.Forms.TextBox()
        Me.tbRow11 = New System.Windows.Forms.TextBox()
        Me.tbRow10 = New System.Windows.Forms.TextBox()
        Me.tbRow9 = New System.Windows.Forms.TextBox()
        Me.tbRow8 = New System.Windows.Forms.TextBox()
        Me.tbRow7 = New System.Windows.Forms.TextBox()
        Me.tbRow6 = New System.Windows.Forms.TextBox()
        Me.tbRow5 = New System.Windows.Forms.TextBox()
        Me.tbRow4 = New System.Windows.Forms.TextBox()
        Me.tbRow3 = New System.Windows.Forms.TextBox()
        Me.tbRow2 = New System.Windows.Forms.TextBox()
        Me.tbRow1 = New System.Windows.Forms.TextBox()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.btRemoveCF2 = New Infragistics.Win.Misc.UltraButton()
        Me.btRemoveCF1 = New Infragistics.Win.Misc.UltraButton()
        Me.btAddField = New Infragistics.Win.Misc.UltraButton()
        Me.tbCustom2 = New System.Windows.Forms.TextBox()
        Me.tbCustom1 = New System.Windows.Forms.TextBox()
        Me.cbCustom2 = New System.Windows.Forms.ComboBox()
        Me.cbCustom1 = New System.Windows.Forms.ComboBox()
        Me.lbCustom2 = New System.Windows.Forms.Label()
        Me.lbCustom1 = New System.Windows.Forms.Label()
        Me.cbCustomeFields = New System.Windows.Forms.ComboBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pnlCSVFormat = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.btCSVImport = New Infragistics.Win.Misc.UltraButton()
        Me.btGetTable = New Infragistics.Win.Misc.UltraButton()
        Me.btFormatCSV = New Infragistics.Win.Misc.UltraButton()
        Me.lbExcelHeaders = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbWarning = New System.Windows.Forms.Label()
        Me.nupNumberOfColumns = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ugVerifiyCSV = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.cbValues = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbExelSheetName = New System.Windows.Forms.TextBox()
        Me.cbHeaders = New System.Windows.Forms.ComboBox()
        Me.lbExcelSheet = New System.Windows.Forms.Label()
        Me.lbAddHeaders = New System.Windows.Forms.Label()
        Me.tbColumnHeaders = New System.Windows.Forms.TextBox()
        Me.btAddHeaders = New System.Windows.Forms.Button()
        Me.bcgWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.btOpenFile = New Infragistics.Win.Misc.UltraButton()
        Me.pnlMapping.SuspendLayout()
        CType(Me.GroupBox31, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox31.SuspendLayout()
        CType(Me.GroupBox32, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox32.SuspendLayout()
        CType(Me.GroupBox29, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox29.SuspendLayout()
        CType(Me.GroupBox30, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox30.SuspendLayout()
        CType(Me.GroupBox20, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox20.SuspendLayout()
        CType(Me.GroupBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox17.SuspendLayout()
        CType(Me.GroupBox24, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox24.SuspendLayout()
        CType(Me.GroupBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox13.SuspendLayout()
        CType(Me.GroupBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox18.SuspendLayout()
        CType(Me.GroupBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox16.SuspendLayout()
        CType(Me.GroupBox28, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox28.SuspendLayout()
        CType(Me.UltraGroupBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox5.SuspendLayout()
        CType(Me.GroupBox19, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox19.SuspendLayout()
        CType(Me.GroupBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox15.SuspendLayout()
        CType(Me.GroupBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox12.SuspendLayout()
        CType(Me.GroupBox23, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox23.SuspendLayout()
        CType(Me.GroupBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox14.SuspendLayout()
        CType(Me.GroupBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        CType(Me.GroupBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        CType(Me.GroupBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        CType(Me.GroupBox26, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox26.SuspendLayout()
        CType(Me.GroupBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.GroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.GroupBox21, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox21.SuspendLayout()
        CType(Me.UltraGroupBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox6.SuspendLayout()
        CType(Me.GroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.GroupBox25, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox25.SuspendLayout()
        CType(Me.GroupBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        CType(Me.GroupBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.GroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.pnlCSVFormat.SuspendLayout()
        CType(Me.GroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nupNumberOfColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugVerifiyCSV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'pnlMapping
        '
        Me.pnlMapping.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlMapping.AutoScroll = True
        Me.pnlMapping.Controls.Add(Me.btAttemptImport)
        Me.pnlMapping.Controls.Add(Me.GroupBox31)
        Me.pnlMapping.Controls.Add(Me.GroupBox32)
        Me.pnlMapping.Controls.Add(Me.GroupBox29)
        Me.pnlMapping.Controls.Add(Me.GroupBox30)
        Me.pnlMapping.Controls.Add(Me.GroupBox20)
        Me.pnlMapping.Controls.Add(Me.GroupBox17)
        Me.pnlMapping.Controls.Add(Me.GroupBox24)
        Me.pnlMapping.Controls.Add(Me.GroupBox13)
        Me.pnlMapping.Controls.Add(Me.GroupBox18)
        Me.pnlMapping.Controls.Add(Me.GroupBox16)
        Me.pnlMapping.Controls.Add(Me.GroupBox28)
        Me.pnlMapping.Controls.Add(Me.UltraGroupBox5)
        Me.pnlMapping.Controls.Add(Me.GroupBox19)
        Me.pnlMapping.Controls.Add(Me.GroupBox15)
        Me.pnlMapping.Controls.Add(Me.GroupBox12)
        Me.pnlMapping.Controls.Add(Me.GroupBox23)
        Me.pnlMapping.Controls.Add(Me.GroupBox14)
        Me.pnlMapping.Controls.Add(Me.GroupBox10)
        Me.pnlMapping.Controls.Add(Me.GroupBox9)
        Me.pnlMapping.Controls.Add(Me.GroupBox8)
        Me.pnlMapping.Controls.Add(Me.GroupBox26)
        Me.pnlMapping.Controls.Add(Me.GroupBox6)
        Me.pnlMapping.Controls.Add(Me.GroupBox4)
        Me.pnlMapping.Controls.Add(Me.GroupBox21)
        Me.pnlMapping.Controls.Add(Me.UltraGroupBox6)
        Me.pnlMapping.Controls.Add(Me.GroupBox2)
        Me.pnlMapping.Controls.Add(Me.GroupBox25)
        Me.pnlMapping.Controls.Add(Me.GroupBox7)
        Me.pnlMapping.Controls.Add(Me.GroupBox5)
        Me.pnlMapping.Controls.Add(Me.GroupBox3)
        Me.pnlMapping.Controls.Add(Me.Label76)
        Me.pnlMapping.Controls.Add(Me.tbRow16)
        Me.pnlMapping.Controls.Add(Me.tbRow15)
        Me.pnlMapping.Controls.Add(Me.tbRow14)
        Me.pnlMapping.Controls.Add(Me.tbRow13)
        Me.pnlMapping.Controls.Add(Me.tbRow12)
        Me.pnlMapping.Controls.Add(Me.tbRow11)
        Me.pnlMapping.Controls.Add(Me.tbRow10)
        Me.pnlMapping.Controls.Add(Me.tbRow9)
        Me.pnlMapping.Controls.Add(Me.tbRow8)
        Me.pnlMapping.Controls.Add(Me.tbRow7)
        Me.pnlMapping.Controls.Add(Me.tbRow6)
        Me.pnlMapping.Controls.Add(Me.tbRow5)
        Me.pnlMapping.Controls.Add(Me.tbRow4)
        Me.pnlMapping.Controls.Add(Me.tbRow3)
        Me.pnlMapping.Controls.Add(Me.tbRow2)
        Me.pnlMapping.Controls.Add(Me.tbRow1)
        Me.pnlMapping.Controls.Add(Me.GroupBox22)
        Me.pnlMapping.Controls.Add(Me.Label4)
        Me.pnlMapping.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlMapping.Location = New System.Drawing.Point(12, 397)
        Me.pnlMapping.Name = "pnlMapping"
        Me.pnlMapping.Size = New System.Drawing.Size(945, 1906)
        Me.pnlMapping.TabIndex = 3
        Me.pnlMapping.Visible = False
        '
        'btAttemptImport
        '
        Me.btAttemptImport.Location = New System.Drawing.Point(339, 1839)
        Me.btAttemptImport.Name = "btAttemptImport"
        Me.btAttemptImport.Size = New System.Drawing.Size(173, 38)
        Me.btAttemptImport.TabIndex = 9
        Me.btAttemptImport.Text = "Import Data"
        '
        'GroupBox31
        '
        Me.GroupBox31.Controls.Add(Me.Label59)
        Me.GroupBox31.Controls.Add(Me.Label62)
        Me.GroupBox31.Controls.Add(Me.cbTotalSqFt)
        Me.GroupBox31.Controls.Add(Me.tbTotalSqFt)
        Me.GroupBox31.Location = New System.Drawing.Point(462, 1523)
        Me.GroupBox31.Name = "GroupBox31"
        Me.GroupBox31.Size = New System.Drawing.Size(453, 88)
        Me.GroupBox31.TabIndex = 30
        Me.GroupBox31.Text = "Total Square Footage"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(23, 60)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(81, 15)
        Me.Label59.TabIndex = 37
        Me.Label59.Text = "Select a Field"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(22, 31)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(83, 15)
        Me.Label62.TabIndex = 16
        Me.Label62.Text = "Mapped Field"
        '
        'cbTotalSqFt
        '
        Me.cbTotalSqFt.FormattingEnabled = True
        Me.cbTotalSqFt.Location = New System.Drawing.Point(174, 57)
        Me.cbTotalSqFt.Name = "cbTotalSqFt"
        Me.cbTotalSqFt.Size = New System.Drawing.Size(204, 21)
        Me.cbTotalSqFt.TabIndex = 0
        '
        'tbTotalSqFt
        '
        Me.tbTotalSqFt.Enabled = False
        Me.tbTotalSqFt.Location = New System.Drawing.Point(118, 28)
        Me.tbTotalSqFt.Name = "tbTotalSqFt"
        Me.tbTotalSqFt.Size = New System.Drawing.Size(260, 20)
        Me.tbTotalSqFt.TabIndex = 17
        '
        'GroupBox32
        '
        Me.GroupBox32.Controls.Add(Me.Label72)
        Me.GroupBox32.Controls.Add(Me.Label73)
        Me.GroupBox32.Controls.Add(Me.cbDatum)
        Me.GroupBox32.Controls.Add(Me.tbDatum)
        Me.GroupBox32.Location = New System.Drawing.Point(4, 1525)
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.Size = New System.Drawing.Size(449, 86)
        Me.GroupBox32.TabIndex = 29
        Me.GroupBox32.Text = "Datum"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.Location = New System.Drawing.Point(38, 58)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(81, 15)
        Me.Label72.TabIndex = 36
        Me.Label72.Text = "Select a Field"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.Location = New System.Drawing.Point(38, 29)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(83, 15)
        Me.Label73.TabIndex = 16
        Me.Label73.Text = "Mapped Field"
        '
        'cbDatum
        '
        Me.cbDatum.FormattingEnabled = True
        Me.cbDatum.Location = New System.Drawing.Point(149, 55)
        Me.cbDatum.Name = "cbDatum"
        Me.cbDatum.Size = New System.Drawing.Size(250, 21)
        Me.cbDatum.TabIndex = 0
        '
        'tbDatum
        '
        Me.tbDatum.Enabled = False
        Me.tbDatum.Location = New System.Drawing.Point(139, 26)
        Me.tbDatum.Name = "tbDatum"
        Me.tbDatum.Size = New System.Drawing.Size(260, 20)
        Me.tbDatum.TabIndex = 17
        '
        'GroupBox29
        '
        Me.GroupBox29.Controls.Add(Me.Label52)
        Me.GroupBox29.Controls.Add(Me.Label53)
        Me.GroupBox29.Controls.Add(Me.cbFFE)
        Me.GroupBox29.Controls.Add(Me.tbFFE)
        Me.GroupBox29.Location = New System.Drawing.Point(462, 1434)
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Size = New System.Drawing.Size(453, 88)
        Me.GroupBox29.TabIndex = 28
        Me.GroupBox29.Text = "First Floor Elevation"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(26, 59)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(81, 15)
        Me.Label52.TabIndex = 37
        Me.Label52.Text = "Select a Field"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(24, 30)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(83, 15)
        Me.Label53.TabIndex = 16
        Me.Label53.Text = "Mapped Field"
        '
        'cbFFE
        '
        Me.cbFFE.FormattingEnabled = True
        Me.cbFFE.Location = New System.Drawing.Point(178, 58)
        Me.cbFFE.Name = "cbFFE"
        Me.cbFFE.Size = New System.Drawing.Size(204, 21)
        Me.cbFFE.TabIndex = 0
        '
        'tbFFE
        '
        Me.tbFFE.Enabled = False
        Me.tbFFE.Location = New System.Drawing.Point(122, 29)
        Me.tbFFE.Name = "tbFFE"
        Me.tbFFE.Size = New System.Drawing.Size(260, 20)
        Me.tbFFE.TabIndex = 17
        '
        'GroupBox30
        '
        Me.GroupBox30.Controls.Add(Me.Label54)
        Me.GroupBox30.Controls.Add(Me.Label55)
        Me.GroupBox30.Controls.Add(Me.cbSubdivision)
        Me.GroupBox30.Controls.Add(Me.tbSubdivision)
        Me.GroupBox30.Location = New System.Drawing.Point(4, 1435)
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Size = New System.Drawing.Size(449, 86)
        Me.GroupBox30.TabIndex = 27
        Me.GroupBox30.Text = "Subdivision"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(40, 58)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(81, 15)
        Me.Label54.TabIndex = 36
        Me.Label54.Text = "Select a Field"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(40, 29)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(83, 15)
        Me.Label55.TabIndex = 16
        Me.Label55.Text = "Mapped Field"
        '
        'cbSubdivision
        '
        Me.cbSubdivision.FormattingEnabled = True
        Me.cbSubdivision.Location = New System.Drawing.Point(151, 55)
        Me.cbSubdivision.Name = "cbSubdivision"
        Me.cbSubdivision.Size = New System.Drawing.Size(250, 21)
        Me.cbSubdivision.TabIndex = 0
        '
        'tbSubdivision
        '
        Me.tbSubdivision.Enabled = False
        Me.tbSubdivision.Location = New System.Drawing.Point(141, 26)
        Me.tbSubdivision.Name = "tbSubdivision"
        Me.tbSubdivision.Size = New System.Drawing.Size(260, 20)
        Me.tbSubdivision.TabIndex = 17
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.Label50)
        Me.GroupBox20.Controls.Add(Me.Label25)
        Me.GroupBox20.Controls.Add(Me.cbRegFloodway)
        Me.GroupBox20.Controls.Add(Me.tbRegFloodway)
        Me.GroupBox20.Location = New System.Drawing.Point(462, 1344)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(453, 86)
        Me.GroupBox20.TabIndex = 26
        Me.GroupBox20.Text = "Regulatory Floodway"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(27, 57)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(81, 15)
        Me.Label50.TabIndex = 37
        Me.Label50.Text = "Select a Field"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(25, 28)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(83, 15)
        Me.Label25.TabIndex = 16
        Me.Label25.Text = "Mapped Field"
        '
        'cbRegFloodway
        '
        Me.cbRegFloodway.FormattingEnabled = True
        Me.cbRegFloodway.Location = New System.Drawing.Point(174, 54)
        Me.cbRegFloodway.Name = "cbRegFloodway"
        Me.cbRegFloodway.Size = New System.Drawing.Size(204, 21)
        Me.cbRegFloodway.TabIndex = 0
        '
        'tbRegFloodway
        '
        Me.tbRegFloodway.Enabled = False
        Me.tbRegFloodway.Location = New System.Drawing.Point(120, 27)
        Me.tbRegFloodway.Name = "tbRegFloodway"
        Me.tbRegFloodway.Size = New System.Drawing.Size(260, 20)
        Me.tbRegFloodway.TabIndex = 17
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.Label47)
        Me.GroupBox17.Controls.Add(Me.Label22)
        Me.GroupBox17.Controls.Add(Me.cbDateOfFirmPanel)
        Me.GroupBox17.Controls.Add(Me.tbDateOfFirmPanel)
        Me.GroupBox17.Location = New System.Drawing.Point(4, 1343)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(449, 86)
        Me.GroupBox17.TabIndex = 25
        Me.GroupBox17.Text = "Date of FIRM Panel"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(38, 58)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(81, 15)
        Me.Label47.TabIndex = 36
        Me.Label47.Text = "Select a Field"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(38, 29)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(83, 15)
        Me.Label22.TabIndex = 16
        Me.Label22.Text = "Mapped Field"
        '
        'cbDateOfFirmPanel
        '
        Me.cbDateOfFirmPanel.FormattingEnabled = True
        Me.cbDateOfFirmPanel.Location = New System.Drawing.Point(149, 55)
        Me.cbDateOfFirmPanel.Name = "cbDateOfFirmPanel"
        Me.cbDateOfFirmPanel.Size = New System.Drawing.Size(250, 21)
        Me.cbDateOfFirmPanel.TabIndex = 0
        '
        'tbDateOfFirmPanel
        '
        Me.tbDateOfFirmPanel.Enabled = False
        Me.tbDateOfFirmPanel.Location = New System.Drawing.Point(139, 26)
        Me.tbDateOfFirmPanel.Name = "tbDateOfFirmPanel"
        Me.tbDateOfFirmPanel.Size = New System.Drawing.Size(260, 20)
        Me.tbDateOfFirmPanel.TabIndex = 17
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.Label41)
        Me.GroupBox24.Controls.Add(Me.Label28)
        Me.GroupBox24.Controls.Add(Me.cbLatitude)
        Me.GroupBox24.Controls.Add(Me.tbLatitude)
        Me.GroupBox24.Location = New System.Drawing.Point(459, 812)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(453, 88)
        Me.GroupBox24.TabIndex = 16
        Me.GroupBox24.Text = "Latitude"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(27, 53)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(81, 15)
        Me.Label41.TabIndex = 27
        Me.Label41.Text = "Select a Field"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(25, 28)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(83, 15)
        Me.Label28.TabIndex = 16
        Me.Label28.Text = "Mapped Field"
        '
        'cbLatitude
        '
        Me.cbLatitude.FormattingEnabled = True
        Me.cbLatitude.Location = New System.Drawing.Point(135, 51)
        Me.cbLatitude.Name = "cbLatitude"
        Me.cbLatitude.Size = New System.Drawing.Size(250, 21)
        Me.cbLatitude.TabIndex = 0
        '
        'tbLatitude
        '
        Me.tbLatitude.Enabled = False
        Me.tbLatitude.Location = New System.Drawing.Point(126, 25)
        Me.tbLatitude.Name = "tbLatitude"
        Me.tbLatitude.Size = New System.Drawing.Size(260, 20)
        Me.tbLatitude.TabIndex = 17
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label43)
        Me.GroupBox13.Controls.Add(Me.Label18)
        Me.GroupBox13.Controls.Add(Me.cbCommunityID)
        Me.GroupBox13.Controls.Add(Me.tbCommunityID)
        Me.GroupBox13.Location = New System.Drawing.Point(462, 906)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(453, 88)
        Me.GroupBox13.TabIndex = 18
        Me.GroupBox13.Text = "Community NFIP ID"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(23, 60)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(81, 15)
        Me.Label43.TabIndex = 28
        Me.Label43.Text = "Select a Field"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(23, 30)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(83, 15)
        Me.Label18.TabIndex = 16
        Me.Label18.Text = "Mapped Field"
        '
        'cbCommunityID
        '
        Me.cbCommunityID.FormattingEnabled = True
        Me.cbCommunityID.Location = New System.Drawing.Point(134, 57)
        Me.cbCommunityID.Name = "cbCommunityID"
        Me.cbCommunityID.Size = New System.Drawing.Size(250, 21)
        Me.cbCommunityID.TabIndex = 0
        '
        'tbCommunityID
        '
        Me.tbCommunityID.Enabled = False
        Me.tbCommunityID.Location = New System.Drawing.Point(124, 27)
        Me.tbCommunityID.Name = "tbCommunityID"
        Me.tbCommunityID.Size = New System.Drawing.Size(260, 20)
        Me.tbCommunityID.TabIndex = 17
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.Label48)
        Me.GroupBox18.Controls.Add(Me.Label23)
        Me.GroupBox18.Controls.Add(Me.cbFirmZone)
        Me.GroupBox18.Controls.Add(Me.tbFirmZone)
        Me.GroupBox18.Location = New System.Drawing.Point(462, 998)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(453, 88)
        Me.GroupBox18.TabIndex = 20
        Me.GroupBox18.Text = "FIRM Zone"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(25, 60)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(81, 15)
        Me.Label48.TabIndex = 36
        Me.Label48.Text = "Select a Field"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(25, 31)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(83, 15)
        Me.Label23.TabIndex = 16
        Me.Label23.Text = "Mapped Field"
        '
        'cbFirmZone
        '
        Me.cbFirmZone.FormattingEnabled = True
        Me.cbFirmZone.Location = New System.Drawing.Point(182, 52)
        Me.cbFirmZone.Name = "cbFirmZone"
        Me.cbFirmZone.Size = New System.Drawing.Size(204, 21)
        Me.cbFirmZone.TabIndex = 0
        '
        'tbFirmZone
        '
        Me.tbFirmZone.Enabled = False
        Me.tbFirmZone.Location = New System.Drawing.Point(126, 25)
        Me.tbFirmZone.Name = "tbFirmZone"
        Me.tbFirmZone.Size = New System.Drawing.Size(260, 20)
        Me.tbFirmZone.TabIndex = 17
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.Label46)
        Me.GroupBox16.Controls.Add(Me.Label21)
        Me.GroupBox16.Controls.Add(Me.cbSuffix)
        Me.GroupBox16.Controls.Add(Me.tbSuffix)
        Me.GroupBox16.Location = New System.Drawing.Point(462, 1091)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(453, 88)
        Me.GroupBox16.TabIndex = 22
        Me.GroupBox16.Text = "Suffix"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(23, 53)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(81, 15)
        Me.Label46.TabIndex = 35
        Me.Label46.Text = "Select a Field"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(23, 26)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(83, 15)
        Me.Label21.TabIndex = 16
        Me.Label21.Text = "Mapped Field"
        '
        'cbSuffix
        '
        Me.cbSuffix.FormattingEnabled = True
        Me.cbSuffix.Location = New System.Drawing.Point(180, 50)
        Me.cbSuffix.Name = "cbSuffix"
        Me.cbSuffix.Size = New System.Drawing.Size(204, 21)
        Me.cbSuffix.TabIndex = 0
        '
        'tbSuffix
        '
        Me.tbSuffix.Enabled = False
        Me.tbSuffix.Location = New System.Drawing.Point(124, 23)
        Me.tbSuffix.Name = "tbSuffix"
        Me.tbSuffix.Size = New System.Drawing.Size(260, 20)
        Me.tbSuffix.TabIndex = 17
        '
        'GroupBox28
        '
        Me.GroupBox28.Controls.Add(Me.Label70)
        Me.GroupBox28.Controls.Add(Me.Label71)
        Me.GroupBox28.Controls.Add(Me.cbPhoneNumber)
        Me.GroupBox28.Controls.Add(Me.tbPhoneNumber)
        Me.GroupBox28.Location = New System.Drawing.Point(462, 1185)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(453, 155)
        Me.GroupBox28.TabIndex = 24
        Me.GroupBox28.Text = "Phone Number"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(25, 59)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(81, 15)
        Me.Label70.TabIndex = 37
        Me.Label70.Text = "Select a Field"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.Location = New System.Drawing.Point(25, 27)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(83, 15)
        Me.Label71.TabIndex = 16
        Me.Label71.Text = "Mapped Field"
        '
        'cbPhoneNumber
        '
        Me.cbPhoneNumber.FormattingEnabled = True
        Me.cbPhoneNumber.Location = New System.Drawing.Point(136, 56)
        Me.cbPhoneNumber.Name = "cbPhoneNumber"
        Me.cbPhoneNumber.Size = New System.Drawing.Size(250, 21)
        Me.cbPhoneNumber.TabIndex = 0
        '
        'tbPhoneNumber
        '
        Me.tbPhoneNumber.Enabled = False
        Me.tbPhoneNumber.Location = New System.Drawing.Point(128, 25)
        Me.tbPhoneNumber.Name = "tbPhoneNumber"
        Me.tbPhoneNumber.Size = New System.Drawing.Size(260, 20)
        Me.tbPhoneNumber.TabIndex = 17
        '
        'UltraGroupBox5
        '
        Me.UltraGroupBox5.Controls.Add(Me.tbNonResidentialString)
        Me.UltraGroupBox5.Controls.Add(Me.Label69)
        Me.UltraGroupBox5.Controls.Add(Me.tbResidentialString)
        Me.UltraGroupBox5.Controls.Add(Me.tbStructureType)
        Me.UltraGroupBox5.Controls.Add(Me.Label75)
        Me.UltraGroupBox5.Controls.Add(Me.cbStructureType)
        Me.UltraGroupBox5.Controls.Add(Me.Label74)
        Me.UltraGroupBox5.Controls.Add(Me.Label68)
        Me.UltraGroupBox5.Location = New System.Drawing.Point(4, 1185)
        Me.UltraGroupBox5.Name = "UltraGroupBox5"
        Me.UltraGroupBox5.Size = New System.Drawing.Size(449, 155)
        Me.UltraGroupBox5.TabIndex = 23
        Me.UltraGroupBox5.Text = "Residential or Non-Residential"
        '
        'tbNonResidentialString
        '
        Me.tbNonResidentialString.Location = New System.Drawing.Point(183, 117)
        Me.tbNonResidentialString.Name = "tbNonResidentialString"
        Me.tbNonResidentialString.Size = New System.Drawing.Size(205, 20)
        Me.tbNonResidentialString.TabIndex = 2
        Me.tbNonResidentialString.Text = "Non-Residential"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(37, 27)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(83, 15)
        Me.Label69.TabIndex = 16
        Me.Label69.Text = "Mapped Field"
        '
        'tbResidentialString
        '
        Me.tbResidentialString.Location = New System.Drawing.Point(183, 86)
        Me.tbResidentialString.Name = "tbResidentialString"
        Me.tbResidentialString.Size = New System.Drawing.Size(205, 20)
        Me.tbResidentialString.TabIndex = 1
        Me.tbResidentialString.Text = "Residential"
        '
        'tbStructureType
        '
        Me.tbStructureType.Enabled = False
        Me.tbStructureType.Location = New System.Drawing.Point(128, 25)
        Me.tbStructureType.Name = "tbStructureType"
        Me.tbStructureType.Size = New System.Drawing.Size(260, 20)
        Me.tbStructureType.TabIndex = 17
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.Location = New System.Drawing.Point(37, 117)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(131, 15)
        Me.Label75.TabIndex = 39
        Me.Label75.Text = "Non-Residential String"
        '
        'cbStructureType
        '
        Me.cbStructureType.FormattingEnabled = True
        Me.cbStructureType.Location = New System.Drawing.Point(184, 56)
        Me.cbStructureType.Name = "cbStructureType"
        Me.cbStructureType.Size = New System.Drawing.Size(204, 21)
        Me.cbStructureType.TabIndex = 0
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.Location = New System.Drawing.Point(37, 87)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(104, 15)
        Me.Label74.TabIndex = 38
        Me.Label74.Text = "Residential String"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.Location = New System.Drawing.Point(37, 59)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(81, 15)
        Me.Label68.TabIndex = 37
        Me.Label68.Text = "Select a Field"
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.Label49)
        Me.GroupBox19.Controls.Add(Me.Label66)
        Me.GroupBox19.Controls.Add(Me.cbBFE)
        Me.GroupBox19.Controls.Add(Me.tbBFE)
        Me.GroupBox19.Location = New System.Drawing.Point(4, 1088)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(449, 86)
        Me.GroupBox19.TabIndex = 21
        Me.GroupBox19.Text = "BFE"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(39, 56)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(81, 15)
        Me.Label49.TabIndex = 37
        Me.Label49.Text = "Select a Field"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(37, 29)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(83, 15)
        Me.Label66.TabIndex = 16
        Me.Label66.Text = "Mapped Field"
        '
        'cbBFE
        '
        Me.cbBFE.FormattingEnabled = True
        Me.cbBFE.Location = New System.Drawing.Point(138, 53)
        Me.cbBFE.Name = "cbBFE"
        Me.cbBFE.Size = New System.Drawing.Size(250, 21)
        Me.cbBFE.TabIndex = 0
        '
        'tbBFE
        '
        Me.tbBFE.Enabled = False
        Me.tbBFE.Location = New System.Drawing.Point(128, 26)
        Me.tbBFE.Name = "tbBFE"
        Me.tbBFE.Size = New System.Drawing.Size(260, 20)
        Me.tbBFE.TabIndex = 17
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Label45)
        Me.GroupBox15.Controls.Add(Me.Label20)
        Me.GroupBox15.Controls.Add(Me.cbFirmPanel)
        Me.GroupBox15.Controls.Add(Me.tbFirmPanel)
        Me.GroupBox15.Location = New System.Drawing.Point(4, 996)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(449, 86)
        Me.GroupBox15.TabIndex = 19
        Me.GroupBox15.Text = "FIRM Panel"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(40, 62)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(81, 15)
        Me.Label45.TabIndex = 29
        Me.Label45.Text = "Select a Field"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(38, 28)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(83, 15)
        Me.Label20.TabIndex = 16
        Me.Label20.Text = "Mapped Field"
        '
        'cbFirmPanel
        '
        Me.cbFirmPanel.FormattingEnabled = True
        Me.cbFirmPanel.Location = New System.Drawing.Point(138, 54)
        Me.cbFirmPanel.Name = "cbFirmPanel"
        Me.cbFirmPanel.Size = New System.Drawing.Size(250, 21)
        Me.cbFirmPanel.TabIndex = 0
        '
        'tbFirmPanel
        '
        Me.tbFirmPanel.Enabled = False
        Me.tbFirmPanel.Location = New System.Drawing.Point(128, 27)
        Me.tbFirmPanel.Name = "tbFirmPanel"
        Me.tbFirmPanel.Size = New System.Drawing.Size(260, 20)
        Me.tbFirmPanel.TabIndex = 17
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Label42)
        Me.GroupBox12.Controls.Add(Me.tbCommunityName)
        Me.GroupBox12.Controls.Add(Me.cbCommunityName)
        Me.GroupBox12.Controls.Add(Me.Label24)
        Me.GroupBox12.Location = New System.Drawing.Point(4, 904)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(449, 86)
        Me.GroupBox12.TabIndex = 17
        Me.GroupBox12.Text = "Community Name"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(35, 62)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(81, 15)
        Me.Label42.TabIndex = 27
        Me.Label42.Text = "Select a Field"
        '
        'tbCommunityName
        '
        Me.tbCommunityName.Enabled = False
        Me.tbCommunityName.Location = New System.Drawing.Point(126, 25)
        Me.tbCommunityName.Name = "tbCommunityName"
        Me.tbCommunityName.Size = New System.Drawing.Size(260, 20)
        Me.tbCommunityName.TabIndex = 17
        '
        'cbCommunityName
        '
        Me.cbCommunityName.FormattingEnabled = True
        Me.cbCommunityName.Location = New System.Drawing.Point(182, 54)
        Me.cbCommunityName.Name = "cbCommunityName"
        Me.cbCommunityName.Size = New System.Drawing.Size(204, 21)
        Me.cbCommunityName.TabIndex = 0
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(35, 32)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(83, 15)
        Me.Label24.TabIndex = 16
        Me.Label24.Text = "Mapped Field"
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.Label36)
        Me.GroupBox23.Controls.Add(Me.Label27)
        Me.GroupBox23.Controls.Add(Me.cbLongitude)
        Me.GroupBox23.Controls.Add(Me.tbLongitude)
        Me.GroupBox23.Location = New System.Drawing.Point(4, 812)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(449, 86)
        Me.GroupBox23.TabIndex = 15
        Me.GroupBox23.Text = "Longitude"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(16, 53)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(81, 15)
        Me.Label36.TabIndex = 26
        Me.Label36.Text = "Select a Field"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(18, 28)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(83, 15)
        Me.Label27.TabIndex = 16
        Me.Label27.Text = "Mapped Field"
        '
        'cbLongitude
        '
        Me.cbLongitude.FormattingEnabled = True
        Me.cbLongitude.Location = New System.Drawing.Point(175, 52)
        Me.cbLongitude.Name = "cbLongitude"
        Me.cbLongitude.Size = New System.Drawing.Size(204, 21)
        Me.cbLongitude.TabIndex = 0
        '
        'tbLongitude
        '
        Me.tbLongitude.Enabled = False
        Me.tbLongitude.Location = New System.Drawing.Point(119, 25)
        Me.tbLongitude.Name = "tbLongitude"
        Me.tbLongitude.Size = New System.Drawing.Size(260, 20)
        Me.tbLongitude.TabIndex = 17
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Label44)
        Me.GroupBox14.Controls.Add(Me.Label19)
        Me.GroupBox14.Controls.Add(Me.cbDateOfConstruction)
        Me.GroupBox14.Controls.Add(Me.tbYearOfConstruction)
        Me.GroupBox14.Location = New System.Drawing.Point(462, 709)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(450, 97)
        Me.GroupBox14.TabIndex = 14
        Me.GroupBox14.Text = "Year of Construction"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(21, 63)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(81, 15)
        Me.Label44.TabIndex = 34
        Me.Label44.Text = "Select a Field"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(21, 31)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(83, 15)
        Me.Label19.TabIndex = 16
        Me.Label19.Text = "Mapped Field"
        '
        'cbDateOfConstruction
        '
        Me.cbDateOfConstruction.FormattingEnabled = True
        Me.cbDateOfConstruction.Location = New System.Drawing.Point(176, 61)
        Me.cbDateOfConstruction.Name = "cbDateOfConstruction"
        Me.cbDateOfConstruction.Size = New System.Drawing.Size(204, 21)
        Me.cbDateOfConstruction.TabIndex = 0
        '
        'tbYearOfConstruction
        '
        Me.tbYearOfConstruction.Enabled = False
        Me.tbYearOfConstruction.Location = New System.Drawing.Point(122, 28)
        Me.tbYearOfConstruction.Name = "tbYearOfConstruction"
        Me.tbYearOfConstruction.Size = New System.Drawing.Size(260, 20)
        Me.tbYearOfConstruction.TabIndex = 17
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label38)
        Me.GroupBox10.Controls.Add(Me.Label15)
        Me.GroupBox10.Controls.Add(Me.cbCounty)
        Me.GroupBox10.Controls.Add(Me.tbCounty)
        Me.GroupBox10.Location = New System.Drawing.Point(462, 616)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(450, 87)
        Me.GroupBox10.TabIndex = 12
        Me.GroupBox10.Text = "County"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(18, 60)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(81, 15)
        Me.Label38.TabIndex = 25
        Me.Label38.Text = "Select a Field"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(14, 27)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(83, 15)
        Me.Label15.TabIndex = 16
        Me.Label15.Text = "Mapped Field"
        '
        'cbCounty
        '
        Me.cbCounty.FormattingEnabled = True
        Me.cbCounty.Location = New System.Drawing.Point(133, 54)
        Me.cbCounty.Name = "cbCounty"
        Me.cbCounty.Size = New System.Drawing.Size(250, 21)
        Me.cbCounty.TabIndex = 0
        '
        'tbCounty
        '
        Me.tbCounty.Enabled = False
        Me.tbCounty.Location = New System.Drawing.Point(121, 26)
        Me.tbCounty.Name = "tbCounty"
        Me.tbCounty.Size = New System.Drawing.Size(260, 20)
        Me.tbCounty.TabIndex = 17
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label37)
        Me.GroupBox9.Controls.Add(Me.Label17)
        Me.GroupBox9.Controls.Add(Me.cbCity)
        Me.GroupBox9.Controls.Add(Me.tbCity)
        Me.GroupBox9.Location = New System.Drawing.Point(462, 521)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(450, 89)
        Me.GroupBox9.TabIndex = 10
        Me.GroupBox9.Text = "City"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(16, 60)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(81, 15)
        Me.Label37.TabIndex = 24
        Me.Label37.Text = "Select a Field"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(14, 28)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(83, 15)
        Me.Label17.TabIndex = 16
        Me.Label17.Text = "Mapped Field"
        '
        'cbCity
        '
        Me.cbCity.FormattingEnabled = True
        Me.cbCity.Location = New System.Drawing.Point(177, 55)
        Me.cbCity.Name = "cbCity"
        Me.cbCity.Size = New System.Drawing.Size(204, 21)
        Me.cbCity.TabIndex = 0
        '
        'tbCity
        '
        Me.tbCity.Enabled = False
        Me.tbCity.Location = New System.Drawing.Point(120, 27)
        Me.tbCity.Name = "tbCity"
        Me.tbCity.Size = New System.Drawing.Size(260, 20)
        Me.tbCity.TabIndex = 17
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.cbAddressLine2Parse)
        Me.GroupBox8.Controls.Add(Me.tbAddressLine2)
        Me.GroupBox8.Controls.Add(Me.Label35)
        Me.GroupBox8.Controls.Add(Me.Label13)
        Me.GroupBox8.Controls.Add(Me.Label34)
        Me.GroupBox8.Controls.Add(Me.cbAddressLine2)
        Me.GroupBox8.Controls.Add(Me.Label12)
        Me.GroupBox8.Location = New System.Drawing.Point(462, 231)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(444, 159)
        Me.GroupBox8.TabIndex = 6
        Me.GroupBox8.Text = "Address Line 2 *"
        '
        'cbAddressLine2Parse
        '
        Me.cbAddressLine2Parse.Enabled = False
        Me.cbAddressLine2Parse.FormattingEnabled = True
        Me.cbAddressLine2Parse.Items.AddRange(New Object() {"Select One", "Street Name (with suffix)", "Street Name (without suffix)", "Street Number Street Name (with suffix)", "Street Number Street Name (without suffix)"})
        Me.cbAddressLine2Parse.Location = New System.Drawing.Point(75, 102)
        Me.cbAddressLine2Parse.Name = "cbAddressLine2Parse"
        Me.cbAddressLine2Parse.Size = New System.Drawing.Size(306, 21)
        Me.cbAddressLine2Parse.TabIndex = 1
        '
        'tbAddressLine2
        '
        Me.tbAddressLine2.Enabled = False
        Me.tbAddressLine2.Location = New System.Drawing.Point(120, 28)
        Me.tbAddressLine2.Name = "tbAddressLine2"
        Me.tbAddressLine2.Size = New System.Drawing.Size(260, 20)
        Me.tbAddressLine2.TabIndex = 20
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(20, 105)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(49, 15)
        Me.Label35.TabIndex = 26
        Me.Label35.Text = "Parsing"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(19, 31)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(83, 15)
        Me.Label13.TabIndex = 19
        Me.Label13.Text = "Mapped Field"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(18, 67)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(81, 15)
        Me.Label34.TabIndex = 25
        Me.Label34.Text = "Select a Field"
        '
        'cbAddressLine2
        '
        Me.cbAddressLine2.FormattingEnabled = True
        Me.cbAddressLine2.Location = New System.Drawing.Point(175, 64)
        Me.cbAddressLine2.Name = "cbAddressLine2"
        Me.cbAddressLine2.Size = New System.Drawing.Size(204, 21)
        Me.cbAddressLine2.TabIndex = 0
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(21, 136)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(165, 13)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "*Address Line 2 is the street name"
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.Label65)
        Me.GroupBox26.Controls.Add(Me.Label64)
        Me.GroupBox26.Controls.Add(Me.Label63)
        Me.GroupBox26.Controls.Add(Me.tbDirection)
        Me.GroupBox26.Controls.Add(Me.cbDirection)
        Me.GroupBox26.Location = New System.Drawing.Point(462, 396)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(444, 119)
        Me.GroupBox26.TabIndex = 8
        Me.GroupBox26.Text = "Post Geographical Direction"
        '
        'Label65
        '
        Me.Label65.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(12, 75)
        Me.Label65.MaximumSize = New System.Drawing.Size(340, 0)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(340, 0)
        Me.Label65.TabIndex = 33
        Me.Label65.Text = "*This is not for streets (Not North Adam Street), rather it is a city's quadrant," & _
            " N.W. Washington D.C."
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(23, 28)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(83, 15)
        Me.Label64.TabIndex = 16
        Me.Label64.Text = "Mapped Field"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(25, 60)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(81, 15)
        Me.Label63.TabIndex = 24
        Me.Label63.Text = "Select a Field"
        '
        'tbDirection
        '
        Me.tbDirection.Enabled = False
        Me.tbDirection.Location = New System.Drawing.Point(123, 25)
        Me.tbDirection.Name = "tbDirection"
        Me.tbDirection.Size = New System.Drawing.Size(260, 20)
        Me.tbDirection.TabIndex = 17
        '
        'cbDirection
        '
        Me.cbDirection.FormattingEnabled = True
        Me.cbDirection.Location = New System.Drawing.Point(179, 55)
        Me.cbDirection.Name = "cbDirection"
        Me.cbDirection.Size = New System.Drawing.Size(204, 21)
        Me.cbDirection.TabIndex = 0
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label32)
        Me.GroupBox6.Controls.Add(Me.Label10)
        Me.GroupBox6.Controls.Add(Me.cbParcelNumber)
        Me.GroupBox6.Controls.Add(Me.tbParcelNumber)
        Me.GroupBox6.Location = New System.Drawing.Point(462, 145)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(444, 84)
        Me.GroupBox6.TabIndex = 4
        Me.GroupBox6.Text = "Parcel Number *"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(22, 53)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(81, 15)
        Me.Label32.TabIndex = 19
        Me.Label32.Text = "Select a Field"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(21, 23)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(83, 15)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "Mapped Field"
        '
        'cbParcelNumber
        '
        Me.cbParcelNumber.FormattingEnabled = True
        Me.cbParcelNumber.Location = New System.Drawing.Point(178, 52)
        Me.cbParcelNumber.Name = "cbParcelNumber"
        Me.cbParcelNumber.Size = New System.Drawing.Size(204, 21)
        Me.cbParcelNumber.TabIndex = 0
        '
        'tbParcelNumber
        '
        Me.tbParcelNumber.Enabled = False
        Me.tbParcelNumber.Location = New System.Drawing.Point(123, 22)
        Me.tbParcelNumber.Name = "tbParcelNumber"
        Me.tbParcelNumber.Size = New System.Drawing.Size(260, 20)
        Me.tbParcelNumber.TabIndex = 17
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cboOLNParse)
        Me.GroupBox4.Controls.Add(Me.tbOLNText)
        Me.GroupBox4.Controls.Add(Me.Label30)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.cbOLN)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Location = New System.Drawing.Point(462, 24)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(444, 113)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.Text = "Owner's Last Name"
        '
        'cboOLNParse
        '
        Me.cboOLNParse.FormattingEnabled = True
        Me.cboOLNParse.Items.AddRange(New Object() {"None", "Doe", "John Doe", "Doe, John"})
        Me.cboOLNParse.Location = New System.Drawing.Point(122, 86)
        Me.cboOLNParse.Name = "cboOLNParse"
        Me.cboOLNParse.Size = New System.Drawing.Size(204, 21)
        Me.cboOLNParse.TabIndex = 1
        '
        'tbOLNText
        '
        Me.tbOLNText.Enabled = False
        Me.tbOLNText.Location = New System.Drawing.Point(123, 24)
        Me.tbOLNText.Name = "tbOLNText"
        Me.tbOLNText.Size = New System.Drawing.Size(260, 20)
        Me.tbOLNText.TabIndex = 9
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(27, 55)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(81, 15)
        Me.Label30.TabIndex = 12
        Me.Label30.Text = "Select a Field"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(57, 87)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(49, 15)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Parsing"
        '
        'cbOLN
        '
        Me.cbOLN.FormattingEnabled = True
        Me.cbOLN.Location = New System.Drawing.Point(122, 53)
        Me.cbOLN.Name = "cbOLN"
        Me.cbOLN.Size = New System.Drawing.Size(204, 21)
        Me.cbOLN.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(25, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(86, 15)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Mapped Field "
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.Label40)
        Me.GroupBox21.Controls.Add(Me.Label26)
        Me.GroupBox21.Controls.Add(Me.cbZip)
        Me.GroupBox21.Controls.Add(Me.tbZip)
        Me.GroupBox21.Location = New System.Drawing.Point(4, 709)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(449, 97)
        Me.GroupBox21.TabIndex = 13
        Me.GroupBox21.Text = "Zip"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(25, 64)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(81, 15)
        Me.Label40.TabIndex = 26
        Me.Label40.Text = "Select a Field"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(25, 31)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(83, 15)
        Me.Label26.TabIndex = 16
        Me.Label26.Text = "Mapped Field"
        '
        'cbZip
        '
        Me.cbZip.FormattingEnabled = True
        Me.cbZip.Location = New System.Drawing.Point(136, 61)
        Me.cbZip.Name = "cbZip"
        Me.cbZip.Size = New System.Drawing.Size(250, 21)
        Me.cbZip.TabIndex = 0
        '
        'tbZip
        '
        Me.tbZip.Enabled = False
        Me.tbZip.Location = New System.Drawing.Point(126, 28)
        Me.tbZip.Name = "tbZip"
        Me.tbZip.Size = New System.Drawing.Size(260, 20)
        Me.tbZip.TabIndex = 17
        '
        'UltraGroupBox6
        '
        Me.UltraGroupBox6.Controls.Add(Me.Label39)
        Me.UltraGroupBox6.Controls.Add(Me.Label16)
        Me.UltraGroupBox6.Controls.Add(Me.cbState)
        Me.UltraGroupBox6.Controls.Add(Me.tbState)
        Me.UltraGroupBox6.Location = New System.Drawing.Point(4, 616)
        Me.UltraGroupBox6.Name = "UltraGroupBox6"
        Me.UltraGroupBox6.Size = New System.Drawing.Size(450, 87)
        Me.UltraGroupBox6.TabIndex = 11
        Me.UltraGroupBox6.Text = "State"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(23, 60)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(81, 15)
        Me.Label39.TabIndex = 25
        Me.Label39.Text = "Select a Field"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(23, 27)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(83, 15)
        Me.Label16.TabIndex = 16
        Me.Label16.Text = "Mapped Field"
        '
        'cbState
        '
        Me.cbState.FormattingEnabled = True
        Me.cbState.Location = New System.Drawing.Point(180, 54)
        Me.cbState.Name = "cbState"
        Me.cbState.Size = New System.Drawing.Size(204, 21)
        Me.cbState.TabIndex = 0
        '
        'tbState
        '
        Me.tbState.Enabled = False
        Me.tbState.Location = New System.Drawing.Point(124, 24)
        Me.tbState.Name = "tbState"
        Me.tbState.Size = New System.Drawing.Size(260, 20)
        Me.tbState.TabIndex = 17
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label60)
        Me.GroupBox2.Controls.Add(Me.Label61)
        Me.GroupBox2.Controls.Add(Me.cbUnit)
        Me.GroupBox2.Controls.Add(Me.tbUnit)
        Me.GroupBox2.Location = New System.Drawing.Point(4, 521)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(450, 89)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.Text = "Apartment, Unit, etc."
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(20, 60)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(81, 15)
        Me.Label60.TabIndex = 24
        Me.Label60.Text = "Select a Field"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(20, 28)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(83, 15)
        Me.Label61.TabIndex = 16
        Me.Label61.Text = "Mapped Field"
        '
        'cbUnit
        '
        Me.cbUnit.FormattingEnabled = True
        Me.cbUnit.Location = New System.Drawing.Point(177, 55)
        Me.cbUnit.Name = "cbUnit"
        Me.cbUnit.Size = New System.Drawing.Size(204, 21)
        Me.cbUnit.TabIndex = 0
        '
        'tbUnit
        '
        Me.tbUnit.Enabled = False
        Me.tbUnit.Location = New System.Drawing.Point(121, 25)
        Me.tbUnit.Name = "tbUnit"
        Me.tbUnit.Size = New System.Drawing.Size(260, 20)
        Me.tbUnit.TabIndex = 17
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.cbStreetSuffixParse)
        Me.GroupBox25.Controls.Add(Me.tbStreetSuffix)
        Me.GroupBox25.Controls.Add(Me.Label56)
        Me.GroupBox25.Controls.Add(Me.Label58)
        Me.GroupBox25.Controls.Add(Me.Label57)
        Me.GroupBox25.Controls.Add(Me.cbStreetSuffix)
        Me.GroupBox25.Location = New System.Drawing.Point(4, 396)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(444, 119)
        Me.GroupBox25.TabIndex = 7
        Me.GroupBox25.Text = "Street Suffix"
        '
        'cbStreetSuffixParse
        '
        Me.cbStreetSuffixParse.Enabled = False
        Me.cbStreetSuffixParse.FormattingEnabled = True
        Me.cbStreetSuffixParse.Items.AddRange(New Object() {"Select One", "Street Suffix", "Street Name Street Suffix", "Street Number Street Name Street Suffix"})
        Me.cbStreetSuffixParse.Location = New System.Drawing.Point(75, 85)
        Me.cbStreetSuffixParse.Name = "cbStreetSuffixParse"
        Me.cbStreetSuffixParse.Size = New System.Drawing.Size(307, 21)
        Me.cbStreetSuffixParse.TabIndex = 1
        '
        'tbStreetSuffix
        '
        Me.tbStreetSuffix.Enabled = False
        Me.tbStreetSuffix.Location = New System.Drawing.Point(121, 25)
        Me.tbStreetSuffix.Name = "tbStreetSuffix"
        Me.tbStreetSuffix.Size = New System.Drawing.Size(260, 20)
        Me.tbStreetSuffix.TabIndex = 17
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(20, 88)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(49, 15)
        Me.Label56.TabIndex = 31
        Me.Label56.Text = "Parsing"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(20, 28)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(83, 15)
        Me.Label58.TabIndex = 16
        Me.Label58.Text = "Mapped Field"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(23, 59)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(81, 15)
        Me.Label57.TabIndex = 24
        Me.Label57.Text = "Select a Field"
        '
        'cbStreetSuffix
        '
        Me.cbStreetSuffix.FormattingEnabled = True
        Me.cbStreetSuffix.Location = New System.Drawing.Point(180, 54)
        Me.cbStreetSuffix.Name = "cbStreetSuffix"
        Me.cbStreetSuffix.Size = New System.Drawing.Size(201, 21)
        Me.cbStreetSuffix.TabIndex = 0
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.cbAddressLine1Parse)
        Me.GroupBox7.Controls.Add(Me.tbAddressLine1)
        Me.GroupBox7.Controls.Add(Me.Label51)
        Me.GroupBox7.Controls.Add(Me.Label14)
        Me.GroupBox7.Controls.Add(Me.Label33)
        Me.GroupBox7.Controls.Add(Me.cbAddressLine1)
        Me.GroupBox7.Controls.Add(Me.Label11)
        Me.GroupBox7.Location = New System.Drawing.Point(4, 231)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(444, 159)
        Me.GroupBox7.TabIndex = 5
        Me.GroupBox7.Text = "Address Line 1 *"
        '
        'cbAddressLine1Parse
        '
        Me.cbAddressLine1Parse.Enabled = False
        Me.cbAddressLine1Parse.FormattingEnabled = True
        Me.cbAddressLine1Parse.Items.AddRange(New Object() {"Select One", "House Number", "House Number Street Name (with suffix)", "House Number Street Name (without suffix)"})
        Me.cbAddressLine1Parse.Location = New System.Drawing.Point(75, 102)
        Me.cbAddressLine1Parse.Name = "cbAddressLine1Parse"
        Me.cbAddressLine1Parse.Size = New System.Drawing.Size(306, 21)
        Me.cbAddressLine1Parse.TabIndex = 1
        '
        'tbAddressLine1
        '
        Me.tbAddressLine1.Enabled = False
        Me.tbAddressLine1.Location = New System.Drawing.Point(121, 28)
        Me.tbAddressLine1.Name = "tbAddressLine1"
        Me.tbAddressLine1.Size = New System.Drawing.Size(260, 20)
        Me.tbAddressLine1.TabIndex = 20
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(20, 105)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(49, 15)
        Me.Label51.TabIndex = 29
        Me.Label51.Text = "Parsing"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(20, 31)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(86, 15)
        Me.Label14.TabIndex = 19
        Me.Label14.Text = "Mapping Field"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(20, 67)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(81, 15)
        Me.Label33.TabIndex = 23
        Me.Label33.Text = "Select a Field"
        '
        'cbAddressLine1
        '
        Me.cbAddressLine1.FormattingEnabled = True
        Me.cbAddressLine1.Location = New System.Drawing.Point(177, 64)
        Me.cbAddressLine1.Name = "cbAddressLine1"
        Me.cbAddressLine1.Size = New System.Drawing.Size(204, 21)
        Me.cbAddressLine1.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(18, 136)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(175, 13)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "*Address Line 1 is the street number"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label31)
        Me.GroupBox5.Controls.Add(Me.tbLotNumber)
        Me.GroupBox5.Controls.Add(Me.cbLotNumber)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Location = New System.Drawing.Point(4, 141)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(444, 84)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.Text = "Lot Number *"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(21, 57)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(81, 15)
        Me.Label31.TabIndex = 16
        Me.Label31.Text = "Select a Field"
        '
        'tbLotNumber
        '
        Me.tbLotNumber.Enabled = False
        Me.tbLotNumber.Location = New System.Drawing.Point(122, 24)
        Me.tbLotNumber.Name = "tbLotNumber"
        Me.tbLotNumber.Size = New System.Drawing.Size(260, 20)
        Me.tbLotNumber.TabIndex = 1
        '
        'cbLotNumber
        '
        Me.cbLotNumber.FormattingEnabled = True
        Me.cbLotNumber.Location = New System.Drawing.Point(178, 51)
        Me.cbLotNumber.Name = "cbLotNumber"
        Me.cbLotNumber.Size = New System.Drawing.Size(204, 21)
        Me.cbLotNumber.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(21, 25)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(83, 15)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Mapped Field"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cboOFNParse)
        Me.GroupBox3.Controls.Add(Me.tbOFNText)
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.cbOFN)
        Me.GroupBox3.Location = New System.Drawing.Point(4, 24)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(444, 113)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.Text = "Owner's First Name"
        '
        'cboOFNParse
        '
        Me.cboOFNParse.FormattingEnabled = True
        Me.cboOFNParse.Items.AddRange(New Object() {"None", "John", "John Doe", "Doe, John"})
        Me.cboOFNParse.Location = New System.Drawing.Point(107, 86)
        Me.cboOFNParse.Name = "cboOFNParse"
        Me.cboOFNParse.Size = New System.Drawing.Size(204, 21)
        Me.cboOFNParse.TabIndex = 1
        '
        'tbOFNText
        '
        Me.tbOFNText.Enabled = False
        Me.tbOFNText.Location = New System.Drawing.Point(107, 24)
        Me.tbOFNText.Name = "tbOFNText"
        Me.tbOFNText.Size = New System.Drawing.Size(260, 20)
        Me.tbOFNText.TabIndex = 3
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(20, 55)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(81, 15)
        Me.Label29.TabIndex = 6
        Me.Label29.Text = "Select a Field"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(52, 88)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 15)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Parsing"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(18, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(83, 15)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Mapped Field"
        '
        'cbOFN
        '
        Me.cbOFN.FormattingEnabled = True
        Me.cbOFN.Location = New System.Drawing.Point(107, 53)
        Me.cbOFN.Name = "cbOFN"
        Me.cbOFN.Size = New System.Drawing.Size(204, 21)
        Me.cbOFN.TabIndex = 0
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Segoe UI", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.Location = New System.Drawing.Point(7, 1625)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(427, 13)
        Me.Label76.TabIndex = 0
        Me.Label76.Text = "At least one of the fields with a * must be mapped in order to define uniqueness."
        '
        'tbRow16
        '
        Me.tbRow16.Location = New System.Drawing.Point(38, 1650)
        Me.tbRow16.Name = "tbRow16"
        Me.tbRow16.Size = New System.Drawing.Size(0, 20)
        Me.tbRow16.TabIndex = 79
        '
        'tbRow15
        '
        Me.tbRow15.Location = New System.Drawing.Point(395, 1616)
        Me.tbRow15.Name = "tbRow15"
        Me.tbRow15.Size = New System.Drawing.Size(0, 20)
        Me.tbRow15.TabIndex = 78
        '
        'tbRow14
        '
        Me.tbRow14.Location = New System.Drawing.Point(392, 1525)
        Me.tbRow14.Name = "tbRow14"
        Me.tbRow14.Size = New System.Drawing.Size(0, 20)
        Me.tbRow14.TabIndex = 77
        '
        'tbRow13
        '
        Me.tbRow13.Location = New System.Drawing.Point(395, 1435)
        Me.tbRow13.Name = "tbRow13"
        Me.tbRow13.Size = New System.Drawing.Size(0, 20)
        Me.tbRow13.TabIndex = 76
        '
        'tbRow12
        '
        Me.tbRow12.Location = New System.Drawing.Point(395, 1290)
        Me.tbRow12.Name = "tbRow12"
        Me.tbRow12.Size = New System.Drawing.Size(0, 20)
        Me.tbRow12.TabIndex = 75
        '
        'tbRow11
        '
        Me.tbRow11.Location = New System.Drawing.Point(395, 1209)
        Me.tbRow11.Name = "tbRow11"
        Me.tbRow11.Size = New System.Drawing.Size(0, 20)
        Me.tbRow11.TabIndex = 74
        '
        'tbRow10
        '
        Me.tbRow10.Location = New System.Drawing.Point(395, 1121)
        Me.tbRow10.Name = "tbRow10"
        Me.tbRow10.Size = New System.Drawing.Size(0, 20)
        Me.tbRow10.TabIndex = 73
        '
        'tbRow9
        '
        Me.tbRow9.Location = New System.Drawing.Point(395, 1026)
        Me.tbRow9.Name = "tbRow9"
        Me.tbRow9.Size = New System.Drawing.Size(0, 20)
        Me.tbRow9.TabIndex = 72
        '
        'tbRow8
        '
        Me.tbRow8.Location = New System.Drawing.Point(392, 948)
        Me.tbRow8.Name = "tbRow8"
        Me.tbRow8.Size = New System.Drawing.Size(0, 20)
        Me.tbRow8.TabIndex = 71
        '
        'tbRow7
        '
        Me.tbRow7.Location = New System.Drawing.Point(396, 820)
        Me.tbRow7.Name = "tbRow7"
        Me.tbRow7.Size = New System.Drawing.Size(0, 20)
        Me.tbRow7.TabIndex = 70
        '
        'tbRow6
        '
        Me.tbRow6.Location = New System.Drawing.Point(395, 694)
        Me.tbRow6.Name = "tbRow6"
        Me.tbRow6.Size = New System.Drawing.Size(0, 20)
        Me.tbRow6.TabIndex = 69
        '
        'tbRow5
        '
        Me.tbRow5.Location = New System.Drawing.Point(392, 570)
        Me.tbRow5.Name = "tbRow5"
        Me.tbRow5.Size = New System.Drawing.Size(0, 20)
        Me.tbRow5.TabIndex = 68
        '
        'tbRow4
        '
        Me.tbRow4.Location = New System.Drawing.Point(395, 443)
        Me.tbRow4.Name = "tbRow4"
        Me.tbRow4.Size = New System.Drawing.Size(0, 20)
        Me.tbRow4.TabIndex = 67
        '
        'tbRow3
        '
        Me.tbRow3.Location = New System.Drawing.Point(395, 294)
        Me.tbRow3.Name = "tbRow3"
        Me.tbRow3.Size = New System.Drawing.Size(0, 20)
        Me.tbRow3.TabIndex = 66
        '
        'tbRow2
        '
        Me.tbRow2.Location = New System.Drawing.Point(412, 178)
        Me.tbRow2.Name = "tbRow2"
        Me.tbRow2.Size = New System.Drawing.Size(0, 20)
        Me.tbRow2.TabIndex = 65
        '
        'tbRow1
        '
        Me.tbRow1.Location = New System.Drawing.Point(412, 45)
        Me.tbRow1.Name = "tbRow1"
        Me.tbRow1.Size = New System.Drawing.Size(0, 20)
        Me.tbRow1.TabIndex = 64
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.btRemoveCF2)
        Me.GroupBox22.Controls.Add(Me.btRemoveCF1)
        Me.GroupBox22.Controls.Add(Me.btAddField)
        Me.GroupBox22.Controls.Add(Me.tbCustom2)
        Me.GroupBox22.Controls.Add(Me.tbCustom1)
        Me.GroupBox22.Controls.Add(Me.cbCustom2)
        Me.GroupBox22.Controls.Add(Me.cbCustom1)
        Me.GroupBox22.Controls.Add(Me.lbCustom2)
        Me.GroupBox22.Controls.Add(Me.lbCustom1)
        Me.GroupBox22.Controls.Add(Me.cbCustomeFields)
        Me.GroupBox22.Controls.Add(Me.Label67)
        Me.GroupBox22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox22.ForeColor = System.Drawing.Color.Black
        Me.GroupBox22.Location = New System.Drawing.Point(4, 1661)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(911, 166)
        Me.GroupBox22.TabIndex = 31
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "Custom Fields (Max 2)"
        '
        'btRemoveCF2
        '
        Me.btRemoveCF2.Location = New System.Drawing.Point(627, 122)
        Me.btRemoveCF2.Name = "btRemoveCF2"
        Me.btRemoveCF2.Size = New System.Drawing.Size(75, 23)
        Me.btRemoveCF2.TabIndex = 8
        Me.btRemoveCF2.Text = "Remove"
        '
        'btRemoveCF1
        '
        Me.btRemoveCF1.Location = New System.Drawing.Point(374, 122)
        Me.btRemoveCF1.Name = "btRemoveCF1"
        Me.btRemoveCF1.Size = New System.Drawing.Size(75, 23)
        Me.btRemoveCF1.TabIndex = 5
        Me.btRemoveCF1.Text = "Remove"
        '
        'btAddField
        '
        Me.btAddField.Location = New System.Drawing.Point(176, 74)
        Me.btAddField.Name = "btAddField"
        Me.btAddField.Size = New System.Drawing.Size(104, 23)
        Me.btAddField.TabIndex = 2
        Me.btAddField.Text = "Add Field"
        '
        'tbCustom2
        '
        Me.tbCustom2.Enabled = False
        Me.tbCustom2.Location = New System.Drawing.Point(566, 94)
        Me.tbCustom2.Name = "tbCustom2"
        Me.tbCustom2.Size = New System.Drawing.Size(181, 21)
        Me.tbCustom2.TabIndex = 7
        Me.tbCustom2.Visible = False
        '
        'tbCustom1
        '
        Me.tbCustom1.Enabled = False
        Me.tbCustom1.Location = New System.Drawing.Point(327, 94)
        Me.tbCustom1.Name = "tbCustom1"
        Me.tbCustom1.Size = New System.Drawing.Size(181, 21)
        Me.tbCustom1.TabIndex = 4
        Me.tbCustom1.Visible = False
        '
        'cbCustom2
        '
        Me.cbCustom2.FormattingEnabled = True
        Me.cbCustom2.Location = New System.Drawing.Point(566, 45)
        Me.cbCustom2.Name = "cbCustom2"
        Me.cbCustom2.Size = New System.Drawing.Size(184, 23)
        Me.cbCustom2.TabIndex = 6
        Me.cbCustom2.Visible = False
        '
        'cbCustom1
        '
        Me.cbCustom1.FormattingEnabled = True
        Me.cbCustom1.Location = New System.Drawing.Point(327, 45)
        Me.cbCustom1.Name = "cbCustom1"
        Me.cbCustom1.Size = New System.Drawing.Size(181, 23)
        Me.cbCustom1.TabIndex = 3
        Me.cbCustom1.Visible = False
        '
        'lbCustom2
        '
        Me.lbCustom2.AutoSize = True
        Me.lbCustom2.Location = New System.Drawing.Point(569, 26)
        Me.lbCustom2.Name = "lbCustom2"
        Me.lbCustom2.Size = New System.Drawing.Size(0, 15)
        Me.lbCustom2.TabIndex = 15
        Me.lbCustom2.Visible = False
        '
        'lbCustom1
        '
        Me.lbCustom1.AutoSize = True
        Me.lbCustom1.Location = New System.Drawing.Point(332, 26)
        Me.lbCustom1.Name = "lbCustom1"
        Me.lbCustom1.Size = New System.Drawing.Size(0, 15)
        Me.lbCustom1.TabIndex = 14
        Me.lbCustom1.Visible = False
        '
        'cbCustomeFields
        '
        Me.cbCustomeFields.FormattingEnabled = True
        Me.cbCustomeFields.Location = New System.Drawing.Point(153, 45)
        Me.cbCustomeFields.Name = "cbCustomeFields"
        Me.cbCustomeFields.Size = New System.Drawing.Size(154, 23)
        Me.cbCustomeFields.TabIndex = 1
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label67.Location = New System.Drawing.Point(153, 28)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(85, 15)
        Me.Label67.TabIndex = 12
        Me.Label67.Text = "Choose a field"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(374, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(130, 20)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Map Your Data"
        '
        'pnlCSVFormat
        '
        Me.pnlCSVFormat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlCSVFormat.Controls.Add(Me.GroupBox1)
        Me.pnlCSVFormat.Location = New System.Drawing.Point(12, 40)
        Me.pnlCSVFormat.Name = "pnlCSVFormat"
        Me.pnlCSVFormat.Size = New System.Drawing.Size(857, 351)
        Me.pnlCSVFormat.TabIndex = 4
        Me.pnlCSVFormat.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btCSVImport)
        Me.GroupBox1.Controls.Add(Me.btGetTable)
        Me.GroupBox1.Controls.Add(Me.btFormatCSV)
        Me.GroupBox1.Controls.Add(Me.lbExcelHeaders)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lbWarning)
        Me.GroupBox1.Controls.Add(Me.nupNumberOfColumns)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.ugVerifiyCSV)
        Me.GroupBox1.Controls.Add(Me.cbValues)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.tbExelSheetName)
        Me.GroupBox1.Controls.Add(Me.cbHeaders)
        Me.GroupBox1.Controls.Add(Me.lbExcelSheet)
        Me.GroupBox1.Controls.Add(Me.lbAddHeaders)
        Me.GroupBox1.Controls.Add(Me.tbColumnHeaders)
        Me.GroupBox1.Controls.Add(Me.btAddHeaders)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(921, 343)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.Text = "Please set these options for CSV Import"
        '
        'btCSVImport
        '
        Me.btCSVImport.Location = New System.Drawing.Point(19, 96)
        Me.btCSVImport.Name = "btCSVImport"
        Me.btCSVImport.Size = New System.Drawing.Size(158, 23)
        Me.btCSVImport.TabIndex = 3
        Me.btCSVImport.Text = "Import using this format"
        '
        'btGetTable
        '
        Me.btGetTable.Location = New System.Drawing.Point(19, 62)
        Me.btGetTable.Name = "btGetTable"
        Me.btGetTable.Size = New System.Drawing.Size(158, 23)
        Me.btGetTable.TabIndex = 2
        Me.btGetTable.Text = "Import Selected Table"
        '
        'btFormatCSV
        '
        Me.btFormatCSV.Location = New System.Drawing.Point(19, 31)
        Me.btFormatCSV.Name = "btFormatCSV"
        Me.btFormatCSV.Size = New System.Drawing.Size(158, 23)
        Me.btFormatCSV.TabIndex = 1
        Me.btFormatCSV.Text = "Check CSV Format"
        '
        'lbExcelHeaders
        '
        Me.lbExcelHeaders.AutoSize = True
        Me.lbExcelHeaders.Location = New System.Drawing.Point(64, 177)
        Me.lbExcelHeaders.Name = "lbExcelHeaders"
        Me.lbExcelHeaders.Size = New System.Drawing.Size(670, 13)
        Me.lbExcelHeaders.TabIndex = 0
        Me.lbExcelHeaders.Text = "Please ensure that the data represented below has Column Headers. If it does not," & _
            " please use the space above to enter the column headers."
        Me.lbExcelHeaders.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(298, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Number of columns :"
        '
        'lbWarning
        '
        Me.lbWarning.AutoSize = True
        Me.lbWarning.Location = New System.Drawing.Point(666, 96)
        Me.lbWarning.Name = "lbWarning"
        Me.lbWarning.Size = New System.Drawing.Size(0, 13)
        Me.lbWarning.TabIndex = 14
        Me.lbWarning.Visible = False
        '
        'nupNumberOfColumns
        '
        Me.nupNumberOfColumns.Location = New System.Drawing.Point(481, 62)
        Me.nupNumberOfColumns.Name = "nupNumberOfColumns"
        Me.nupNumberOfColumns.Size = New System.Drawing.Size(129, 20)
        Me.nupNumberOfColumns.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(298, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Separation Value :"
        '
        'ugVerifiyCSV
        '
        Appearance1.BackColor = System.Drawing.SystemColors.Window
        Appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ugVerifiyCSV.DisplayLayout.Appearance = Appearance1
        Me.ugVerifiyCSV.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugVerifiyCSV.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance2.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance2.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance2.BorderColor = System.Drawing.SystemColors.Window
        Me.ugVerifiyCSV.DisplayLayout.GroupByBox.Appearance = Appearance2
        Appearance3.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugVerifiyCSV.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance3
        Me.ugVerifiyCSV.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance4.BackColor2 = System.Drawing.SystemColors.Control
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance4.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugVerifiyCSV.DisplayLayout.GroupByBox.PromptAppearance = Appearance4
        Me.ugVerifiyCSV.DisplayLayout.MaxColScrollRegions = 1
        Me.ugVerifiyCSV.DisplayLayout.MaxRowScrollRegions = 1
        Appearance5.BackColor = System.Drawing.SystemColors.Window
        Appearance5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugVerifiyCSV.DisplayLayout.Override.ActiveCellAppearance = Appearance5
        Appearance6.BackColor = System.Drawing.SystemColors.Highlight
        Appearance6.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ugVerifiyCSV.DisplayLayout.Override.ActiveRowAppearance = Appearance6
        Me.ugVerifiyCSV.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ugVerifiyCSV.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance7.BackColor = System.Drawing.SystemColors.Window
        Me.ugVerifiyCSV.DisplayLayout.Override.CardAreaAppearance = Appearance7
        Appearance8.BorderColor = System.Drawing.Color.Silver
        Appearance8.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ugVerifiyCSV.DisplayLayout.Override.CellAppearance = Appearance8
        Me.ugVerifiyCSV.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ugVerifiyCSV.DisplayLayout.Override.CellPadding = 0
        Appearance9.BackColor = System.Drawing.SystemColors.Control
        Appearance9.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance9.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance9.BorderColor = System.Drawing.SystemColors.Window
        Me.ugVerifiyCSV.DisplayLayout.Override.GroupByRowAppearance = Appearance9
        Appearance10.TextHAlignAsString = "Left"
        Me.ugVerifiyCSV.DisplayLayout.Override.HeaderAppearance = Appearance10
        Me.ugVerifiyCSV.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Me.ugVerifiyCSV.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance11.BackColor = System.Drawing.SystemColors.Window
        Appearance11.BorderColor = System.Drawing.Color.Silver
        Me.ugVerifiyCSV.DisplayLayout.Override.RowAppearance = Appearance11
        Me.ugVerifiyCSV.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance12.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugVerifiyCSV.DisplayLayout.Override.TemplateAddRowAppearance = Appearance12
        Me.ugVerifiyCSV.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugVerifiyCSV.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugVerifiyCSV.Location = New System.Drawing.Point(13, 225)
        Me.ugVerifiyCSV.Name = "ugVerifiyCSV"
        Me.ugVerifiyCSV.Size = New System.Drawing.Size(889, 111)
        Me.ugVerifiyCSV.TabIndex = 10
        Me.ugVerifiyCSV.Text = "UltraGrid1"
        Me.ugVerifiyCSV.Visible = False
        '
        'cbValues
        '
        Me.cbValues.FormattingEnabled = True
        Me.cbValues.Items.AddRange(New Object() {"Select One", ",", "|", "^"})
        Me.cbValues.Location = New System.Drawing.Point(481, 28)
        Me.cbValues.Name = "cbValues"
        Me.cbValues.Size = New System.Drawing.Size(129, 21)
        Me.cbValues.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(298, 98)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(132, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Contains column headers :"
        '
        'tbExelSheetName
        '
        Me.tbExelSheetName.Location = New System.Drawing.Point(669, 63)
        Me.tbExelSheetName.Name = "tbExelSheetName"
        Me.tbExelSheetName.Size = New System.Drawing.Size(170, 20)
        Me.tbExelSheetName.TabIndex = 7
        Me.tbExelSheetName.Text = "Sheet1$"
        Me.tbExelSheetName.Visible = False
        '
        'cbHeaders
        '
        Me.cbHeaders.FormattingEnabled = True
        Me.cbHeaders.Items.AddRange(New Object() {"Select One", "Yes", "No"})
        Me.cbHeaders.Location = New System.Drawing.Point(481, 95)
        Me.cbHeaders.Name = "cbHeaders"
        Me.cbHeaders.Size = New System.Drawing.Size(129, 21)
        Me.cbHeaders.TabIndex = 6
        '
        'lbExcelSheet
        '
        Me.lbExcelSheet.AutoSize = True
        Me.lbExcelSheet.Location = New System.Drawing.Point(666, 36)
        Me.lbExcelSheet.Name = "lbExcelSheet"
        Me.lbExcelSheet.Size = New System.Drawing.Size(146, 13)
        Me.lbExcelSheet.TabIndex = 0
        Me.lbExcelSheet.Text = "Please enter the Sheet Name"
        Me.lbExcelSheet.Visible = False
        '
        'lbAddHeaders
        '
        Me.lbAddHeaders.AutoSize = True
        Me.lbAddHeaders.Location = New System.Drawing.Point(212, 133)
        Me.lbAddHeaders.Name = "lbAddHeaders"
        Me.lbAddHeaders.Size = New System.Drawing.Size(453, 13)
        Me.lbAddHeaders.TabIndex = 0
        Me.lbAddHeaders.Text = "Please enter a header for each column. Separate each header with a ""|"".  Column 1 " & _
            "| Column 2"
        Me.lbAddHeaders.Visible = False
        '
        'tbColumnHeaders
        '
        Me.tbColumnHeaders.Location = New System.Drawing.Point(13, 149)
        Me.tbColumnHeaders.Name = "tbColumnHeaders"
        Me.tbColumnHeaders.Size = New System.Drawing.Size(889, 20)
        Me.tbColumnHeaders.TabIndex = 8
        Me.tbColumnHeaders.Visible = False
        '
        'btAddHeaders
        '
        Me.btAddHeaders.Location = New System.Drawing.Point(394, 197)
        Me.btAddHeaders.Name = "btAddHeaders"
        Me.btAddHeaders.Size = New System.Drawing.Size(139, 23)
        Me.btAddHeaders.TabIndex = 9
        Me.btAddHeaders.Text = "Add these headers"
        Me.btAddHeaders.UseVisualStyleBackColor = True
        Me.btAddHeaders.Visible = False
        '
        'btOpenFile
        '
        Me.btOpenFile.Location = New System.Drawing.Point(405, 9)
        Me.btOpenFile.Name = "btOpenFile"
        Me.btOpenFile.Size = New System.Drawing.Size(115, 23)
        Me.btOpenFile.TabIndex = 1
        Me.btOpenFile.Text = "Get File"
        '
        'frmEnterpriseImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1145, 882)
        Me.Controls.Add(Me.btOpenFile)
        Me.Controls.Add(Me.pnlCSVFormat)
        Me.Controls.Add(Me.pnlMapping)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEnterpriseImport"
        Me.Text = "Enterprise Import"
        Me.pnlMapping.ResumeLayout(False)
        Me.pnlMapping.PerformLayout()
        CType(Me.GroupBox31, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox31.ResumeLayout(False)
        Me.GroupBox31.PerformLayout()
        CType(Me.GroupBox32, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox32.ResumeLayout(False)
        Me.GroupBox32.PerformLayout()
        CType(Me.GroupBox29, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox29.ResumeLayout(False)
        Me.GroupBox29.PerformLayout()
        CType(Me.GroupBox30, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox30.ResumeLayout(False)
        Me.GroupBox30.PerformLayout()
        CType(Me.GroupBox20, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        CType(Me.GroupBox17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        CType(Me.GroupBox24, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        CType(Me.GroupBox13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        CType(Me.GroupBox18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        CType(Me.GroupBox16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        CType(Me.GroupBox28, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox28.ResumeLayout(False)
        Me.GroupBox28.PerformLayout()
        CType(Me.UltraGroupBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox5.ResumeLayout(False)
        Me.UltraGroupBox5.PerformLayout()
        CType(Me.GroupBox19, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        CType(Me.GroupBox15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        CType(Me.GroupBox12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        CType(Me.GroupBox23, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        CType(Me.GroupBox14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        CType(Me.GroupBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.GroupBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.GroupBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.GroupBox26, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        CType(Me.GroupBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.GroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.GroupBox21, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        CType(Me.UltraGroupBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox6.ResumeLayout(False)
        Me.UltraGroupBox6.PerformLayout()
        CType(Me.GroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.GroupBox25, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        CType(Me.GroupBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.GroupBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.GroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.pnlCSVFormat.ResumeLayout(False)
        CType(Me.GroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nupNumberOfColumns, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugVerifiyCSV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub


End Class
