Partial Class frmNewResidential
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlSummary = New System.Windows.Forms.Panel
        Me.UcSummaryView1 = New ZenveNor.ucSummaryView
        Me.tabControlMain = New System.Windows.Forms.TabControl
        Me.tabAddress = New System.Windows.Forms.TabPage
        Me.UltraGroupBox16 = New Infragistics.Win.Misc.UltraGroupBox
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
        Me.gbCF1 = New System.Windows.Forms.GroupBox
        Me.btCF1Remove = New Infragistics.Win.Misc.UltraButton
        Me.tbCustomField1 = New System.Windows.Forms.TextBox
        Me.lbCustomField1 = New System.Windows.Forms.Label
        Me.cbCustomeFields = New System.Windows.Forms.ComboBox
        Me.UltraGroupBox15 = New Infragistics.Win.Misc.UltraGroupBox
        Me.tbCellPhone = New System.Windows.Forms.MaskedTextBox
        Me.tbPhoneNumber = New System.Windows.Forms.MaskedTextBox
        Me.cbCounty = New System.Windows.Forms.ComboBox
        Me.cbState = New System.Windows.Forms.ComboBox
        Me.cbStreetSuffix = New System.Windows.Forms.ComboBox
        Me.tbZip = New System.Windows.Forms.TextBox
        Me.tbCity = New System.Windows.Forms.TextBox
        Me.tbAddressLine2 = New System.Windows.Forms.TextBox
        Me.tbAddressLine1 = New System.Windows.Forms.TextBox
        Me.tbLastName = New System.Windows.Forms.TextBox
        Me.tbFirstName = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.UltraGroupBox14 = New Infragistics.Win.Misc.UltraGroupBox
        Me.tbCareOf = New System.Windows.Forms.TextBox
        Me.tbOwnerPhone = New System.Windows.Forms.MaskedTextBox
        Me.cbOwnerState = New System.Windows.Forms.ComboBox
        Me.cbOwnerStreetSuffix = New System.Windows.Forms.ComboBox
        Me.tbOwnerZip = New System.Windows.Forms.TextBox
        Me.tbOwnerCity = New System.Windows.Forms.TextBox
        Me.tbOwnerAddressLine2 = New System.Windows.Forms.TextBox
        Me.tbOwnerAddressLine1 = New System.Windows.Forms.TextBox
        Me.tbOwnerLastName = New System.Windows.Forms.TextBox
        Me.tbOwnerFirstName = New System.Windows.Forms.TextBox
        Me.cbOwnerCounty = New System.Windows.Forms.ComboBox
        Me.cbSame = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.UltraGroupBox13 = New Infragistics.Win.Misc.UltraGroupBox
        Me.tbLongitude = New System.Windows.Forms.TextBox
        Me.tbLatitude = New System.Windows.Forms.TextBox
        Me.tbCommunityName = New System.Windows.Forms.TextBox
        Me.tbCommunityNameID = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.UltraGroupBox12 = New Infragistics.Win.Misc.UltraGroupBox
        Me.tbDatum = New System.Windows.Forms.TextBox
        Me.tbFloorElevation = New System.Windows.Forms.TextBox
        Me.tbLotNumber = New System.Windows.Forms.TextBox
        Me.tbParcelNumber = New System.Windows.Forms.TextBox
        Me.tbSubdivision = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.btnGetCarryOver = New Infragistics.Win.Misc.UltraButton
        Me.UltraPanel1 = New Infragistics.Win.Misc.UltraPanel
        Me.lnkExpandCollapse = New System.Windows.Forms.LinkLabel
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.tabDamage = New System.Windows.Forms.TabPage
        Me.UltraGroupBox6 = New Infragistics.Win.Misc.UltraGroupBox
        Me.tbInspectorPhoneNumber = New System.Windows.Forms.MaskedTextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.cbDateOfInspection = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.Label50 = New System.Windows.Forms.Label
        Me.tbInspectorName = New System.Windows.Forms.TextBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.UltraGroupBox5 = New Infragistics.Win.Misc.UltraGroupBox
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
        Me.UltraGroupBox4 = New Infragistics.Win.Misc.UltraGroupBox
        Me.rtbCommunityUse = New System.Windows.Forms.RichTextBox
        Me.Label60 = New System.Windows.Forms.Label
        Me.UltraGroupBox3 = New Infragistics.Win.Misc.UltraGroupBox
        Me.cbNoPyhsicalDamage = New System.Windows.Forms.CheckBox
        Me.cbDateOfDamage = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.Label89 = New System.Windows.Forms.Label
        Me.tbOtherCauseOfDamage = New System.Windows.Forms.TextBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.lbOtherCauseOfDamage = New System.Windows.Forms.Label
        Me.tbDepthOfFloodAboveFloor = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.tbDepthOfFlood = New System.Windows.Forms.TextBox
        Me.cbUnitOfMeasureTime = New System.Windows.Forms.ComboBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.tbDurationOfFlood = New System.Windows.Forms.TextBox
        Me.cbDamage = New System.Windows.Forms.ComboBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox
        Me.tbResidenceInformation = New System.Windows.Forms.RichTextBox
        Me.cbQuality = New System.Windows.Forms.ComboBox
        Me.pbHelpQuality = New System.Windows.Forms.PictureBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.cbDateOfConstruction = New System.Windows.Forms.TextBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.pbHelpHVAC = New System.Windows.Forms.PictureBox
        Me.pbHelpExteriorFinish = New System.Windows.Forms.PictureBox
        Me.pbHelpRoof = New System.Windows.Forms.PictureBox
        Me.pbHelpSuperstructure = New System.Windows.Forms.PictureBox
        Me.pbHelpFoundation = New System.Windows.Forms.PictureBox
        Me.cbStory = New System.Windows.Forms.ComboBox
        Me.Label72 = New System.Windows.Forms.Label
        Me.cbExteriorFinish = New System.Windows.Forms.ComboBox
        Me.Label68 = New System.Windows.Forms.Label
        Me.cbHVAC = New System.Windows.Forms.ComboBox
        Me.Label139 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.cbSuperStructure = New System.Windows.Forms.ComboBox
        Me.cbResidenceType = New System.Windows.Forms.ComboBox
        Me.Label82 = New System.Windows.Forms.Label
        Me.cbRoofing = New System.Windows.Forms.ComboBox
        Me.cbFoundation = New System.Windows.Forms.ComboBox
        Me.Label80 = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
        Me.Label81 = New System.Windows.Forms.Label
        Me.tabCost = New System.Windows.Forms.TabPage
        Me.UltraGroupBox10 = New Infragistics.Win.Misc.UltraGroupBox
        Me.cbDepreciationRating = New System.Windows.Forms.ComboBox
        Me.pbHelpDepreciation = New System.Windows.Forms.PictureBox
        Me.Label112 = New System.Windows.Forms.Label
        Me.pbHelpCACV = New System.Windows.Forms.PictureBox
        Me.tbReferenceDocument = New System.Windows.Forms.TextBox
        Me.cbPublicationDate = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.tbDepreciationPercent = New System.Windows.Forms.TextBox
        Me.lbExplanation = New System.Windows.Forms.Label
        Me.cbDepreciation = New System.Windows.Forms.ComboBox
        Me.rtbExplanation = New System.Windows.Forms.RichTextBox
        Me.Label113 = New System.Windows.Forms.Label
        Me.lbReplacementCostSqFt = New System.Windows.Forms.Label
        Me.Label114 = New System.Windows.Forms.Label
        Me.lbTotalReplacementCostBaseCost = New System.Windows.Forms.Label
        Me.Label122 = New System.Windows.Forms.Label
        Me.lbComputedCashValue = New System.Windows.Forms.Label
        Me.Label123 = New System.Windows.Forms.Label
        Me.lbTotalRefinementCost = New System.Windows.Forms.Label
        Me.lblDepreciationDesc = New System.Windows.Forms.Label
        Me.Label130 = New System.Windows.Forms.Label
        Me.Label129 = New System.Windows.Forms.Label
        Me.UltraGroupBox9 = New Infragistics.Win.Misc.UltraGroupBox
        Me.pbAdditionalHelp = New System.Windows.Forms.PictureBox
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
        Me.UltraGroupBox8 = New Infragistics.Win.Misc.UltraGroupBox
        Me.tbRefinement7UnitCost = New Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
        Me.Label76 = New System.Windows.Forms.Label
        Me.pbAdjustmentHelp = New System.Windows.Forms.PictureBox
        Me.Label77 = New System.Windows.Forms.Label
        Me.tbRefinement6UnitCost = New Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
        Me.Label78 = New System.Windows.Forms.Label
        Me.tbRefinement5UnitCost = New Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
        Me.Label79 = New System.Windows.Forms.Label
        Me.tbRefinement4UnitCost = New Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
        Me.lbRefinement1Name = New System.Windows.Forms.Label
        Me.tbRefinement3UnitCost = New Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
        Me.lbRefinement2Name = New System.Windows.Forms.Label
        Me.tbRefinement2UnitCost = New Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
        Me.lbRefinement3Name = New System.Windows.Forms.Label
        Me.tbRefinement1UnitCost = New Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
        Me.lbRefinement4Name = New System.Windows.Forms.Label
        Me.lbRefinement7ItemCost = New System.Windows.Forms.Label
        Me.lbRefinement5Name = New System.Windows.Forms.Label
        Me.lbRefinement6ItemCost = New System.Windows.Forms.Label
        Me.lbRefinement6Name = New System.Windows.Forms.Label
        Me.lbRefinement5ItemCost = New System.Windows.Forms.Label
        Me.lbRefinement7Name = New System.Windows.Forms.Label
        Me.lbRefinement4ItemCost = New System.Windows.Forms.Label
        Me.Label90 = New System.Windows.Forms.Label
        Me.lbRefinement3ItemCost = New System.Windows.Forms.Label
        Me.tbRefinement1Qty = New System.Windows.Forms.TextBox
        Me.lbRefinement2ItemCost = New System.Windows.Forms.Label
        Me.tbRefinement2Qty = New System.Windows.Forms.TextBox
        Me.lbRefinement1ItemCost = New System.Windows.Forms.Label
        Me.tbRefinement3Qty = New System.Windows.Forms.TextBox
        Me.lbRefinement7Units = New System.Windows.Forms.Label
        Me.tbRefinement4Qty = New System.Windows.Forms.TextBox
        Me.lbRefinement6Units = New System.Windows.Forms.Label
        Me.tbRefinement5Qty = New System.Windows.Forms.TextBox
        Me.lbRefinement5Units = New System.Windows.Forms.Label
        Me.tbRefinement6Qty = New System.Windows.Forms.TextBox
        Me.lbRefinement4Units = New System.Windows.Forms.Label
        Me.tbRefinement7Qty = New System.Windows.Forms.TextBox
        Me.lbRefinement3Units = New System.Windows.Forms.Label
        Me.lbRefinement1Units = New System.Windows.Forms.Label
        Me.lbRefinement2Units = New System.Windows.Forms.Label
        Me.UltraGroupBox7 = New Infragistics.Win.Misc.UltraGroupBox
        Me.btCalculator = New Infragistics.Win.Misc.UltraButton
        Me.tbLocalMultiplier = New System.Windows.Forms.TextBox
        Me.tbBaseCostPerSF = New System.Windows.Forms.TextBox
        Me.Label70 = New System.Windows.Forms.Label
        Me.tbTotalSquareFoot = New System.Windows.Forms.TextBox
        Me.Label71 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.pbCostPerSFHelp = New System.Windows.Forms.PictureBox
        Me.lbBaseCost = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me.pbGeoAdjHelp = New System.Windows.Forms.PictureBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel
        Me.Label83 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.tabBreakdown = New System.Windows.Forms.TabPage
        Me.UltraGroupBox11 = New Infragistics.Win.Misc.UltraGroupBox
        Me.pbElement1 = New System.Windows.Forms.PictureBox
        Me.Label63 = New System.Windows.Forms.Label
        Me.tbPercentDamaged1 = New System.Windows.Forms.TextBox
        Me.lbTotalReplacementCost = New System.Windows.Forms.Label
        Me.tbPercentDamaged2 = New System.Windows.Forms.TextBox
        Me.tbPercentDamaged3 = New System.Windows.Forms.TextBox
        Me.tbPercentDamaged4 = New System.Windows.Forms.TextBox
        Me.tbPercentDamaged5 = New System.Windows.Forms.TextBox
        Me.tbPercentDamaged6 = New System.Windows.Forms.TextBox
        Me.tbPercentDamaged7 = New System.Windows.Forms.TextBox
        Me.tbPercentDamaged8 = New System.Windows.Forms.TextBox
        Me.tbPercentDamaged9 = New System.Windows.Forms.TextBox
        Me.tbPercentDamaged10 = New System.Windows.Forms.TextBox
        Me.tbPercentDamaged11 = New System.Windows.Forms.TextBox
        Me.tbPercentDamaged12 = New System.Windows.Forms.TextBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.lbItem1Name = New System.Windows.Forms.Label
        Me.lbItem2Name = New System.Windows.Forms.Label
        Me.lbItem3Name = New System.Windows.Forms.Label
        Me.lbItem4Name = New System.Windows.Forms.Label
        Me.lbItem5Name = New System.Windows.Forms.Label
        Me.lbItem6Name = New System.Windows.Forms.Label
        Me.lbItem7Name = New System.Windows.Forms.Label
        Me.lbItem8Name = New System.Windows.Forms.Label
        Me.lbItem9Name = New System.Windows.Forms.Label
        Me.lbItem10Name = New System.Windows.Forms.Label
        Me.Label85 = New System.Windows.Forms.Label
        Me.lbItem11Name = New System.Windows.Forms.Label
        Me.lbItem12Name = New System.Windows.Forms.Label
        Me.lbDamageValues1 = New System.Windows.Forms.Label
        Me.lbPercentBreakdown12 = New System.Windows.Forms.Label
        Me.lbDamageValues12 = New System.Windows.Forms.Label
        Me.lbPercentBreakdown11 = New System.Windows.Forms.Label
        Me.lbDamageValues11 = New System.Windows.Forms.Label
        Me.lbPercentBreakdown10 = New System.Windows.Forms.Label
        Me.lbDamageValues10 = New System.Windows.Forms.Label
        Me.lbPercentBreakdown9 = New System.Windows.Forms.Label
        Me.lbDamageValues9 = New System.Windows.Forms.Label
        Me.lbPercentBreakdown8 = New System.Windows.Forms.Label
        Me.lbDamageValues8 = New System.Windows.Forms.Label
        Me.lbPercentBreakdown7 = New System.Windows.Forms.Label
        Me.lbDamageValues7 = New System.Windows.Forms.Label
        Me.lbPercentBreakdown6 = New System.Windows.Forms.Label
        Me.lbDamageValues6 = New System.Windows.Forms.Label
        Me.lbPercentBreakdown5 = New System.Windows.Forms.Label
        Me.lbDamageValues5 = New System.Windows.Forms.Label
        Me.lbPercentBreakdown4 = New System.Windows.Forms.Label
        Me.lbDamageValues4 = New System.Windows.Forms.Label
        Me.lbPercentBreakdown3 = New System.Windows.Forms.Label
        Me.lbDamageValues3 = New System.Windows.Forms.Label
        Me.lbPercentBreakdown2 = New System.Windows.Forms.Label
        Me.lbDamageValues2 = New System.Windows.Forms.Label
        Me.lbPercentBreakdown1 = New System.Windows.Forms.Label
        Me.lbTotalEstimatedDamages = New System.Windows.Forms.Label
        Me.lbItemCost1 = New System.Windows.Forms.Label
        Me.lbItemCost2 = New System.Windows.Forms.Label
        Me.lbItemCost3 = New System.Windows.Forms.Label
        Me.lbItemCost4 = New System.Windows.Forms.Label
        Me.lbItemCost5 = New System.Windows.Forms.Label
        Me.lbItemCost6 = New System.Windows.Forms.Label
        Me.lbItemCost7 = New System.Windows.Forms.Label
        Me.lbItemCost8 = New System.Windows.Forms.Label
        Me.lbItemCost9 = New System.Windows.Forms.Label
        Me.lbItemCost10 = New System.Windows.Forms.Label
        Me.lbItemCost11 = New System.Windows.Forms.Label
        Me.lbItemCost12 = New System.Windows.Forms.Label
        Me.Label84 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel
        Me.pbPercentageHelp = New System.Windows.Forms.PictureBox
        Me.Label86 = New System.Windows.Forms.Label
        Me.tabOutput = New System.Windows.Forms.TabPage
        Me.btDetailedReport = New Infragistics.Win.Misc.UltraButton
        Me.btSummaryReport = New Infragistics.Win.Misc.UltraButton
        Me.UltraGroupBox19 = New Infragistics.Win.Misc.UltraGroupBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.tbContractorsEstimate = New System.Windows.Forms.TextBox
        Me.Label217 = New System.Windows.Forms.Label
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.tbCommunityEstimate = New System.Windows.Forms.TextBox
        Me.Label218 = New System.Windows.Forms.Label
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
        Me.UltraGroupBox18 = New Infragistics.Win.Misc.UltraGroupBox
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label206 = New System.Windows.Forms.Label
        Me.tbPreExistingImprovement = New System.Windows.Forms.TextBox
        Me.Label200 = New System.Windows.Forms.Label
        Me.lbRepairReconstructionOST = New System.Windows.Forms.Label
        Me.Label201 = New System.Windows.Forms.Label
        Me.Label210 = New System.Windows.Forms.Label
        Me.Label202 = New System.Windows.Forms.Label
        Me.Label207 = New System.Windows.Forms.Label
        Me.lbReplacementCostOST = New System.Windows.Forms.Label
        Me.lbComputedCashValueOST = New System.Windows.Forms.Label
        Me.lbDepreciationPercentOPT = New System.Windows.Forms.Label
        Me.Label208 = New System.Windows.Forms.Label
        Me.lbComputedDamagesOST = New System.Windows.Forms.Label
        Me.UltraGroupBox17 = New Infragistics.Win.Misc.UltraGroupBox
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
        Me.Label88 = New System.Windows.Forms.Label
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel
        Me.Label87 = New System.Windows.Forms.Label
        Me.tabPhoto = New System.Windows.Forms.TabPage
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.UcPhotoManager1 = New ZenveNor.ucPhotoManager
        Me.bcgWorker = New System.ComponentModel.BackgroundWorker
        Me.pbHelpStories = New System.Windows.Forms.PictureBox
        Me.pnlSummary.SuspendLayout()
        Me.tabControlMain.SuspendLayout()
        Me.tabAddress.SuspendLayout()
        CType(Me.UltraGroupBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox16.SuspendLayout()
        Me.gbCF3.SuspendLayout()
        Me.gbCF2.SuspendLayout()
        Me.gbCF1.SuspendLayout()
        CType(Me.UltraGroupBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox15.SuspendLayout()
        CType(Me.UltraGroupBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox14.SuspendLayout()
        CType(Me.cbSame, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox13.SuspendLayout()
        CType(Me.UltraGroupBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox12.SuspendLayout()
        Me.UltraPanel1.ClientArea.SuspendLayout()
        Me.UltraPanel1.SuspendLayout()
        Me.tabDamage.SuspendLayout()
        CType(Me.UltraGroupBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox6.SuspendLayout()
        CType(Me.cbDateOfInspection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox5.SuspendLayout()
        CType(Me.cbDateOfFirmPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox4.SuspendLayout()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox3.SuspendLayout()
        CType(Me.cbDateOfDamage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        CType(Me.pbHelpQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.pbHelpHVAC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbHelpExteriorFinish, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbHelpRoof, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbHelpSuperstructure, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbHelpFoundation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.tabCost.SuspendLayout()
        CType(Me.UltraGroupBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox10.SuspendLayout()
        CType(Me.pbHelpDepreciation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbHelpCACV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbPublicationDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox9.SuspendLayout()
        CType(Me.pbAdditionalHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbLumpSumRefine1Value, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbAddRefine3UnitCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbLumpSumRefine2Value, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbAddRefine2UnitCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbAddRefine1UnitCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox8.SuspendLayout()
        CType(Me.tbRefinement7UnitCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbAdjustmentHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbRefinement6UnitCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbRefinement5UnitCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbRefinement4UnitCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbRefinement3UnitCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbRefinement2UnitCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbRefinement1UnitCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox7.SuspendLayout()
        CType(Me.pbCostPerSFHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbGeoAdjHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.tabBreakdown.SuspendLayout()
        CType(Me.UltraGroupBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox11.SuspendLayout()
        CType(Me.pbElement1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        CType(Me.pbPercentageHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabOutput.SuspendLayout()
        CType(Me.UltraGroupBox19, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox19.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        CType(Me.pbHelpTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox18.SuspendLayout()
        CType(Me.UltraGroupBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox17.SuspendLayout()
        Me.gbValue.SuspendLayout()
        Me.gbRepairs.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.tabPhoto.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.pbHelpStories, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlSummary
        '
        Me.pnlSummary.Controls.Add(Me.UcSummaryView1)
        Me.pnlSummary.Location = New System.Drawing.Point(720, 23)
        Me.pnlSummary.Name = "pnlSummary"
        Me.pnlSummary.Size = New System.Drawing.Size(200, 915)
        Me.pnlSummary.TabIndex = 3
        Me.pnlSummary.Visible = False
        '
        'UcSummaryView1
        '
        Me.UcSummaryView1.BackColor = System.Drawing.SystemColors.Control
        Me.UcSummaryView1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UcSummaryView1.Location = New System.Drawing.Point(0, 3)
        Me.UcSummaryView1.Name = "UcSummaryView1"
        Me.UcSummaryView1.Size = New System.Drawing.Size(198, 908)
        Me.UcSummaryView1.TabIndex = 0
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
        Me.tabControlMain.TabIndex = 2
        '
        'tabAddress
        '
        Me.tabAddress.Controls.Add(Me.UltraGroupBox16)
        Me.tabAddress.Controls.Add(Me.UltraGroupBox15)
        Me.tabAddress.Controls.Add(Me.UltraGroupBox14)
        Me.tabAddress.Controls.Add(Me.UltraGroupBox13)
        Me.tabAddress.Controls.Add(Me.UltraGroupBox12)
        Me.tabAddress.Controls.Add(Me.btnGetCarryOver)
        Me.tabAddress.Controls.Add(Me.UltraPanel1)
        Me.tabAddress.Location = New System.Drawing.Point(4, 22)
        Me.tabAddress.Name = "tabAddress"
        Me.tabAddress.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAddress.Size = New System.Drawing.Size(709, 911)
        Me.tabAddress.TabIndex = 0
        Me.tabAddress.Text = "Address"
        Me.tabAddress.UseVisualStyleBackColor = True
        '
        'UltraGroupBox16
        '
        Me.UltraGroupBox16.Controls.Add(Me.btAddField)
        Me.UltraGroupBox16.Controls.Add(Me.gbCF3)
        Me.UltraGroupBox16.Controls.Add(Me.Label67)
        Me.UltraGroupBox16.Controls.Add(Me.gbCF2)
        Me.UltraGroupBox16.Controls.Add(Me.gbCF1)
        Me.UltraGroupBox16.Controls.Add(Me.cbCustomeFields)
        Me.UltraGroupBox16.Location = New System.Drawing.Point(4, 689)
        Me.UltraGroupBox16.Name = "UltraGroupBox16"
        Me.UltraGroupBox16.Size = New System.Drawing.Size(699, 149)
        Me.UltraGroupBox16.TabIndex = 85
        Me.UltraGroupBox16.Text = "Custom Fields  (Maximum of three)"
        '
        'btAddField
        '
        Me.btAddField.Location = New System.Drawing.Point(43, 86)
        Me.btAddField.Name = "btAddField"
        Me.btAddField.Size = New System.Drawing.Size(91, 23)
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
        Me.gbCF3.Location = New System.Drawing.Point(492, 19)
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
        Me.Label67.Location = New System.Drawing.Point(43, 43)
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
        Me.gbCF2.Location = New System.Drawing.Point(351, 19)
        Me.gbCF2.Name = "gbCF2"
        Me.gbCF2.Size = New System.Drawing.Size(135, 113)
        Me.gbCF2.TabIndex = 4
        Me.gbCF2.TabStop = False
        Me.gbCF2.Visible = False
        '
        'btCF2Remove
        '
        Me.btCF2Remove.Location = New System.Drawing.Point(38, 63)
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
        'gbCF1
        '
        Me.gbCF1.Controls.Add(Me.btCF1Remove)
        Me.gbCF1.Controls.Add(Me.tbCustomField1)
        Me.gbCF1.Controls.Add(Me.lbCustomField1)
        Me.gbCF1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCF1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.gbCF1.Location = New System.Drawing.Point(210, 19)
        Me.gbCF1.Name = "gbCF1"
        Me.gbCF1.Size = New System.Drawing.Size(135, 113)
        Me.gbCF1.TabIndex = 3
        Me.gbCF1.TabStop = False
        Me.gbCF1.Visible = False
        '
        'btCF1Remove
        '
        Me.btCF1Remove.Location = New System.Drawing.Point(26, 63)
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
        'cbCustomeFields
        '
        Me.cbCustomeFields.FormattingEnabled = True
        Me.cbCustomeFields.Location = New System.Drawing.Point(17, 59)
        Me.cbCustomeFields.Name = "cbCustomeFields"
        Me.cbCustomeFields.Size = New System.Drawing.Size(146, 21)
        Me.cbCustomeFields.TabIndex = 33
        '
        'UltraGroupBox15
        '
        Me.UltraGroupBox15.Controls.Add(Me.tbCellPhone)
        Me.UltraGroupBox15.Controls.Add(Me.tbPhoneNumber)
        Me.UltraGroupBox15.Controls.Add(Me.cbCounty)
        Me.UltraGroupBox15.Controls.Add(Me.cbState)
        Me.UltraGroupBox15.Controls.Add(Me.cbStreetSuffix)
        Me.UltraGroupBox15.Controls.Add(Me.tbZip)
        Me.UltraGroupBox15.Controls.Add(Me.tbCity)
        Me.UltraGroupBox15.Controls.Add(Me.tbAddressLine2)
        Me.UltraGroupBox15.Controls.Add(Me.tbAddressLine1)
        Me.UltraGroupBox15.Controls.Add(Me.tbLastName)
        Me.UltraGroupBox15.Controls.Add(Me.tbFirstName)
        Me.UltraGroupBox15.Controls.Add(Me.Label23)
        Me.UltraGroupBox15.Controls.Add(Me.Label20)
        Me.UltraGroupBox15.Controls.Add(Me.Label15)
        Me.UltraGroupBox15.Controls.Add(Me.Label21)
        Me.UltraGroupBox15.Controls.Add(Me.Label25)
        Me.UltraGroupBox15.Controls.Add(Me.Label8)
        Me.UltraGroupBox15.Controls.Add(Me.Label27)
        Me.UltraGroupBox15.Controls.Add(Me.Label9)
        Me.UltraGroupBox15.Controls.Add(Me.Label26)
        Me.UltraGroupBox15.Controls.Add(Me.Label22)
        Me.UltraGroupBox15.Controls.Add(Me.Label47)
        Me.UltraGroupBox15.Location = New System.Drawing.Point(0, 249)
        Me.UltraGroupBox15.Name = "UltraGroupBox15"
        Me.UltraGroupBox15.Size = New System.Drawing.Size(349, 434)
        Me.UltraGroupBox15.TabIndex = 83
        Me.UltraGroupBox15.Text = "Building Address"
        '
        'tbCellPhone
        '
        Me.tbCellPhone.Location = New System.Drawing.Point(92, 375)
        Me.tbCellPhone.Mask = "(999) 000-0000"
        Me.tbCellPhone.Name = "tbCellPhone"
        Me.tbCellPhone.Size = New System.Drawing.Size(104, 20)
        Me.tbCellPhone.TabIndex = 20
        '
        'tbPhoneNumber
        '
        Me.tbPhoneNumber.Location = New System.Drawing.Point(92, 340)
        Me.tbPhoneNumber.Mask = "(999) 000-0000"
        Me.tbPhoneNumber.Name = "tbPhoneNumber"
        Me.tbPhoneNumber.Size = New System.Drawing.Size(104, 20)
        Me.tbPhoneNumber.TabIndex = 19
        '
        'cbCounty
        '
        Me.cbCounty.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbCounty.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbCounty.FormattingEnabled = True
        Me.cbCounty.Location = New System.Drawing.Point(92, 272)
        Me.cbCounty.Name = "cbCounty"
        Me.cbCounty.Size = New System.Drawing.Size(241, 21)
        Me.cbCounty.TabIndex = 17
        '
        'cbState
        '
        Me.cbState.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbState.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbState.FormattingEnabled = True
        Me.cbState.Location = New System.Drawing.Point(92, 238)
        Me.cbState.Name = "cbState"
        Me.cbState.Size = New System.Drawing.Size(189, 21)
        Me.cbState.TabIndex = 16
        '
        'cbStreetSuffix
        '
        Me.cbStreetSuffix.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbStreetSuffix.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbStreetSuffix.FormattingEnabled = True
        Me.cbStreetSuffix.Location = New System.Drawing.Point(92, 171)
        Me.cbStreetSuffix.Name = "cbStreetSuffix"
        Me.cbStreetSuffix.Size = New System.Drawing.Size(119, 21)
        Me.cbStreetSuffix.TabIndex = 14
        '
        'tbZip
        '
        Me.tbZip.Location = New System.Drawing.Point(92, 307)
        Me.tbZip.Name = "tbZip"
        Me.tbZip.Size = New System.Drawing.Size(119, 20)
        Me.tbZip.TabIndex = 18
        '
        'tbCity
        '
        Me.tbCity.Location = New System.Drawing.Point(92, 206)
        Me.tbCity.Name = "tbCity"
        Me.tbCity.Size = New System.Drawing.Size(241, 20)
        Me.tbCity.TabIndex = 15
        '
        'tbAddressLine2
        '
        Me.tbAddressLine2.Location = New System.Drawing.Point(92, 138)
        Me.tbAddressLine2.Name = "tbAddressLine2"
        Me.tbAddressLine2.Size = New System.Drawing.Size(241, 20)
        Me.tbAddressLine2.TabIndex = 13
        '
        'tbAddressLine1
        '
        Me.tbAddressLine1.Location = New System.Drawing.Point(92, 104)
        Me.tbAddressLine1.Name = "tbAddressLine1"
        Me.tbAddressLine1.Size = New System.Drawing.Size(119, 20)
        Me.tbAddressLine1.TabIndex = 12
        '
        'tbLastName
        '
        Me.tbLastName.Location = New System.Drawing.Point(92, 70)
        Me.tbLastName.Name = "tbLastName"
        Me.tbLastName.Size = New System.Drawing.Size(241, 20)
        Me.tbLastName.TabIndex = 11
        '
        'tbFirstName
        '
        Me.tbFirstName.Location = New System.Drawing.Point(92, 38)
        Me.tbFirstName.Name = "tbFirstName"
        Me.tbFirstName.Size = New System.Drawing.Size(241, 20)
        Me.tbFirstName.TabIndex = 10
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(28, 38)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(60, 13)
        Me.Label23.TabIndex = 23
        Me.Label23.Text = "First Name:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(19, 142)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(69, 13)
        Me.Label20.TabIndex = 29
        Me.Label20.Text = "Street Name:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(53, 241)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(35, 13)
        Me.Label15.TabIndex = 31
        Me.Label15.Text = "State:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(11, 108)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(78, 13)
        Me.Label21.TabIndex = 27
        Me.Label21.Text = "Street Number:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(63, 310)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(25, 13)
        Me.Label25.TabIndex = 33
        Me.Label25.Text = "Zip:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(16, 174)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 13)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "Street Suffix :"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(46, 275)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(43, 13)
        Me.Label27.TabIndex = 37
        Me.Label27.Text = "County:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(58, 206)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 13)
        Me.Label9.TabIndex = 33
        Me.Label9.Text = "City :"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(47, 337)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(41, 13)
        Me.Label26.TabIndex = 35
        Me.Label26.Text = "Phone:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(27, 71)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(61, 13)
        Me.Label22.TabIndex = 25
        Me.Label22.Text = "Last Name:"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(28, 375)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(61, 13)
        Me.Label47.TabIndex = 38
        Me.Label47.Text = "Cell Phone:"
        '
        'UltraGroupBox14
        '
        Me.UltraGroupBox14.Controls.Add(Me.tbCareOf)
        Me.UltraGroupBox14.Controls.Add(Me.tbOwnerPhone)
        Me.UltraGroupBox14.Controls.Add(Me.cbOwnerState)
        Me.UltraGroupBox14.Controls.Add(Me.cbOwnerStreetSuffix)
        Me.UltraGroupBox14.Controls.Add(Me.tbOwnerZip)
        Me.UltraGroupBox14.Controls.Add(Me.tbOwnerCity)
        Me.UltraGroupBox14.Controls.Add(Me.tbOwnerAddressLine2)
        Me.UltraGroupBox14.Controls.Add(Me.tbOwnerAddressLine1)
        Me.UltraGroupBox14.Controls.Add(Me.tbOwnerLastName)
        Me.UltraGroupBox14.Controls.Add(Me.tbOwnerFirstName)
        Me.UltraGroupBox14.Controls.Add(Me.cbOwnerCounty)
        Me.UltraGroupBox14.Controls.Add(Me.cbSame)
        Me.UltraGroupBox14.Controls.Add(Me.Label31)
        Me.UltraGroupBox14.Controls.Add(Me.Label32)
        Me.UltraGroupBox14.Controls.Add(Me.Label33)
        Me.UltraGroupBox14.Controls.Add(Me.Label36)
        Me.UltraGroupBox14.Controls.Add(Me.Label29)
        Me.UltraGroupBox14.Controls.Add(Me.Label30)
        Me.UltraGroupBox14.Controls.Add(Me.Label24)
        Me.UltraGroupBox14.Controls.Add(Me.Label34)
        Me.UltraGroupBox14.Controls.Add(Me.Label37)
        Me.UltraGroupBox14.Controls.Add(Me.Label35)
        Me.UltraGroupBox14.Controls.Add(Me.Label28)
        Me.UltraGroupBox14.Location = New System.Drawing.Point(353, 249)
        Me.UltraGroupBox14.Name = "UltraGroupBox14"
        Me.UltraGroupBox14.Size = New System.Drawing.Size(350, 434)
        Me.UltraGroupBox14.TabIndex = 84
        Me.UltraGroupBox14.Text = "Mailing Address"
        '
        'tbCareOf
        '
        Me.tbCareOf.Location = New System.Drawing.Point(93, 391)
        Me.tbCareOf.Name = "tbCareOf"
        Me.tbCareOf.Size = New System.Drawing.Size(236, 20)
        Me.tbCareOf.TabIndex = 32
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
