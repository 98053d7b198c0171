Partial Class frmNewCommercial
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tabControlMain = New System.Windows.Forms.TabControl
        Me.tabAddress = New System.Windows.Forms.TabPage
        Me.btnGetCarryOver = New Infragistics.Win.Misc.UltraButton
        Me.UltraGroupBox6 = New Infragistics.Win.Misc.UltraGroupBox
        Me.btAddField = New Infragistics.Win.Misc.UltraButton
        Me.gbCF3 = New System.Windows.Forms.GroupBox
        Me.btCF3Remove = New Infragistics.Win.Misc.UltraButton
        Me.tbCustomField3 = New System.Windows.Forms.TextBox
        Me.lbCustomField3 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.gbCF2 = New System.Windows.Forms.GroupBox
        Me.btCF2Remove = New Infragistics.Win.Misc.UltraButton
        Me.tbCustomField2 = New System.Windows.Forms.TextBox
        Me.lbCustomField2 = New System.Windows.Forms.Label
        Me.cbCustomeFields = New System.Windows.Forms.ComboBox
        Me.gbCF1 = New System.Windows.Forms.GroupBox
        Me.btCF1Remove = New Infragistics.Win.Misc.UltraButton
        Me.tbCustomField1 = New System.Windows.Forms.TextBox
        Me.lbCustomField1 = New System.Windows.Forms.Label
        Me.UltraGroupBox4 = New Infragistics.Win.Misc.UltraGroupBox
        Me.tbCellPhone = New System.Windows.Forms.MaskedTextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.tbPhoneNumber = New System.Windows.Forms.MaskedTextBox
        Me.tbLastName = New System.Windows.Forms.TextBox
        Me.cbStreetSuffix = New System.Windows.Forms.ComboBox
        Me.tbFirstName = New System.Windows.Forms.TextBox
        Me.tbCity = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.tbZip = New System.Windows.Forms.TextBox
        Me.tbAddressLine1 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.cbCounty = New System.Windows.Forms.ComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.tbAddressLine2 = New System.Windows.Forms.TextBox
        Me.cbState = New System.Windows.Forms.ComboBox
        Me.UltraGroupBox3 = New Infragistics.Win.Misc.UltraGroupBox
        Me.tbOwnerPhone = New System.Windows.Forms.MaskedTextBox
        Me.cbSame = New System.Windows.Forms.CheckBox
        Me.cbOwnerStreetSuffix = New System.Windows.Forms.ComboBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.tbOwnerAddressLine2 = New System.Windows.Forms.TextBox
        Me.tbOwnerCity = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.tbOwnerAddressLine1 = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.tbCareOf = New System.Windows.Forms.TextBox
        Me.tbOwnerZip = New System.Windows.Forms.TextBox
        Me.cbOwnerCounty = New System.Windows.Forms.ComboBox
        Me.tbOwnerFirstName = New System.Windows.Forms.TextBox
        Me.tbOwnerLastName = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.cbOwnerState = New System.Windows.Forms.ComboBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.tbSubdivision = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.tbFloorElevation = New System.Windows.Forms.TextBox
        Me.tbParcelNumber = New System.Windows.Forms.TextBox
        Me.tbDatum = New System.Windows.Forms.TextBox
        Me.tbLotNumber = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.tbCommunityNameID = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.tbCommunityName = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.tbLatitude = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.tbLongitude = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.UltraPanel1 = New Infragistics.Win.Misc.UltraPanel
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.tabDamage = New System.Windows.Forms.TabPage
        Me.UltraGroupBox10 = New Infragistics.Win.Misc.UltraGroupBox
        Me.cbDateOfFirmPanel = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.Label59 = New System.Windows.Forms.Label
        Me.cbSuffix = New System.Windows.Forms.ComboBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.cbFirmZone = New System.Windows.Forms.ComboBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.tbFirmPanelNumber = New System.Windows.Forms.TextBox
        Me.tbBFE = New System.Windows.Forms.TextBox
        Me.lbFirmPanelNumber = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.tbCommunityNFIPID = New System.Windows.Forms.TextBox
        Me.Label58 = New System.Windows.Forms.Label
        Me.cbFloodWay = New System.Windows.Forms.ComboBox
        Me.UltraGroupBox9 = New Infragistics.Win.Misc.UltraGroupBox
        Me.rtbCommunityUse = New System.Windows.Forms.RichTextBox
        Me.Label60 = New System.Windows.Forms.Label
        Me.UltraGroupBox8 = New Infragistics.Win.Misc.UltraGroupBox
        Me.cbNoPyhsicalDamage = New System.Windows.Forms.CheckBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.tbOtherCauseOfDamage = New System.Windows.Forms.TextBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.lbOtherCauseOfDamage = New System.Windows.Forms.Label
        Me.tbDepthOfFloodAboveFloor = New System.Windows.Forms.TextBox
        Me.cbDateOfDamage = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.Label40 = New System.Windows.Forms.Label
        Me.tbDepthOfFlood = New System.Windows.Forms.TextBox
        Me.cbUnitOfMeasureTime = New System.Windows.Forms.ComboBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.tbDurationOfFlood = New System.Windows.Forms.TextBox
        Me.cbDamage = New System.Windows.Forms.ComboBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.UltraGroupBox7 = New Infragistics.Win.Misc.UltraGroupBox
        Me.tbResidenceInformation = New System.Windows.Forms.RichTextBox
        Me.Label118 = New System.Windows.Forms.Label
        Me.pbHelpQuality = New System.Windows.Forms.PictureBox
        Me.Label127 = New System.Windows.Forms.Label
        Me.pbHelpConveyance = New System.Windows.Forms.PictureBox
        Me.Label126 = New System.Windows.Forms.Label
        Me.pbHelpSprinkler = New System.Windows.Forms.PictureBox
        Me.Label120 = New System.Windows.Forms.Label
        Me.pbHelpUse = New System.Windows.Forms.PictureBox
        Me.cbStories = New System.Windows.Forms.ComboBox
        Me.pbHelpStories = New System.Windows.Forms.PictureBox
        Me.cbUse = New System.Windows.Forms.ComboBox
        Me.cbDateOfConstruction = New System.Windows.Forms.TextBox
        Me.cbQuality = New System.Windows.Forms.ComboBox
        Me.cbConveyance = New System.Windows.Forms.ComboBox
        Me.Label119 = New System.Windows.Forms.Label
        Me.cbSprinkler = New System.Windows.Forms.ComboBox
        Me.Label110 = New System.Windows.Forms.Label
        Me.Label109 = New System.Windows.Forms.Label
        Me.UltraGroupBox5 = New Infragistics.Win.Misc.UltraGroupBox
        Me.tbInspectorPhoneNumber = New System.Windows.Forms.MaskedTextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.cbDateOfInspection = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.Label50 = New System.Windows.Forms.Label
        Me.tbInspectorName = New System.Windows.Forms.TextBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
        Me.Label42 = New System.Windows.Forms.Label
        Me.tabCost = New System.Windows.Forms.TabPage
        Me.GroupBox5 = New Infragistics.Win.Misc.UltraGroupBox
        Me.cbDepreciationRating = New System.Windows.Forms.ComboBox
        Me.pbHelpDepreciation = New System.Windows.Forms.PictureBox
        Me.lbExplanation = New System.Windows.Forms.Label
        Me.pbHelpCACV = New System.Windows.Forms.PictureBox
        Me.tbReferenceDocument = New System.Windows.Forms.TextBox
        Me.cbPublicationDate = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.tbDepreciationPercent = New System.Windows.Forms.TextBox
        Me.cbDepreciation = New System.Windows.Forms.ComboBox
        Me.rtbExplanation = New System.Windows.Forms.RichTextBox
        Me.Label112 = New System.Windows.Forms.Label
        Me.lbReplacementCostSqFt = New System.Windows.Forms.Label
        Me.Label113 = New System.Windows.Forms.Label
        Me.lbTotalReplacementCostBaseCost = New System.Windows.Forms.Label
        Me.Label114 = New System.Windows.Forms.Label
        Me.lbComputedCashValue = New System.Windows.Forms.Label
        Me.Label122 = New System.Windows.Forms.Label
        Me.lbTotalRefinementCost = New System.Windows.Forms.Label
        Me.Label123 = New System.Windows.Forms.Label
        Me.Label130 = New System.Windows.Forms.Label
        Me.lblDepreciationDesc = New System.Windows.Forms.Label
        Me.Label129 = New System.Windows.Forms.Label
        Me.GroupBox3 = New Infragistics.Win.Misc.UltraGroupBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.Label111 = New System.Windows.Forms.Label
        Me.tbLumpSumRefine1Value = New Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
        Me.Label115 = New System.Windows.Forms.Label
        Me.tbAddRefine3UnitCost = New Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
        Me.tbAddRefine1Qty = New System.Windows.Forms.TextBox
        Me.tbLumpSumRefine2Value = New Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
        Me.tbAddRefine2Qty = New System.Windows.Forms.TextBox
        Me.tbAddRefine2UnitCost = New Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
        Me.tbAddRefine3Qty = New System.Windows.Forms.TextBox
        Me.tbLumpSumRefine1Name = New System.Windows.Forms.TextBox
        Me.Label116 = New System.Windows.Forms.Label
        Me.lbLumpSumRefine1ItemCost = New System.Windows.Forms.Label
        Me.Label117 = New System.Windows.Forms.Label
        Me.tbAddRefine1UnitCost = New Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
        Me.lbAddRefine1ItemCost = New System.Windows.Forms.Label
        Me.tbAddRefine3Name = New System.Windows.Forms.TextBox
        Me.lbAddRefine2ItemCost = New System.Windows.Forms.Label
        Me.tbAddRefine2Name = New System.Windows.Forms.TextBox
        Me.lbLumpSumRefine2ItemCost = New System.Windows.Forms.Label
        Me.tbLumpSumRefine2Name = New System.Windows.Forms.TextBox
        Me.lbAddRefine3ItemCost = New System.Windows.Forms.Label
        Me.tbAddRefine1Name = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New Infragistics.Win.Misc.UltraGroupBox
        Me.tbRefinement6UnitCost = New Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
        Me.Label76 = New System.Windows.Forms.Label
        Me.tbRefinement5UnitCost = New Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
        Me.Label77 = New System.Windows.Forms.Label
        Me.tbRefinement4UnitCost = New Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
        Me.Label78 = New System.Windows.Forms.Label
        Me.tbRefinement3UnitCost = New Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
        Me.Label79 = New System.Windows.Forms.Label
        Me.tbRefinement2UnitCost = New Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
        Me.lbRefinement1Name = New System.Windows.Forms.Label
        Me.pbAdjustment1Help = New System.Windows.Forms.PictureBox
        Me.lbRefinement2Name = New System.Windows.Forms.Label
        Me.tbRefinement1UnitCost = New Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
        Me.lbRefinement3Name = New System.Windows.Forms.Label
        Me.lbRefinement6ItemCost = New System.Windows.Forms.Label
        Me.lbRefinement4Name = New System.Windows.Forms.Label
        Me.lbRefinement5ItemCost = New System.Windows.Forms.Label
        Me.lbRefinement5Name = New System.Windows.Forms.Label
        Me.lbRefinement4ItemCost = New System.Windows.Forms.Label
        Me.lbRefinement6Name = New System.Windows.Forms.Label
        Me.lbRefinement3ItemCost = New System.Windows.Forms.Label
        Me.Label90 = New System.Windows.Forms.Label
        Me.lbRefinement2ItemCost = New System.Windows.Forms.Label
        Me.tbRefinement1Qty = New System.Windows.Forms.TextBox
        Me.lbRefinement1ItemCost = New System.Windows.Forms.Label
        Me.tbRefinement2Qty = New System.Windows.Forms.TextBox
        Me.lbRefinement6Units = New System.Windows.Forms.Label
        Me.tbRefinement3Qty = New System.Windows.Forms.TextBox
        Me.lbRefinement5Units = New System.Windows.Forms.Label
        Me.tbRefinement4Qty = New System.Windows.Forms.TextBox
        Me.lbRefinement4Units = New System.Windows.Forms.Label
        Me.tbRefinement5Qty = New System.Windows.Forms.TextBox
        Me.lbRefinement3Units = New System.Windows.Forms.Label
        Me.tbRefinement6Qty = New System.Windows.Forms.TextBox
        Me.lbRefinement2Units = New System.Windows.Forms.Label
        Me.lbRefinement1Units = New System.Windows.Forms.Label
        Me.UltraGroupBox11 = New Infragistics.Win.Misc.UltraGroupBox
        Me.btCalculator = New Infragistics.Win.Misc.UltraButton
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label70 = New System.Windows.Forms.Label
        Me.tbLocalMultiplier = New System.Windows.Forms.TextBox
        Me.Label71 = New System.Windows.Forms.Label
        Me.tbBaseCostPerSF = New System.Windows.Forms.TextBox
        Me.Label73 = New System.Windows.Forms.Label
        Me.tbTotalSquareFoot = New System.Windows.Forms.TextBox
        Me.Label75 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lbBaseCost = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel
        Me.Label83 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.tabBreakdown = New System.Windows.Forms.TabPage
        Me.GroupBox6 = New Infragistics.Win.Misc.UltraGroupBox
        Me.pbElement1 = New System.Windows.Forms.PictureBox
        Me.lbItem4Name = New System.Windows.Forms.Label
        Me.tbPercentDamaged1 = New System.Windows.Forms.TextBox
        Me.lbTotalReplacementCost = New System.Windows.Forms.Label
        Me.tbPercentDamaged2 = New System.Windows.Forms.TextBox
        Me.tbPercentDamaged3 = New System.Windows.Forms.TextBox
        Me.tbPercentDamaged4 = New System.Windows.Forms.TextBox
        Me.tbPercentDamaged5 = New System.Windows.Forms.TextBox
        Me.tbPercentDamaged6 = New System.Windows.Forms.TextBox
        Me.tbPercentDamaged7 = New System.Windows.Forms.TextBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.lbItem1Name = New System.Windows.Forms.Label
        Me.lbItem2Name = New System.Windows.Forms.Label
        Me.lbItem3Name = New System.Windows.Forms.Label
        Me.lbItem5Name = New System.Windows.Forms.Label
        Me.lbItem6Name = New System.Windows.Forms.Label
        Me.lbItem7Name = New System.Windows.Forms.Label
        Me.lbDamageValues1 = New System.Windows.Forms.Label
        Me.lbDamageValues7 = New System.Windows.Forms.Label
        Me.lbDamageValues6 = New System.Windows.Forms.Label
        Me.lbDamageValues5 = New System.Windows.Forms.Label
        Me.lbDamageValues4 = New System.Windows.Forms.Label
        Me.lbDamageValues3 = New System.Windows.Forms.Label
        Me.lbDamageValues2 = New System.Windows.Forms.Label
        Me.lbTotalEstimatedDamages = New System.Windows.Forms.Label
        Me.Label85 = New System.Windows.Forms.Label
        Me.lbItemCost1 = New System.Windows.Forms.Label
        Me.lbItemCost2 = New System.Windows.Forms.Label
        Me.lbItemCost3 = New System.Windows.Forms.Label
        Me.lbPercentBreakdown7 = New System.Windows.Forms.Label
        Me.lbItemCost4 = New System.Windows.Forms.Label
        Me.lbPercentBreakdown6 = New System.Windows.Forms.Label
        Me.lbItemCost5 = New System.Windows.Forms.Label
        Me.lbPercentBreakdown5 = New System.Windows.Forms.Label
        Me.lbItemCost6 = New System.Windows.Forms.Label
        Me.lbPercentBreakdown4 = New System.Windows.Forms.Label
        Me.lbItemCost7 = New System.Windows.Forms.Label
        Me.lbPercentBreakdown3 = New System.Windows.Forms.Label
        Me.Label84 = New System.Windows.Forms.Label
        Me.lbPercentBreakdown2 = New System.Windows.Forms.Label
        Me.lbRevised1 = New System.Windows.Forms.Label
        Me.lbPercentBreakdown1 = New System.Windows.Forms.Label
        Me.lbRevised2 = New System.Windows.Forms.Label
        Me.lbRevised7 = New System.Windows.Forms.Label
        Me.lbRevised3 = New System.Windows.Forms.Label
        Me.lbRevised6 = New System.Windows.Forms.Label
        Me.lbRevised4 = New System.Windows.Forms.Label
        Me.lbRevised5 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel
        Me.Label86 = New System.Windows.Forms.Label
        Me.tabOutput = New System.Windows.Forms.TabPage
        Me.btDetailedReport = New Infragistics.Win.Misc.UltraButton
        Me.btSummaryReport = New Infragistics.Win.Misc.UltraButton
        Me.GroupBox11 = New Infragistics.Win.Misc.UltraGroupBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.tbContractorsEstimate = New System.Windows.Forms.TextBox
        Me.Label68 = New System.Windows.Forms.Label
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.tbCommunityEstimate = New System.Windows.Forms.TextBox
        Me.Label72 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.tbProfessionalAppraisal = New System.Windows.Forms.TextBox
        Me.Label213 = New System.Windows.Forms.Label
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.pbHelpTax = New System.Windows.Forms.PictureBox
        Me.tbFactorAdjustment = New System.Windows.Forms.TextBox
        Me.lbAdjTaxAssessment = New System.Windows.Forms.Label
        Me.tbTaxAssessment = New System.Windows.Forms.TextBox
        Me.Label216 = New System.Windows.Forms.Label
        Me.Label215 = New System.Windows.Forms.Label
        Me.Label214 = New System.Windows.Forms.Label
        Me.GroupBox10 = New Infragistics.Win.Misc.UltraGroupBox
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label200 = New System.Windows.Forms.Label
        Me.tbPreExistingImprovement = New System.Windows.Forms.TextBox
        Me.Label201 = New System.Windows.Forms.Label
        Me.lbRepairReconstructionOST = New System.Windows.Forms.Label
        Me.Label202 = New System.Windows.Forms.Label
        Me.Label210 = New System.Windows.Forms.Label
        Me.lbReplacementCostOST = New System.Windows.Forms.Label
        Me.Label207 = New System.Windows.Forms.Label
        Me.lbDepreciationPercentOPT = New System.Windows.Forms.Label
        Me.lbComputedCashValueOST = New System.Windows.Forms.Label
        Me.lbComputedDamagesOST = New System.Windows.Forms.Label
        Me.Label208 = New System.Windows.Forms.Label
        Me.Label206 = New System.Windows.Forms.Label
        Me.UltraGroupBox16 = New Infragistics.Win.Misc.UltraGroupBox
        Me.lbDamageMessage = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label198 = New System.Windows.Forms.Label
        Me.lbPercentDamaged = New System.Windows.Forms.Label
        Me.gbValue = New System.Windows.Forms.GroupBox
        Me.rbProfessionalAppraisal = New System.Windows.Forms.RadioButton
        Me.rbAdjTaxValue = New System.Windows.Forms.RadioButton
        Me.rbComputedActualCashValue = New System.Windows.Forms.RadioButton
        Me.Label199 = New System.Windows.Forms.Label
        Me.gbRepairs = New System.Windows.Forms.GroupBox
        Me.rbCommunitysEstimate = New System.Windows.Forms.RadioButton
        Me.rbContractorsEstimate = New System.Windows.Forms.RadioButton
        Me.rbComputedDamages = New System.Windows.Forms.RadioButton
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel
        Me.Label87 = New System.Windows.Forms.Label
        Me.Label88 = New System.Windows.Forms.Label
        Me.tabPhoto = New System.Windows.Forms.TabPage
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.UcPhotoManager2 = New ZenveNor.ucPhotoManager
        Me.pnlSummary = New System.Windows.Forms.Panel
        Me.UcSummaryView2 = New ZenveNor.ucSummaryView
        Me.bcgWorker1 = New System.ComponentModel.BackgroundWorker
        Me.tabControlMain.SuspendLayout()
        Me.tabAddress.SuspendLayout()
        CType(Me.UltraGroupBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox6.SuspendLayout()
        Me.gbCF3.SuspendLayout()
        Me.gbCF2.SuspendLayout()
        Me.gbCF1.SuspendLayout()
        CType(Me.UltraGroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox4.SuspendLayout()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox3.SuspendLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        Me.UltraPanel1.ClientArea.SuspendLayout()
        Me.UltraPanel1.SuspendLayout()
        Me.tabDamage.SuspendLayout()
        CType(Me.UltraGroupBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox10.SuspendLayout()
        CType(Me.cbDateOfFirmPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox9.SuspendLayout()
        CType(Me.UltraGroupBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox8.SuspendLayout()
        CType(Me.cbDateOfDamage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox7.SuspendLayout()
        CType(Me.pbHelpQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbHelpConveyance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbHelpSprinkler, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbHelpUse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbHelpStories, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox5.SuspendLayout()
        CType(Me.cbDateOfInspection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.tabCost.SuspendLayout()
        CType(Me.GroupBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.pbHelpDepreciation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbHelpCACV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbPublicationDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbLumpSumRefine1Value, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbAddRefine3UnitCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbLumpSumRefine2Value, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbAddRefine2UnitCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbAddRefine1UnitCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.tbRefinement6UnitCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbRefinement5UnitCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbRefinement4UnitCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbRefinement3UnitCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbRefinement2UnitCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbAdjustment1Help, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbRefinement1UnitCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox11.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.tabBreakdown.SuspendLayout()
        CType(Me.GroupBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.pbElement1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabOutput.SuspendLayout()
        CType(Me.GroupBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        CType(Me.pbHelpTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        CType(Me.UltraGroupBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox16.SuspendLayout()
        Me.gbValue.SuspendLayout()
        Me.gbRepairs.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.tabPhoto.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.pnlSummary.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabControlMain
        '
        Me.tabControlMain.Controls.Add(Me.tabAddress)
        Me.tabControlMain.Controls.Add(Me.tabDamage)
        Me.tabControlMain.Controls.Add(Me.tabCost)
        Me.tabControlMain.Controls.Add(Me.tabBreakdown)
        Me.tabControlMain.Controls.Add(Me.tabOutput)
        Me.tabControlMain.Controls.Add(Me.tabPhoto)
        Me.tabControlMain.Location = New System.Drawing.Point(1, 1)
        Me.tabControlMain.Name = "tabControlMain"
        Me.tabControlMain.SelectedIndex = 0
        Me.tabControlMain.Size = New System.Drawing.Size(717, 937)
        Me.tabControlMain.TabIndex = 1
        '
        'tabAddress
        '
        Me.tabAddress.Controls.Add(Me.btnGetCarryOver)
        Me.tabAddress.Controls.Add(Me.UltraGroupBox6)
        Me.tabAddress.Controls.Add(Me.UltraGroupBox4)
        Me.tabAddress.Controls.Add(Me.UltraGroupBox3)
        Me.tabAddress.Controls.Add(Me.UltraGroupBox2)
        Me.tabAddress.Controls.Add(Me.UltraGroupBox1)
        Me.tabAddress.Controls.Add(Me.UltraPanel1)
        Me.tabAddress.Location = New System.Drawing.Point(4, 22)
        Me.tabAddress.Name = "tabAddress"
        Me.tabAddress.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAddress.Size = New System.Drawing.Size(709, 911)
        Me.tabAddress.TabIndex = 0
        Me.tabAddress.Text = "Address"
        Me.tabAddress.UseVisualStyleBackColor = True
        '
        'btnGetCarryOver
        '
        Me.btnGetCarryOver.Location = New System.Drawing.Point(467, 811)
        Me.btnGetCarryOver.Name = "btnGetCarryOver"
        Me.btnGetCarryOver.Size = New System.Drawing.Size(236, 33)
        Me.btnGetCarryOver.TabIndex = 86
        Me.btnGetCarryOver.Text = "Carry Over Data From Previous Record"
        '
        'UltraGroupBox6
        '
        Me.UltraGroupBox6.Controls.Add(Me.btAddField)
        Me.UltraGroupBox6.Controls.Add(Me.gbCF3)
        Me.UltraGroupBox6.Controls.Add(Me.Label67)
        Me.UltraGroupBox6.Controls.Add(Me.gbCF2)
        Me.UltraGroupBox6.Controls.Add(Me.cbCustomeFields)
        Me.UltraGroupBox6.Controls.Add(Me.gbCF1)
        Me.UltraGroupBox6.Location = New System.Drawing.Point(7, 655)
        Me.UltraGroupBox6.Name = "UltraGroupBox6"
        Me.UltraGroupBox6.Size = New System.Drawing.Size(696, 141)
        Me.UltraGroupBox6.TabIndex = 85
        Me.UltraGroupBox6.Text = "Custom Fields (Maximum of Three)"
        '
        'btAddField
        '
        Me.btAddField.Location = New System.Drawing.Point(40, 78)
        Me.btAddField.Name = "btAddField"
        Me.btAddField.Size = New System.Drawing.Size(75, 23)
        Me.btAddField.TabIndex = 34
        Me.btAddField.Text = "Add Field"
        '
        'gbCF3
        '
        Me.gbCF3.Controls.Add(Me.btCF3Remove)
        Me.gbCF3.Controls.Add(Me.tbCustomField3)
        Me.gbCF3.Controls.Add(Me.lbCustomField3)
        Me.gbCF3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCF3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.gbCF3.Location = New System.Drawing.Point(448, 15)
        Me.gbCF3.Name = "gbCF3"
        Me.gbCF3.Size = New System.Drawing.Size(135, 113)
        Me.gbCF3.TabIndex = 5
        Me.gbCF3.TabStop = False
        Me.gbCF3.Visible = False
        '
        'btCF3Remove
        '
        Me.btCF3Remove.Location = New System.Drawing.Point(35, 55)
        Me.btCF3Remove.Name = "btCF3Remove"
        Me.btCF3Remove.Size = New System.Drawing.Size(75, 23)
        Me.btCF3Remove.TabIndex = 40
        Me.btCF3Remove.Text = "Remove"
        '
        'tbCustomField3
        '
        Me.tbCustomField3.Location = New System.Drawing.Point(9, 29)
        Me.tbCustomField3.Name = "tbCustomField3"
        Me.tbCustomField3.Size = New System.Drawing.Size(116, 20)
        Me.tbCustomField3.TabIndex = 39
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
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(37, 26)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(88, 13)
        Me.Label67.TabIndex = 0
        Me.Label67.Text = "Choose a field"
        '
        'gbCF2
        '
        Me.gbCF2.Controls.Add(Me.btCF2Remove)
        Me.gbCF2.Controls.Add(Me.tbCustomField2)
        Me.gbCF2.Controls.Add(Me.lbCustomField2)
        Me.gbCF2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCF2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.gbCF2.Location = New System.Drawing.Point(309, 15)
        Me.gbCF2.Name = "gbCF2"
        Me.gbCF2.Size = New System.Drawing.Size(135, 113)
        Me.gbCF2.TabIndex = 4
        Me.gbCF2.TabStop = False
        Me.gbCF2.Visible = False
        '
        'btCF2Remove
        '
        Me.btCF2Remove.Location = New System.Drawing.Point(36, 55)
        Me.btCF2Remove.Name = "btCF2Remove"
        Me.btCF2Remove.Size = New System.Drawing.Size(75, 23)
        Me.btCF2Remove.TabIndex = 38
        Me.btCF2Remove.Text = "Remove"
        '
        'tbCustomField2
        '
        Me.tbCustomField2.Location = New System.Drawing.Point(7, 29)
        Me.tbCustomField2.Name = "tbCustomField2"
        Me.tbCustomField2.Size = New System.Drawing.Size(116, 20)
        Me.tbCustomField2.TabIndex = 37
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
        'cbCustomeFields
        '
        Me.cbCustomeFields.FormattingEnabled = True
        Me.cbCustomeFields.Location = New System.Drawing.Point(8, 51)
        Me.cbCustomeFields.Name = "cbCustomeFields"
        Me.cbCustomeFields.Size = New System.Drawing.Size(146, 21)
        Me.cbCustomeFields.TabIndex = 33
        '
        'gbCF1
        '
        Me.gbCF1.Controls.Add(Me.btCF1Remove)
        Me.gbCF1.Controls.Add(Me.tbCustomField1)
        Me.gbCF1.Controls.Add(Me.lbCustomField1)
        Me.gbCF1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCF1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.gbCF1.Location = New System.Drawing.Point(171, 15)
        Me.gbCF1.Name = "gbCF1"
        Me.gbCF1.Size = New System.Drawing.Size(135, 113)
        Me.gbCF1.TabIndex = 3
        Me.gbCF1.TabStop = False
        Me.gbCF1.Visible = False
        '
        'btCF1Remove
        '
        Me.btCF1Remove.Location = New System.Drawing.Point(34, 55)
        Me.btCF1Remove.Name = "btCF1Remove"
        Me.btCF1Remove.Size = New System.Drawing.Size(75, 23)
        Me.btCF1Remove.TabIndex = 36
        Me.btCF1Remove.Text = "Remove"
        '
        'tbCustomField1
        '
        Me.tbCustomField1.Location = New System.Drawing.Point(9, 29)
        Me.tbCustomField1.Name = "tbCustomField1"
        Me.tbCustomField1.Size = New System.Drawing.Size(116, 20)
        Me.tbCustomField1.TabIndex = 35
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
        'UltraGroupBox4
        '
        Me.UltraGroupBox4.Controls.Add(Me.tbCellPhone)
        Me.UltraGroupBox4.Controls.Add(Me.Label23)
        Me.UltraGroupBox4.Controls.Add(Me.Label47)
        Me.UltraGroupBox4.Controls.Add(Me.Label22)
        Me.UltraGroupBox4.Controls.Add(Me.tbPhoneNumber)
        Me.UltraGroupBox4.Controls.Add(Me.tbLastName)
        Me.UltraGroupBox4.Controls.Add(Me.cbStreetSuffix)
        Me.UltraGroupBox4.Controls.Add(Me.tbFirstName)
        Me.UltraGroupBox4.Controls.Add(Me.tbCity)
        Me.UltraGroupBox4.Controls.Add(Me.Label26)
        Me.UltraGroupBox4.Controls.Add(Me.Label9)
        Me.UltraGroupBox4.Controls.Add(Me.Label27)
        Me.UltraGroupBox4.Controls.Add(Me.Label8)
        Me.UltraGroupBox4.Controls.Add(Me.Label25)
        Me.UltraGroupBox4.Controls.Add(Me.Label21)
        Me.UltraGroupBox4.Controls.Add(Me.tbZip)
        Me.UltraGroupBox4.Controls.Add(Me.tbAddressLine1)
        Me.UltraGroupBox4.Controls.Add(Me.Label15)
        Me.UltraGroupBox4.Controls.Add(Me.cbCounty)
        Me.UltraGroupBox4.Controls.Add(Me.Label20)
        Me.UltraGroupBox4.Controls.Add(Me.tbAddressLine2)
        Me.UltraGroupBox4.Controls.Add(Me.cbState)
        Me.UltraGroupBox4.Location = New System.Drawing.Point(7, 235)
        Me.UltraGroupBox4.Name = "UltraGroupBox4"
        Me.UltraGroupBox4.Size = New System.Drawing.Size(339, 417)
        Me.UltraGroupBox4.TabIndex = 83
        Me.UltraGroupBox4.Text = "Building Address"
        '
        'tbCellPhone
        '
        Me.tbCellPhone.Location = New System.Drawing.Point(107, 356)
        Me.tbCellPhone.Mask = "(999) 000-0000"
        Me.tbCellPhone.Name = "tbCellPhone"
        Me.tbCellPhone.Size = New System.Drawing.Size(127, 20)
        Me.tbCellPhone.TabIndex = 20
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(37, 35)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(60, 13)
        Me.Label23.TabIndex = 23
        Me.Label23.Text = "First Name:"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(37, 359)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(61, 13)
        Me.Label47.TabIndex = 38
        Me.Label47.Text = "Cell Phone:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(37, 64)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(61, 13)
        Me.Label22.TabIndex = 25
        Me.Label22.Text = "Last Name:"
        '
        'tbPhoneNumber
        '
        Me.tbPhoneNumber.Location = New System.Drawing.Point(107, 324)
        Me.tbPhoneNumber.Mask = "(999) 000-0000"
        Me.tbPhoneNumber.Name = "tbPhoneNumber"
        Me.tbPhoneNumber.Size = New System.Drawing.Size(127, 20)
        Me.tbPhoneNumber.TabIndex = 19
        '
        'tbLastName
        '
        Me.tbLastName.Location = New System.Drawing.Point(107, 61)
        Me.tbLastName.Name = "tbLastName"
        Me.tbLastName.Size = New System.Drawing.Size(220, 20)
        Me.tbLastName.TabIndex = 11
        '
        'cbStreetSuffix
        '
        Me.cbStreetSuffix.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbStreetSuffix.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbStreetSuffix.FormattingEnabled = True
        Me.cbStreetSuffix.Location = New System.Drawing.Point(107, 154)
        Me.cbStreetSuffix.Name = "cbStreetSuffix"
        Me.cbStreetSuffix.Size = New System.Drawing.Size(127, 21)
        Me.cbStreetSuffix.TabIndex = 14
        '
        'tbFirstName
        '
        Me.tbFirstName.Location = New System.Drawing.Point(107, 32)
        Me.tbFirstName.Name = "tbFirstName"
        Me.tbFirstName.Size = New System.Drawing.Size(220, 20)
        Me.tbFirstName.TabIndex = 10
        '
        'tbCity
        '
        Me.tbCity.Location = New System.Drawing.Point(107, 184)
        Me.tbCity.Name = "tbCity"
        Me.tbCity.Size = New System.Drawing.Size(220, 20)
        Me.tbCity.TabIndex = 15
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(57, 327)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(41, 13)
        Me.Label26.TabIndex = 35
        Me.Label26.Text = "Phone:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(68, 187)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 13)
        Me.Label9.TabIndex = 33
        Me.Label9.Text = "City :"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(55, 259)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(43, 13)
        Me.Label27.TabIndex = 37
        Me.Label27.Text = "County:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(28, 157)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 13)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "Street Suffix :"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(73, 292)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(25, 13)
        Me.Label25.TabIndex = 33
        Me.Label25.Text = "Zip:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(20, 95)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(78, 13)
        Me.Label21.TabIndex = 27
        Me.Label21.Text = "Street Number:"
        '
        'tbZip
        '
        Me.tbZip.Location = New System.Drawing.Point(107, 289)
        Me.tbZip.Name = "tbZip"
        Me.tbZip.Size = New System.Drawing.Size(127, 20)
        Me.tbZip.TabIndex = 18
        '
        'tbAddressLine1
        '
        Me.tbAddressLine1.Location = New System.Drawing.Point(107, 92)
        Me.tbAddressLine1.Name = "tbAddressLine1"
        Me.tbAddressLine1.Size = New System.Drawing.Size(127, 20)
        Me.tbAddressLine1.TabIndex = 12
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(62, 222)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(35, 13)
        Me.Label15.TabIndex = 31
        Me.Label15.Text = "State:"
        '
        'cbCounty
        '
        Me.cbCounty.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbCounty.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbCounty.FormattingEnabled = True
        Me.cbCounty.Location = New System.Drawing.Point(107, 256)
        Me.cbCounty.Name = "cbCounty"
        Me.cbCounty.Size = New System.Drawing.Size(220, 21)
        Me.cbCounty.TabIndex = 17
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(28, 125)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(69, 13)
        Me.Label20.TabIndex = 29
        Me.Label20.Text = "Street Name:"
        '
        'tbAddressLine2
        '
        Me.tbAddressLine2.Location = New System.Drawing.Point(107, 122)
        Me.tbAddressLine2.Name = "tbAddressLine2"
        Me.tbAddressLine2.Size = New System.Drawing.Size(220, 20)
        Me.tbAddressLine2.TabIndex = 13
        '
        'cbState
        '
        Me.cbState.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbState.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbState.FormattingEnabled = True
        Me.cbState.Location = New System.Drawing.Point(107, 219)
        Me.cbState.Name = "cbState"
        Me.cbState.Size = New System.Drawing.Size(189, 21)
        Me.cbState.TabIndex = 16
        '
        'UltraGroupBox3
        '
        Me.UltraGroupBox3.Controls.Add(Me.tbOwnerPhone)
        Me.UltraGroupBox3.Controls.Add(Me.cbSame)
        Me.UltraGroupBox3.Controls.Add(Me.cbOwnerStreetSuffix)
        Me.UltraGroupBox3.Controls.Add(Me.Label31)
        Me.UltraGroupBox3.Controls.Add(Me.Label36)
        Me.UltraGroupBox3.Controls.Add(Me.tbOwnerAddressLine2)
        Me.UltraGroupBox3.Controls.Add(Me.tbOwnerCity)
        Me.UltraGroupBox3.Controls.Add(Me.Label32)
        Me.UltraGroupBox3.Controls.Add(Me.Label24)
        Me.UltraGroupBox3.Controls.Add(Me.tbOwnerAddressLine1)
        Me.UltraGroupBox3.Controls.Add(Me.Label37)
        Me.UltraGroupBox3.Controls.Add(Me.Label33)
        Me.UltraGroupBox3.Controls.Add(Me.tbCareOf)
        Me.UltraGroupBox3.Controls.Add(Me.tbOwnerZip)
        Me.UltraGroupBox3.Controls.Add(Me.cbOwnerCounty)
        Me.UltraGroupBox3.Controls.Add(Me.tbOwnerFirstName)
        Me.UltraGroupBox3.Controls.Add(Me.tbOwnerLastName)
        Me.UltraGroupBox3.Controls.Add(Me.Label30)
        Me.UltraGroupBox3.Controls.Add(Me.Label28)
        Me.UltraGroupBox3.Controls.Add(Me.Label29)
        Me.UltraGroupBox3.Controls.Add(Me.cbOwnerState)
        Me.UltraGroupBox3.Controls.Add(Me.Label34)
        Me.UltraGroupBox3.Controls.Add(Me.Label35)
        Me.UltraGroupBox3.Location = New System.Drawing.Point(352, 235)
        Me.UltraGroupBox3.Name = "UltraGroupBox3"
        Me.UltraGroupBox3.Size = New System.Drawing.Size(351, 414)
        Me.UltraGroupBox3.TabIndex = 84
        Me.UltraGroupBox3.Text = "Mailing Address"
        '
        'tbOwnerPhone
        '
        Me.tbOwnerPhone.Location = New System.Drawing.Point(105, 341)
        Me.tbOwnerPhone.Mask = "(999) 000-0000"
        Me.tbOwnerPhone.Name = "tbOwnerPhone"
        Me.tbOwnerPhone.Size = New System.Drawing.Size(133, 20)
        Me.tbOwnerPhone.TabIndex = 31
        '
        'cbSame
        '
        Me.cbSame.AutoSize = True
        Me.cbSame.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbSame.Location = New System.Drawing.Point(21, 22)
        Me.cbSame.Name = "cbSame"
        Me.cbSame.Size = New System.Drawing.Size(188, 17)
        Me.cbSame.TabIndex = 21
        Me.cbSame.Text = "Check if same as Building Address"
        Me.cbSame.UseVisualStyleBackColor = True
        '
        'cbOwnerStreetSuffix
        '
        Me.cbOwnerStreetSuffix.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbOwnerStreetSuffix.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbOwnerStreetSuffix.FormattingEnabled = True
        Me.cbOwnerStreetSuffix.Location = New System.Drawing.Point(105, 175)
        Me.cbOwnerStreetSuffix.Name = "cbOwnerStreetSuffix"
        Me.cbOwnerStreetSuffix.Size = New System.Drawing.Size(133, 21)
        Me.cbOwnerStreetSuffix.TabIndex = 26
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(64, 243)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(35, 13)
        Me.Label31.TabIndex = 48
        Me.Label31.Text = "State:"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(69, 210)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(30, 13)
        Me.Label36.TabIndex = 66
        Me.Label36.Text = "City :"
        '
        'tbOwnerAddressLine2
        '
        Me.tbOwnerAddressLine2.Location = New System.Drawing.Point(105, 143)
        Me.tbOwnerAddressLine2.Name = "tbOwnerAddressLine2"
        Me.tbOwnerAddressLine2.Size = New System.Drawing.Size(229, 20)
        Me.tbOwnerAddressLine2.TabIndex = 25
        '
        'tbOwnerCity
        '
        Me.tbOwnerCity.Location = New System.Drawing.Point(105, 207)
        Me.tbOwnerCity.Name = "tbOwnerCity"
        Me.tbOwnerCity.Size = New System.Drawing.Size(229, 20)
        Me.tbOwnerCity.TabIndex = 27
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
    End Sub

End Class
