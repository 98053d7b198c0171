Partial Class frmNewResidential
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewResidential))
        '
        'lbDamageValues4
        '
        Me.lbDamageValues4.Size = New System.Drawing.Size(0, 13)
        Me.lbDamageValues4.TabIndex = 170
        '
        'lbPercentBreakdown3
        '
        Me.lbPercentBreakdown3.AutoSize = True
        Me.lbPercentBreakdown3.Location = New System.Drawing.Point(286, 125)
        Me.lbPercentBreakdown3.Name = "lbPercentBreakdown3"
        Me.lbPercentBreakdown3.Size = New System.Drawing.Size(0, 13)
        Me.lbPercentBreakdown3.TabIndex = 221
        Me.lbPercentBreakdown3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbDamageValues3
        '
        Me.lbDamageValues3.AutoSize = True
        Me.lbDamageValues3.Location = New System.Drawing.Point(531, 122)
        Me.lbDamageValues3.Name = "lbDamageValues3"
        Me.lbDamageValues3.Size = New System.Drawing.Size(0, 13)
        Me.lbDamageValues3.TabIndex = 171
        '
        'lbPercentBreakdown2
        '
        Me.lbPercentBreakdown2.AutoSize = True
        Me.lbPercentBreakdown2.Location = New System.Drawing.Point(286, 99)
        Me.lbPercentBreakdown2.Name = "lbPercentBreakdown2"
        Me.lbPercentBreakdown2.Size = New System.Drawing.Size(0, 13)
        Me.lbPercentBreakdown2.TabIndex = 220
        Me.lbPercentBreakdown2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbDamageValues2
        '
        Me.lbDamageValues2.AutoSize = True
        Me.lbDamageValues2.Location = New System.Drawing.Point(531, 96)
        Me.lbDamageValues2.Name = "lbDamageValues2"
        Me.lbDamageValues2.Size = New System.Drawing.Size(0, 13)
        Me.lbDamageValues2.TabIndex = 172
        '
        'lbPercentBreakdown1
        '
        Me.lbPercentBreakdown1.AutoSize = True
        Me.lbPercentBreakdown1.Location = New System.Drawing.Point(286, 72)
        Me.lbPercentBreakdown1.Name = "lbPercentBreakdown1"
        Me.lbPercentBreakdown1.Size = New System.Drawing.Size(0, 13)
        Me.lbPercentBreakdown1.TabIndex = 219
        Me.lbPercentBreakdown1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbTotalEstimatedDamages
        '
        Me.lbTotalEstimatedDamages.AutoSize = True
        Me.lbTotalEstimatedDamages.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTotalEstimatedDamages.Location = New System.Drawing.Point(552, 430)
        Me.lbTotalEstimatedDamages.Name = "lbTotalEstimatedDamages"
        Me.lbTotalEstimatedDamages.Size = New System.Drawing.Size(103, 25)
        Me.lbTotalEstimatedDamages.TabIndex = 178
        Me.lbTotalEstimatedDamages.Text = "0                "
        '
        'lbItemCost1
        '
        Me.lbItemCost1.AutoSize = True
        Me.lbItemCost1.Location = New System.Drawing.Point(396, 69)
        Me.lbItemCost1.Name = "lbItemCost1"
        Me.lbItemCost1.Size = New System.Drawing.Size(13, 13)
        Me.lbItemCost1.TabIndex = 179
        Me.lbItemCost1.Text = "0"
        Me.lbItemCost1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbItemCost2
        '
        Me.lbItemCost2.AutoSize = True
        Me.lbItemCost2.Location = New System.Drawing.Point(396, 96)
        Me.lbItemCost2.Name = "lbItemCost2"
        Me.lbItemCost2.Size = New System.Drawing.Size(13, 13)
        Me.lbItemCost2.TabIndex = 180
        Me.lbItemCost2.Text = "0"
        Me.lbItemCost2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbItemCost3
        '
        Me.lbItemCost3.AutoSize = True
        Me.lbItemCost3.Location = New System.Drawing.Point(396, 122)
        Me.lbItemCost3.Name = "lbItemCost3"
        Me.lbItemCost3.Size = New System.Drawing.Size(13, 13)
        Me.lbItemCost3.TabIndex = 181
        Me.lbItemCost3.Text = "0"
        Me.lbItemCost3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbItemCost4
        '
        Me.lbItemCost4.AutoSize = True
        Me.lbItemCost4.Location = New System.Drawing.Point(396, 148)
        Me.lbItemCost4.Name = "lbItemCost4"
        Me.lbItemCost4.Size = New System.Drawing.Size(13, 13)
        Me.lbItemCost4.TabIndex = 182
        Me.lbItemCost4.Text = "0"
        Me.lbItemCost4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbItemCost5
        '
        Me.lbItemCost5.AutoSize = True
        Me.lbItemCost5.Location = New System.Drawing.Point(396, 174)
        Me.lbItemCost5.Name = "lbItemCost5"
        Me.lbItemCost5.Size = New System.Drawing.Size(13, 13)
        Me.lbItemCost5.TabIndex = 183
        Me.lbItemCost5.Text = "0"
        Me.lbItemCost5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbItemCost6
        '
        Me.lbItemCost6.AutoSize = True
        Me.lbItemCost6.Location = New System.Drawing.Point(396, 199)
        Me.lbItemCost6.Name = "lbItemCost6"
        Me.lbItemCost6.Size = New System.Drawing.Size(13, 13)
        Me.lbItemCost6.TabIndex = 184
        Me.lbItemCost6.Text = "0"
        Me.lbItemCost6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbItemCost7
        '
        Me.lbItemCost7.AutoSize = True
        Me.lbItemCost7.Location = New System.Drawing.Point(396, 226)
        Me.lbItemCost7.Name = "lbItemCost7"
        Me.lbItemCost7.Size = New System.Drawing.Size(13, 13)
        Me.lbItemCost7.TabIndex = 185
        Me.lbItemCost7.Text = "0"
        Me.lbItemCost7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbItemCost8
        '
        Me.lbItemCost8.AutoSize = True
        Me.lbItemCost8.Location = New System.Drawing.Point(396, 252)
        Me.lbItemCost8.Name = "lbItemCost8"
        Me.lbItemCost8.Size = New System.Drawing.Size(13, 13)
        Me.lbItemCost8.TabIndex = 186
        Me.lbItemCost8.Text = "0"
        Me.lbItemCost8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbItemCost9
        '
        Me.lbItemCost9.AutoSize = True
        Me.lbItemCost9.Location = New System.Drawing.Point(396, 278)
        Me.lbItemCost9.Name = "lbItemCost9"
        Me.lbItemCost9.Size = New System.Drawing.Size(13, 13)
        Me.lbItemCost9.TabIndex = 187
        Me.lbItemCost9.Text = "0"
        Me.lbItemCost9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbItemCost10
        '
        Me.lbItemCost10.AutoSize = True
        Me.lbItemCost10.Location = New System.Drawing.Point(396, 304)
        Me.lbItemCost10.Name = "lbItemCost10"
        Me.lbItemCost10.Size = New System.Drawing.Size(13, 13)
        Me.lbItemCost10.TabIndex = 188
        Me.lbItemCost10.Text = "0"
        Me.lbItemCost10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbItemCost11
        '
        Me.lbItemCost11.AutoSize = True
        Me.lbItemCost11.Location = New System.Drawing.Point(396, 333)
        Me.lbItemCost11.Name = "lbItemCost11"
        Me.lbItemCost11.Size = New System.Drawing.Size(13, 13)
        Me.lbItemCost11.TabIndex = 189
        Me.lbItemCost11.Text = "0"
        Me.lbItemCost11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbItemCost12
        '
        Me.lbItemCost12.AutoSize = True
        Me.lbItemCost12.Location = New System.Drawing.Point(396, 358)
        Me.lbItemCost12.Name = "lbItemCost12"
        Me.lbItemCost12.Size = New System.Drawing.Size(13, 13)
        Me.lbItemCost12.TabIndex = 190
        Me.lbItemCost12.Text = "0"
        Me.lbItemCost12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.Location = New System.Drawing.Point(274, 48)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(56, 13)
        Me.Label84.TabIndex = 196
        Me.Label84.Text = "Element %"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.Controls.Add(Me.UltraLabel5)
        Me.Panel5.Controls.Add(Me.pbPercentageHelp)
        Me.Panel5.Controls.Add(Me.Label86)
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(706, 64)
        Me.Panel5.TabIndex = 0
        '
        'UltraLabel5
        '
        Me.UltraLabel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel5.Location = New System.Drawing.Point(7, 4)
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.Size = New System.Drawing.Size(194, 27)
        Me.UltraLabel5.TabIndex = 80
        Me.UltraLabel5.Text = "Element Percentages"
        '
        'pbPercentageHelp
        '
        Me.pbPercentageHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbPercentageHelp.Image = CType(resources.GetObject("pbPercentageHelp.Image"), System.Drawing.Image)
        Me.pbPercentageHelp.Location = New System.Drawing.Point(207, 4)
        Me.pbPercentageHelp.Name = "pbPercentageHelp"
        Me.pbPercentageHelp.Size = New System.Drawing.Size(17, 20)
        Me.pbPercentageHelp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbPercentageHelp.TabIndex = 79
        Me.pbPercentageHelp.TabStop = False
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(13, 34)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(488, 13)
        Me.Label86.TabIndex = 2
        Me.Label86.Text = "Depending on your display resolution, you may need to scroll down to access all d" & _
            "ata fields on this tab."
        '
        'tabOutput
        '
        Me.tabOutput.Controls.Add(Me.btDetailedReport)
        Me.tabOutput.Controls.Add(Me.btSummaryReport)
        Me.tabOutput.Controls.Add(Me.UltraGroupBox19)
        Me.tabOutput.Controls.Add(Me.UltraGroupBox18)
        Me.tabOutput.Controls.Add(Me.UltraGroupBox17)
        Me.tabOutput.Controls.Add(Me.Label88)
        Me.tabOutput.Controls.Add(Me.Panel6)
        Me.tabOutput.Location = New System.Drawing.Point(4, 22)
        Me.tabOutput.Name = "tabOutput"
        Me.tabOutput.Size = New System.Drawing.Size(709, 911)
        Me.tabOutput.TabIndex = 4
        Me.tabOutput.Text = "Output Summary"
        Me.tabOutput.UseVisualStyleBackColor = True
        '
        'btDetailedReport
        '
        Me.btDetailedReport.Location = New System.Drawing.Point(459, 825)
        Me.btDetailedReport.Name = "btDetailedReport"
        Me.btDetailedReport.Size = New System.Drawing.Size(230, 31)
        Me.btDetailedReport.TabIndex = 84
        Me.btDetailedReport.Text = "Print Detailed Report for this structure"
        '
        'btSummaryReport
        '
        Me.btSummaryReport.Location = New System.Drawing.Point(223, 825)
        Me.btSummaryReport.Name = "btSummaryReport"
        Me.btSummaryReport.Size = New System.Drawing.Size(230, 31)
        Me.btSummaryReport.TabIndex = 83
        Me.btSummaryReport.Text = "Print Summary Report for this structure"
        '
        'UltraGroupBox19
        '
        Me.UltraGroupBox19.Controls.Add(Me.GroupBox8)
        Me.UltraGroupBox19.Controls.Add(Me.GroupBox4)
        Me.UltraGroupBox19.Location = New System.Drawing.Point(7, 533)
        Me.UltraGroupBox19.Name = "UltraGroupBox19"
        Me.UltraGroupBox19.Size = New System.Drawing.Size(699, 254)
        Me.UltraGroupBox19.TabIndex = 82
        Me.UltraGroupBox19.Text = "Optional User Entered Data"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.GroupBox14)
        Me.GroupBox8.Controls.Add(Me.GroupBox15)
        Me.GroupBox8.ForeColor = System.Drawing.Color.Black
        Me.GroupBox8.Location = New System.Drawing.Point(357, 28)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(336, 210)
        Me.GroupBox8.TabIndex = 5
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Cost of Damage Determination"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.tbContractorsEstimate)
        Me.GroupBox14.Controls.Add(Me.Label217)
        Me.GroupBox14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox14.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.GroupBox14.Location = New System.Drawing.Point(7, 20)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(323, 73)
        Me.GroupBox14.TabIndex = 2
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Contractor's Estimate of Damage"
        '
        'tbContractorsEstimate
        '
        Me.tbContractorsEstimate.Location = New System.Drawing.Point(146, 30)
        Me.tbContractorsEstimate.Name = "tbContractorsEstimate"
        Me.tbContractorsEstimate.Size = New System.Drawing.Size(77, 20)
        Me.tbContractorsEstimate.TabIndex = 9
        Me.tbContractorsEstimate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label217
        '
        Me.Label217.AutoSize = True
        Me.Label217.Location = New System.Drawing.Point(17, 33)
        Me.Label217.Name = "Label217"
        Me.Label217.Size = New System.Drawing.Size(112, 13)
        Me.Label217.TabIndex = 0
        Me.Label217.Text = "Contractor's Estimate :"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.tbCommunityEstimate)
        Me.GroupBox15.Controls.Add(Me.Label218)
        Me.GroupBox15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox15.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.GroupBox15.Location = New System.Drawing.Point(7, 99)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(323, 73)
        Me.GroupBox15.TabIndex = 3
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Community's Estimate of Damage"
        '
        'tbCommunityEstimate
        '
        Me.tbCommunityEstimate.Location = New System.Drawing.Point(146, 32)
        Me.tbCommunityEstimate.Name = "tbCommunityEstimate"
        Me.tbCommunityEstimate.Size = New System.Drawing.Size(77, 20)
        Me.tbCommunityEstimate.TabIndex = 12
        Me.tbCommunityEstimate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label218
        '
        Me.Label218.AutoSize = True
        Me.Label218.Location = New System.Drawing.Point(9, 35)
        Me.Label218.Name = "Label218"
        Me.Label218.Size = New System.Drawing.Size(114, 13)
        Me.Label218.TabIndex = 0
        Me.Label218.Text = "Community's Estimate :"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.GroupBox12)
        Me.GroupBox4.Controls.Add(Me.GroupBox13)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Black
        Me.GroupBox4.Location = New System.Drawing.Point(16, 28)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(335, 210)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Market Value Determination"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.tbProfessionalAppraisal)
        Me.GroupBox12.Controls.Add(Me.Label213)
        Me.GroupBox12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox12.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.GroupBox12.Location = New System.Drawing.Point(4, 21)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(322, 55)
        Me.GroupBox12.TabIndex = 0
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Professional Market Appraisal "
        '
        'tbProfessionalAppraisal
        '
        Me.tbProfessionalAppraisal.Location = New System.Drawing.Point(158, 22)
        Me.tbProfessionalAppraisal.Name = "tbProfessionalAppraisal"
        Me.tbProfessionalAppraisal.Size = New System.Drawing.Size(91, 20)
        Me.tbProfessionalAppraisal.TabIndex = 8
        Me.tbProfessionalAppraisal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label213
        '
        Me.Label213.AutoSize = True
        Me.Label213.Location = New System.Drawing.Point(4, 25)
        Me.Label213.Name = "Label213"
        Me.Label213.Size = New System.Drawing.Size(155, 13)
        Me.Label213.TabIndex = 0
        Me.Label213.Text = "Professional Market Appraisal  :"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.pbHelpTax)
        Me.GroupBox13.Controls.Add(Me.tbFactorAdjustment)
        Me.GroupBox13.Controls.Add(Me.lbAdjTaxAssessment)
        Me.GroupBox13.Controls.Add(Me.tbTaxAssessment)
        Me.GroupBox13.Controls.Add(Me.Label216)
        Me.GroupBox13.Controls.Add(Me.Label215)
        Me.GroupBox13.Controls.Add(Me.Label214)
        Me.GroupBox13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox13.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.GroupBox13.Location = New System.Drawing.Point(4, 83)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(322, 117)
        Me.GroupBox13.TabIndex = 1
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Adj. Tax Assessed Value "
        '
        'pbHelpTax
        '
        Me.pbHelpTax.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbHelpTax.Image = CType(resources.GetObject("pbHelpTax.Image"), System.Drawing.Image)
        Me.pbHelpTax.Location = New System.Drawing.Point(136, 56)
        Me.pbHelpTax.Name = "pbHelpTax"
        Me.pbHelpTax.Size = New System.Drawing.Size(17, 20)
        Me.pbHelpTax.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbHelpTax.TabIndex = 79
        Me.pbHelpTax.TabStop = False
        '
        'tbFactorAdjustment
        '
        Me.tbFactorAdjustment.Location = New System.Drawing.Point(162, 56)
        Me.tbFactorAdjustment.Name = "tbFactorAdjustment"
        Me.tbFactorAdjustment.Size = New System.Drawing.Size(77, 20)
        Me.tbFactorAdjustment.TabIndex = 11
        Me.tbFactorAdjustment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbAdjTaxAssessment
        '
        Me.lbAdjTaxAssessment.AutoSize = True
        Me.lbAdjTaxAssessment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAdjTaxAssessment.Location = New System.Drawing.Point(159, 93)
        Me.lbAdjTaxAssessment.Name = "lbAdjTaxAssessment"
        Me.lbAdjTaxAssessment.Size = New System.Drawing.Size(95, 13)
        Me.lbAdjTaxAssessment.TabIndex = 2
        Me.lbAdjTaxAssessment.Text = "                      "
        '
        'tbTaxAssessment
        '
        Me.tbTaxAssessment.Location = New System.Drawing.Point(162, 24)
        Me.tbTaxAssessment.Name = "tbTaxAssessment"
        Me.tbTaxAssessment.Size = New System.Drawing.Size(77, 20)
        Me.tbTaxAssessment.TabIndex = 10
        Me.tbTaxAssessment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label216
        '
        Me.Label216.AutoSize = True
        Me.Label216.Location = New System.Drawing.Point(6, 93)
        Me.Label216.Name = "Label216"
        Me.Label216.Size = New System.Drawing.Size(153, 13)
        Me.Label216.TabIndex = 2
        Me.Label216.Text = "Adjusted Tax Assessed Value :"
        '
        'Label215
        '
        Me.Label215.AutoSize = True
        Me.Label215.Location = New System.Drawing.Point(6, 62)
        Me.Label215.Name = "Label215"
        Me.Label215.Size = New System.Drawing.Size(98, 13)
        Me.Label215.TabIndex = 1
        Me.Label215.Text = "Factor Adjustment :"
        '
        'Label214
        '
        Me.Label214.AutoSize = True
        Me.Label214.Location = New System.Drawing.Point(6, 31)
        Me.Label214.Name = "Label214"
        Me.Label214.Size = New System.Drawing.Size(112, 13)
        Me.Label214.TabIndex = 0
        Me.Label214.Text = "Tax Assessed Value  :"
        '
        'UltraGroupBox18
        '
        Me.UltraGroupBox18.Controls.Add(Me.LinkLabel1)
        Me.UltraGroupBox18.Controls.Add(Me.Label206)
        Me.UltraGroupBox18.Controls.Add(Me.tbPreExistingImprovement)
        Me.UltraGroupBox18.Controls.Add(Me.Label200)
        Me.UltraGroupBox18.Controls.Add(Me.lbRepairReconstructionOST)
        Me.UltraGroupBox18.Controls.Add(Me.Label201)
        Me.UltraGroupBox18.Controls.Add(Me.Label210)
        Me.UltraGroupBox18.Controls.Add(Me.Label202)
        Me.UltraGroupBox18.Controls.Add(Me.Label207)
        Me.UltraGroupBox18.Controls.Add(Me.lbReplacementCostOST)
        Me.UltraGroupBox18.Controls.Add(Me.lbComputedCashValueOST)
        Me.UltraGroupBox18.Controls.Add(Me.lbDepreciationPercentOPT)
        Me.UltraGroupBox18.Controls.Add(Me.Label208)
        Me.UltraGroupBox18.Controls.Add(Me.lbComputedDamagesOST)
        Me.UltraGroupBox18.Location = New System.Drawing.Point(6, 380)
        Me.UltraGroupBox18.Name = "UltraGroupBox18"
        Me.UltraGroupBox18.Size = New System.Drawing.Size(700, 151)
        Me.UltraGroupBox18.TabIndex = 81
        Me.UltraGroupBox18.Text = "Damage Summary"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.ActiveLinkColor = System.Drawing.Color.Black
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.DisabledLinkColor = System.Drawing.Color.Black
        Me.LinkLabel1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabel1.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel1.Location = New System.Drawing.Point(18, 122)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(362, 13)
        Me.LinkLabel1.TabIndex = 0
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "* Per FEMA Publication 213, actual cash value may be used as market value"
        Me.LinkLabel1.VisitedLinkColor = System.Drawing.Color.Black
        '
        'Label206
        '
        Me.Label206.AutoSize = True
        Me.Label206.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label206.Location = New System.Drawing.Point(293, 25)
        Me.Label206.Name = "Label206"
        Me.Label206.Size = New System.Drawing.Size(151, 13)
        Me.Label206.TabIndex = 6
        Me.Label206.Text = "Computed Actual Cash Value :"
        '
        'tbPreExistingImprovement
        '
        Me.tbPreExistingImprovement.Location = New System.Drawing.Point(464, 54)
        Me.tbPreExistingImprovement.Name = "tbPreExistingImprovement"
        Me.tbPreExistingImprovement.Size = New System.Drawing.Size(84, 20)
        Me.tbPreExistingImprovement.TabIndex = 7
        '
        'Label200
        '
        Me.Label200.AutoSize = True
        Me.Label200.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label200.Location = New System.Drawing.Point(25, 30)
        Me.Label200.Name = "Label200"
        Me.Label200.Size = New System.Drawing.Size(100, 13)
        Me.Label200.TabIndex = 0
        Me.Label200.Text = "Replacement Cost :"
        '
        'lbRepairReconstructionOST
        '
        Me.lbRepairReconstructionOST.AutoSize = True
        Me.lbRepairReconstructionOST.Location = New System.Drawing.Point(492, 91)
        Me.lbRepairReconstructionOST.Name = "lbRepairReconstructionOST"
        Me.lbRepairReconstructionOST.Size = New System.Drawing.Size(64, 13)
        Me.lbRepairReconstructionOST.TabIndex = 13
        Me.lbRepairReconstructionOST.Text = "                   "
        '
        'Label201
        '
        Me.Label201.AutoSize = True
        Me.Label201.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label201.Location = New System.Drawing.Point(16, 64)
        Me.Label201.Name = "Label201"
        Me.Label201.Size = New System.Drawing.Size(109, 13)
        Me.Label201.TabIndex = 1
        Me.Label201.Text = "Computed Damages: "
        '
        'Label210
        '
        Me.Label210.AutoSize = True
        Me.Label210.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label210.Location = New System.Drawing.Point(311, 61)
        Me.Label210.Name = "Label210"
        Me.Label210.Size = New System.Drawing.Size(133, 13)
        Me.Label210.TabIndex = 11
        Me.Label210.Text = "and Repairs Pre-Disaster : "
        '
        'Label202
        '
        Me.Label202.AutoSize = True
        Me.Label202.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label202.Location = New System.Drawing.Point(41, 91)
        Me.Label202.Name = "Label202"
        Me.Label202.Size = New System.Drawing.Size(84, 13)
        Me.Label202.TabIndex = 2
        Me.Label202.Text = "Depreciation % :"
        '
        'Label207
        '
        Me.Label207.AutoSize = True
        Me.Label207.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label207.Location = New System.Drawing.Point(277, 48)
        Me.Label207.Name = "Label207"
        Me.Label207.Size = New System.Drawing.Size(167, 13)
        Me.Label207.TabIndex = 10
        Me.Label207.Text = "Percent of Existing Improvements "
        '
        'lbReplacementCostOST
        '
        Me.lbReplacementCostOST.AutoSize = True
        Me.lbReplacementCostOST.Location = New System.Drawing.Point(148, 30)
        Me.lbReplacementCostOST.Name = "lbReplacementCostOST"
        Me.lbReplacementCostOST.Size = New System.Drawing.Size(64, 13)
        Me.lbReplacementCostOST.TabIndex = 3
        Me.lbReplacementCostOST.Text = "                   "
        '
        'lbComputedCashValueOST
        '
        Me.lbComputedCashValueOST.AutoSize = True
        Me.lbComputedCashValueOST.Location = New System.Drawing.Point(494, 30)
        Me.lbComputedCashValueOST.Name = "lbComputedCashValueOST"
        Me.lbComputedCashValueOST.Size = New System.Drawing.Size(64, 13)
        Me.lbComputedCashValueOST.TabIndex = 9
        Me.lbComputedCashValueOST.Text = "                   "
        '
        'lbDepreciationPercentOPT
        '
        Me.lbDepreciationPercentOPT.AutoSize = True
        Me.lbDepreciationPercentOPT.Location = New System.Drawing.Point(148, 89)
        Me.lbDepreciationPercentOPT.Name = "lbDepreciationPercentOPT"
        Me.lbDepreciationPercentOPT.Size = New System.Drawing.Size(64, 13)
        Me.lbDepreciationPercentOPT.TabIndex = 4
        Me.lbDepreciationPercentOPT.Text = "                   "
        '
        'Label208
        '
        Me.Label208.AutoSize = True
        Me.Label208.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label208.Location = New System.Drawing.Point(303, 86)
        Me.Label208.Name = "Label208"
        Me.Label208.Size = New System.Drawing.Size(141, 13)
        Me.Label208.TabIndex = 8
        Me.Label208.Text = "Repair / Reconstruction % : "
        '
        'lbComputedDamagesOST
        '
        Me.lbComputedDamagesOST.AutoSize = True
        Me.lbComputedDamagesOST.Location = New System.Drawing.Point(148, 62)
        Me.lbComputedDamagesOST.Name = "lbComputedDamagesOST"
        Me.lbComputedDamagesOST.Size = New System.Drawing.Size(64, 13)
        Me.lbComputedDamagesOST.TabIndex = 5
        Me.lbComputedDamagesOST.Text = "                   "
        '
        'UltraGroupBox17
        '
        Me.UltraGroupBox17.Controls.Add(Me.lbDamageMessage)
        Me.UltraGroupBox17.Controls.Add(Me.TextBox1)
        Me.UltraGroupBox17.Controls.Add(Me.Label198)
        Me.UltraGroupBox17.Controls.Add(Me.lbPercentDamaged)
        Me.UltraGroupBox17.Controls.Add(Me.gbValue)
        Me.UltraGroupBox17.Controls.Add(Me.Label199)
        Me.UltraGroupBox17.Controls.Add(Me.gbRepairs)
        Me.UltraGroupBox17.Location = New System.Drawing.Point(6, 73)
        Me.UltraGroupBox17.Name = "UltraGroupBox17"
        Me.UltraGroupBox17.Size = New System.Drawing.Size(700, 301)
        Me.UltraGroupBox17.TabIndex = 80
        Me.UltraGroupBox17.Text = "Percent Damaged"
        '
        'lbDamageMessage
        '
        Me.lbDamageMessage.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDamageMessage.Location = New System.Drawing.Point(16, 259)
        Me.lbDamageMessage.Name = "lbDamageMessage"
        Me.lbDamageMessage.Size = New System.Drawing.Size(666, 36)
        Me.lbDamageMessage.TabIndex = 10
        Me.lbDamageMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.TextBox1.Location = New System.Drawing.Point(17, 28)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(677, 63)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.Text = resources.GetString("TextBox1.Text")
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label198
        '
        Me.Label198.AutoSize = True
        Me.Label198.Location = New System.Drawing.Point(259, 105)
        Me.Label198.Name = "Label198"
        Me.Label198.Size = New System.Drawing.Size(155, 13)
        Me.Label198.TabIndex = 0
        Me.Label198.Text = "Select one from each category "
        '
        'lbPercentDamaged
        '
        Me.lbPercentDamaged.AutoSize = True
        Me.lbPercentDamaged.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPercentDamaged.Location = New System.Drawing.Point(174, 234)
        Me.lbPercentDamaged.Name = "lbPercentDamaged"
        Me.lbPercentDamaged.Size = New System.Drawing.Size(23, 25)
        Me.lbPercentDamaged.TabIndex = 7
        Me.lbPercentDamaged.Text = "0"
        '
        'gbValue
        '
        Me.gbValue.Controls.Add(Me.rbProfessionalAppraisal)
        Me.gbValue.Controls.Add(Me.rbAdjTaxValue)
        Me.gbValue.Controls.Add(Me.rbComputedActualCashValue)
        Me.gbValue.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.gbValue.Location = New System.Drawing.Point(14, 130)
        Me.gbValue.Name = "gbValue"
        Me.gbValue.Size = New System.Drawing.Size(338, 100)
        Me.gbValue.TabIndex = 2
        Me.gbValue.TabStop = False
        Me.gbValue.Text = "Value of Building"
        '
        'rbProfessionalAppraisal
        '
        Me.rbProfessionalAppraisal.AutoSize = True
        Me.rbProfessionalAppraisal.Enabled = False
        Me.rbProfessionalAppraisal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbProfessionalAppraisal.Location = New System.Drawing.Point(7, 47)
        Me.rbProfessionalAppraisal.Name = "rbProfessionalAppraisal"
        Me.rbProfessionalAppraisal.Size = New System.Drawing.Size(164, 17)
        Me.rbProfessionalAppraisal.TabIndex = 2
        Me.rbProfessionalAppraisal.TabStop = True
        Me.rbProfessionalAppraisal.Text = "Professional Market Appraisal"
        Me.rbProfessionalAppraisal.UseVisualStyleBackColor = True
        '
        'rbAdjTaxValue
        '
        Me.rbAdjTaxValue.AutoSize = True
        Me.rbAdjTaxValue.Enabled = False
        Me.rbAdjTaxValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbAdjTaxValue.Location = New System.Drawing.Point(7, 70)
        Me.rbAdjTaxValue.Name = "rbAdjTaxValue"
        Me.rbAdjTaxValue.Size = New System.Drawing.Size(142, 17)
        Me.rbAdjTaxValue.TabIndex = 3
        Me.rbAdjTaxValue.TabStop = True
        Me.rbAdjTaxValue.Text = "Adj. Tax Assessed Value"
        Me.rbAdjTaxValue.UseVisualStyleBackColor = True
        '
        'rbComputedActualCashValue
        '
        Me.rbComputedActualCashValue.AutoSize = True
        Me.rbComputedActualCashValue.Checked = True
        Me.rbComputedActualCashValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbComputedActualCashValue.Location = New System.Drawing.Point(7, 24)
        Me.rbComputedActualCashValue.Name = "rbComputedActualCashValue"
        Me.rbComputedActualCashValue.Size = New System.Drawing.Size(163, 17)
        Me.rbComputedActualCashValue.TabIndex = 1
        Me.rbComputedActualCashValue.TabStop = True
        Me.rbComputedActualCashValue.Text = "Computed Actual Cash Value"
        Me.rbComputedActualCashValue.UseVisualStyleBackColor = True
        '
        'Label199
        '
        Me.Label199.AutoSize = True
        Me.Label199.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label199.Location = New System.Drawing.Point(14, 237)
        Me.Label199.Name = "Label199"
        Me.Label199.Size = New System.Drawing.Size(154, 21)
        Me.Label199.TabIndex = 4
        Me.Label199.Text = "Percent Damaged :"
        '
        'gbRepairs
        '
        Me.gbRepairs.Controls.Add(Me.rbCommunitysEstimate)
        Me.gbRepairs.Controls.Add(Me.rbContractorsEstimate)
        Me.gbRepairs.Controls.Add(Me.rbComputedDamages)
        Me.gbRepairs.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.gbRepairs.Location = New System.Drawing.Point(358, 130)
        Me.gbRepairs.Name = "gbRepairs"
        Me.gbRepairs.Size = New System.Drawing.Size(336, 100)
        Me.gbRepairs.TabIndex = 3
        Me.gbRepairs.TabStop = False
        Me.gbRepairs.Text = "Cost of Repairs / Improvements"
        '
        'rbCommunitysEstimate
        '
        Me.rbCommunitysEstimate.AutoSize = True
        Me.rbCommunitysEstimate.Enabled = False
        Me.rbCommunitysEstimate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbCommunitysEstimate.Location = New System.Drawing.Point(6, 70)
        Me.rbCommunitysEstimate.Name = "rbCommunitysEstimate"
        Me.rbCommunitysEstimate.Size = New System.Drawing.Size(126, 17)
        Me.rbCommunitysEstimate.TabIndex = 6
        Me.rbCommunitysEstimate.TabStop = True
        Me.rbCommunitysEstimate.Text = "Community's Estimate"
        Me.rbCommunitysEstimate.UseVisualStyleBackColor = True
        '
        'rbContractorsEstimate
        '
        Me.rbContractorsEstimate.AutoSize = True
        Me.rbContractorsEstimate.Enabled = False
        Me.rbContractorsEstimate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbContractorsEstimate.Location = New System.Drawing.Point(6, 47)
        Me.rbContractorsEstimate.Name = "rbContractorsEstimate"
        Me.rbContractorsEstimate.Size = New System.Drawing.Size(124, 17)
        Me.rbContractorsEstimate.TabIndex = 5
        Me.rbContractorsEstimate.Text = "Contractor's Estimate"
        Me.rbContractorsEstimate.UseVisualStyleBackColor = True
        '
        'rbComputedDamages
        '
        Me.rbComputedDamages.AutoSize = True
        Me.rbComputedDamages.Checked = True
        Me.rbComputedDamages.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbComputedDamages.Location = New System.Drawing.Point(6, 24)
        Me.rbComputedDamages.Name = "rbComputedDamages"
        Me.rbComputedDamages.Size = New System.Drawing.Size(121, 17)
        Me.rbComputedDamages.TabIndex = 4
        Me.rbComputedDamages.TabStop = True
        Me.rbComputedDamages.Text = "Computed Damages"
        Me.rbComputedDamages.UseVisualStyleBackColor = True
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Font = New System.Drawing.Font("Segoe UI", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.Location = New System.Drawing.Point(7, 796)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(332, 13)
        Me.Label88.TabIndex = 0
        Me.Label88.Text = "*Be sure to SAVE assessment record before generating a report"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Transparent
        Me.Panel6.Controls.Add(Me.UltraLabel6)
        Me.Panel6.Controls.Add(Me.Label87)
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(706, 64)
        Me.Panel6.TabIndex = 0
        '
        'UltraLabel6
        '
        Me.UltraLabel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel6.Location = New System.Drawing.Point(6, 3)
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.Size = New System.Drawing.Size(194, 27)
        Me.UltraLabel6.TabIndex = 81
        Me.UltraLabel6.Text = "Output Summary"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(7, 33)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(488, 13)
        Me.Label87.TabIndex = 2
        Me.Label87.Text = "Depending on your display resolution, you may need to scroll down to access all d" & _
            "ata fields on this tab."
        '
        'tabPhoto
        '
        Me.tabPhoto.Controls.Add(Me.Panel3)
        Me.tabPhoto.Location = New System.Drawing.Point(4, 22)
        Me.tabPhoto.Name = "tabPhoto"
        Me.tabPhoto.Size = New System.Drawing.Size(709, 911)
        Me.tabPhoto.TabIndex = 5
        Me.tabPhoto.Text = "Files & Photos"
        Me.tabPhoto.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.AutoScroll = True
        Me.Panel3.AutoSize = True
        Me.Panel3.Controls.Add(Me.UcPhotoManager1)
        Me.Panel3.Location = New System.Drawing.Point(4, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(702, 962)
        Me.Panel3.TabIndex = 0
        '
        'UcPhotoManager1
        '
        Me.UcPhotoManager1.Location = New System.Drawing.Point(3, -4)
        Me.UcPhotoManager1.Name = "UcPhotoManager1"
        Me.UcPhotoManager1.Size = New System.Drawing.Size(687, 959)
        Me.UcPhotoManager1.TabIndex = 1
        '
        'pbHelpStories
        '
        Me.pbHelpStories.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbHelpStories.Image = CType(resources.GetObject("pbHelpStories.Image"), System.Drawing.Image)
        Me.pbHelpStories.Location = New System.Drawing.Point(99, 276)
        Me.pbHelpStories.Name = "pbHelpStories"
        Me.pbHelpStories.Size = New System.Drawing.Size(17, 20)
        Me.pbHelpStories.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbHelpStories.TabIndex = 102
        Me.pbHelpStories.TabStop = False
        '
        'frmNewResidential
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(926, 961)
        Me.Controls.Add(Me.tabControlMain)
        Me.Controls.Add(Me.pnlSummary)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmNewResidential"
        Me.ShowInTaskbar = False
        Me.Text = "Residential Assessment"
        Me.pnlSummary.ResumeLayout(False)
        Me.tabControlMain.ResumeLayout(False)
        Me.tabAddress.ResumeLayout(False)
        CType(Me.UltraGroupBox16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox16.ResumeLayout(False)
        Me.UltraGroupBox16.PerformLayout()
        Me.gbCF3.ResumeLayout(False)
        Me.gbCF3.PerformLayout()
        Me.gbCF2.ResumeLayout(False)
        Me.gbCF2.PerformLayout()
        Me.gbCF1.ResumeLayout(False)
        Me.gbCF1.PerformLayout()
        CType(Me.UltraGroupBox15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox15.ResumeLayout(False)
        Me.UltraGroupBox15.PerformLayout()
        CType(Me.UltraGroupBox14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox14.ResumeLayout(False)
        Me.UltraGroupBox14.PerformLayout()
        CType(Me.cbSame, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox13.ResumeLayout(False)
        Me.UltraGroupBox13.PerformLayout()
        CType(Me.UltraGroupBox12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox12.ResumeLayout(False)
        Me.UltraGroupBox12.PerformLayout()
        Me.UltraPanel1.ClientArea.ResumeLayout(False)
        Me.UltraPanel1.ClientArea.PerformLayout()
        Me.UltraPanel1.ResumeLayout(False)
        Me.tabDamage.ResumeLayout(False)
        CType(Me.UltraGroupBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox6.ResumeLayout(False)
        Me.UltraGroupBox6.PerformLayout()
        CType(Me.cbDateOfInspection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox5.ResumeLayout(False)
        Me.UltraGroupBox5.PerformLayout()
        CType(Me.cbDateOfFirmPanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox4.ResumeLayout(False)
        Me.UltraGroupBox4.PerformLayout()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox3.ResumeLayout(False)
        Me.UltraGroupBox3.PerformLayout()
        CType(Me.cbDateOfDamage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        Me.UltraGroupBox2.PerformLayout()
        CType(Me.pbHelpQuality, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        CType(Me.pbHelpHVAC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbHelpExteriorFinish, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbHelpRoof, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbHelpSuperstructure, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbHelpFoundation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.tabCost.ResumeLayout(False)
        Me.tabCost.PerformLayout()
        CType(Me.UltraGroupBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox10.ResumeLayout(False)
        Me.UltraGroupBox10.PerformLayout()
        CType(Me.pbHelpDepreciation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbHelpCACV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbPublicationDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox9.ResumeLayout(False)
        Me.UltraGroupBox9.PerformLayout()
        CType(Me.pbAdditionalHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbLumpSumRefine1Value, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbAddRefine3UnitCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbLumpSumRefine2Value, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbAddRefine2UnitCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbAddRefine1UnitCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox8.ResumeLayout(False)
        Me.UltraGroupBox8.PerformLayout()
        CType(Me.tbRefinement7UnitCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbAdjustmentHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbRefinement6UnitCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbRefinement5UnitCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbRefinement4UnitCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbRefinement3UnitCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbRefinement2UnitCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbRefinement1UnitCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox7.ResumeLayout(False)
        Me.UltraGroupBox7.PerformLayout()
        CType(Me.pbCostPerSFHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbGeoAdjHelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.tabBreakdown.ResumeLayout(False)
        CType(Me.UltraGroupBox11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox11.ResumeLayout(False)
        Me.UltraGroupBox11.PerformLayout()
        CType(Me.pbElement1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.pbPercentageHelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabOutput.ResumeLayout(False)
        Me.tabOutput.PerformLayout()
        CType(Me.UltraGroupBox19, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox19.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        CType(Me.pbHelpTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox18.ResumeLayout(False)
        Me.UltraGroupBox18.PerformLayout()
        CType(Me.UltraGroupBox17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox17.ResumeLayout(False)
        Me.UltraGroupBox17.PerformLayout()
        Me.gbValue.ResumeLayout(False)
        Me.gbValue.PerformLayout()
        Me.gbRepairs.ResumeLayout(False)
        Me.gbRepairs.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.tabPhoto.ResumeLayout(False)
        Me.tabPhoto.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        CType(Me.pbHelpStories, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
