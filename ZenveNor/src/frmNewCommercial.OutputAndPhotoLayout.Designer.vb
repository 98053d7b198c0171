Partial Class frmNewCommercial
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewCommercial))
        Me.GroupBox10.Controls.Add(Me.Label202)
        Me.GroupBox10.Controls.Add(Me.Label210)
        Me.GroupBox10.Controls.Add(Me.lbReplacementCostOST)
        Me.GroupBox10.Controls.Add(Me.Label207)
        Me.GroupBox10.Controls.Add(Me.lbDepreciationPercentOPT)
        Me.GroupBox10.Controls.Add(Me.lbComputedCashValueOST)
        Me.GroupBox10.Controls.Add(Me.lbComputedDamagesOST)
        Me.GroupBox10.Controls.Add(Me.Label208)
        Me.GroupBox10.Controls.Add(Me.Label206)
        Me.GroupBox10.Location = New System.Drawing.Point(4, 379)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(699, 155)
        Me.GroupBox10.TabIndex = 2
        Me.GroupBox10.Text = "Damage Summary"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabel1.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel1.Location = New System.Drawing.Point(18, 125)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(362, 13)
        Me.LinkLabel1.TabIndex = 0
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "* Per FEMA Publication 213, actual cash value may be used as market value"
        Me.LinkLabel1.VisitedLinkColor = System.Drawing.Color.Black
        '
        'Label200
        '
        Me.Label200.AutoSize = True
        Me.Label200.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label200.Location = New System.Drawing.Point(22, 32)
        Me.Label200.Name = "Label200"
        Me.Label200.Size = New System.Drawing.Size(100, 13)
        Me.Label200.TabIndex = 0
        Me.Label200.Text = "Replacement Cost :"
        '
        'tbPreExistingImprovement
        '
        Me.tbPreExistingImprovement.Location = New System.Drawing.Point(476, 60)
        Me.tbPreExistingImprovement.Name = "tbPreExistingImprovement"
        Me.tbPreExistingImprovement.Size = New System.Drawing.Size(84, 20)
        Me.tbPreExistingImprovement.TabIndex = 1
        '
        'Label201
        '
        Me.Label201.AutoSize = True
        Me.Label201.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label201.Location = New System.Drawing.Point(22, 66)
        Me.Label201.Name = "Label201"
        Me.Label201.Size = New System.Drawing.Size(109, 13)
        Me.Label201.TabIndex = 1
        Me.Label201.Text = "Computed Damages: "
        '
        'lbRepairReconstructionOST
        '
        Me.lbRepairReconstructionOST.AutoSize = True
        Me.lbRepairReconstructionOST.Location = New System.Drawing.Point(473, 93)
        Me.lbRepairReconstructionOST.Name = "lbRepairReconstructionOST"
        Me.lbRepairReconstructionOST.Size = New System.Drawing.Size(64, 13)
        Me.lbRepairReconstructionOST.TabIndex = 13
        Me.lbRepairReconstructionOST.Text = "                   "
        '
        'Label202
        '
        Me.Label202.AutoSize = True
        Me.Label202.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label202.Location = New System.Drawing.Point(22, 93)
        Me.Label202.Name = "Label202"
        Me.Label202.Size = New System.Drawing.Size(84, 13)
        Me.Label202.TabIndex = 2
        Me.Label202.Text = "Depreciation % :"
        '
        'Label210
        '
        Me.Label210.AutoSize = True
        Me.Label210.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label210.Location = New System.Drawing.Point(303, 68)
        Me.Label210.Name = "Label210"
        Me.Label210.Size = New System.Drawing.Size(133, 13)
        Me.Label210.TabIndex = 11
        Me.Label210.Text = "and Repairs Pre-Disaster : "
        '
        'lbReplacementCostOST
        '
        Me.lbReplacementCostOST.AutoSize = True
        Me.lbReplacementCostOST.Location = New System.Drawing.Point(129, 32)
        Me.lbReplacementCostOST.Name = "lbReplacementCostOST"
        Me.lbReplacementCostOST.Size = New System.Drawing.Size(64, 13)
        Me.lbReplacementCostOST.TabIndex = 3
        Me.lbReplacementCostOST.Text = "                   "
        '
        'Label207
        '
        Me.Label207.AutoSize = True
        Me.Label207.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label207.Location = New System.Drawing.Point(261, 55)
        Me.Label207.Name = "Label207"
        Me.Label207.Size = New System.Drawing.Size(167, 13)
        Me.Label207.TabIndex = 10
        Me.Label207.Text = "Percent of Existing Improvements "
        '
        'lbDepreciationPercentOPT
        '
        Me.lbDepreciationPercentOPT.AutoSize = True
        Me.lbDepreciationPercentOPT.Location = New System.Drawing.Point(129, 91)
        Me.lbDepreciationPercentOPT.Name = "lbDepreciationPercentOPT"
        Me.lbDepreciationPercentOPT.Size = New System.Drawing.Size(64, 13)
        Me.lbDepreciationPercentOPT.TabIndex = 4
        Me.lbDepreciationPercentOPT.Text = "                   "
        '
        'lbComputedCashValueOST
        '
        Me.lbComputedCashValueOST.AutoSize = True
        Me.lbComputedCashValueOST.Location = New System.Drawing.Point(475, 32)
        Me.lbComputedCashValueOST.Name = "lbComputedCashValueOST"
        Me.lbComputedCashValueOST.Size = New System.Drawing.Size(64, 13)
        Me.lbComputedCashValueOST.TabIndex = 9
        Me.lbComputedCashValueOST.Text = "                   "
        '
        'lbComputedDamagesOST
        '
        Me.lbComputedDamagesOST.AutoSize = True
        Me.lbComputedDamagesOST.Location = New System.Drawing.Point(129, 64)
        Me.lbComputedDamagesOST.Name = "lbComputedDamagesOST"
        Me.lbComputedDamagesOST.Size = New System.Drawing.Size(64, 13)
        Me.lbComputedDamagesOST.TabIndex = 5
        Me.lbComputedDamagesOST.Text = "                   "
        '
        'Label208
        '
        Me.Label208.AutoSize = True
        Me.Label208.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label208.Location = New System.Drawing.Point(295, 93)
        Me.Label208.Name = "Label208"
        Me.Label208.Size = New System.Drawing.Size(141, 13)
        Me.Label208.TabIndex = 8
        Me.Label208.Text = "Repair / Reconstruction % : "
        '
        'Label206
        '
        Me.Label206.AutoSize = True
        Me.Label206.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label206.Location = New System.Drawing.Point(282, 32)
        Me.Label206.Name = "Label206"
        Me.Label206.Size = New System.Drawing.Size(151, 13)
        Me.Label206.TabIndex = 6
        Me.Label206.Text = "Computed Actual Cash Value :"
        '
        'UltraGroupBox16
        '
        Me.UltraGroupBox16.Controls.Add(Me.lbDamageMessage)
        Me.UltraGroupBox16.Controls.Add(Me.TextBox1)
        Me.UltraGroupBox16.Controls.Add(Me.Label198)
        Me.UltraGroupBox16.Controls.Add(Me.lbPercentDamaged)
        Me.UltraGroupBox16.Controls.Add(Me.gbValue)
        Me.UltraGroupBox16.Controls.Add(Me.Label199)
        Me.UltraGroupBox16.Controls.Add(Me.gbRepairs)
        Me.UltraGroupBox16.Location = New System.Drawing.Point(3, 72)
        Me.UltraGroupBox16.Name = "UltraGroupBox16"
        Me.UltraGroupBox16.Size = New System.Drawing.Size(703, 301)
        Me.UltraGroupBox16.TabIndex = 1
        Me.UltraGroupBox16.Text = "Percent Damaged"
        '
        'lbDamageMessage
        '
        Me.lbDamageMessage.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lbDamageMessage.Location = New System.Drawing.Point(13, 260)
        Me.lbDamageMessage.Name = "lbDamageMessage"
        Me.lbDamageMessage.Size = New System.Drawing.Size(684, 36)
        Me.lbDamageMessage.TabIndex = 0
        Me.lbDamageMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(12, 19)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(685, 65)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.Text = resources.GetString("TextBox1.Text")
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label198
        '
        Me.Label198.AutoSize = True
        Me.Label198.Location = New System.Drawing.Point(288, 100)
        Me.Label198.Name = "Label198"
        Me.Label198.Size = New System.Drawing.Size(155, 13)
        Me.Label198.TabIndex = 0
        Me.Label198.Text = "Select one from each category "
        '
        'lbPercentDamaged
        '
        Me.lbPercentDamaged.AutoSize = True
        Me.lbPercentDamaged.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPercentDamaged.Location = New System.Drawing.Point(166, 231)
        Me.lbPercentDamaged.Name = "lbPercentDamaged"
        Me.lbPercentDamaged.Size = New System.Drawing.Size(23, 25)
        Me.lbPercentDamaged.TabIndex = 0
        Me.lbPercentDamaged.Text = "0"
        '
        'gbValue
        '
        Me.gbValue.Controls.Add(Me.rbProfessionalAppraisal)
        Me.gbValue.Controls.Add(Me.rbAdjTaxValue)
        Me.gbValue.Controls.Add(Me.rbComputedActualCashValue)
        Me.gbValue.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.gbValue.Location = New System.Drawing.Point(13, 128)
        Me.gbValue.Name = "gbValue"
        Me.gbValue.Size = New System.Drawing.Size(353, 100)
        Me.gbValue.TabIndex = 2
        Me.gbValue.TabStop = False
        Me.gbValue.Text = "Value of Building"
        '
        'rbProfessionalAppraisal
        '
        Me.rbProfessionalAppraisal.AutoSize = True
        Me.rbProfessionalAppraisal.Enabled = False
        Me.rbProfessionalAppraisal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbProfessionalAppraisal.Location = New System.Drawing.Point(7, 70)
        Me.rbProfessionalAppraisal.Name = "rbProfessionalAppraisal"
        Me.rbProfessionalAppraisal.Size = New System.Drawing.Size(164, 17)
        Me.rbProfessionalAppraisal.TabIndex = 3
        Me.rbProfessionalAppraisal.TabStop = True
        Me.rbProfessionalAppraisal.Text = "Professional Market Appraisal"
        Me.rbProfessionalAppraisal.UseVisualStyleBackColor = True
        '
        'rbAdjTaxValue
        '
        Me.rbAdjTaxValue.AutoSize = True
        Me.rbAdjTaxValue.Enabled = False
        Me.rbAdjTaxValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbAdjTaxValue.Location = New System.Drawing.Point(7, 47)
        Me.rbAdjTaxValue.Name = "rbAdjTaxValue"
        Me.rbAdjTaxValue.Size = New System.Drawing.Size(142, 17)
        Me.rbAdjTaxValue.TabIndex = 2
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
        Me.Label199.Location = New System.Drawing.Point(12, 233)
        Me.Label199.Name = "Label199"
        Me.Label199.Size = New System.Drawing.Size(154, 21)
        Me.Label199.TabIndex = 0
        Me.Label199.Text = "Percent Damaged :"
        '
        'gbRepairs
        '
        Me.gbRepairs.Controls.Add(Me.rbCommunitysEstimate)
        Me.gbRepairs.Controls.Add(Me.rbContractorsEstimate)
        Me.gbRepairs.Controls.Add(Me.rbComputedDamages)
        Me.gbRepairs.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.gbRepairs.Location = New System.Drawing.Point(372, 128)
        Me.gbRepairs.Name = "gbRepairs"
        Me.gbRepairs.Size = New System.Drawing.Size(325, 100)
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
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.Controls.Add(Me.UltraLabel6)
        Me.Panel5.Controls.Add(Me.Label87)
        Me.Panel5.Location = New System.Drawing.Point(3, 3)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(706, 64)
        Me.Panel5.TabIndex = 0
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
        Me.Label87.Text = "Depending on your display resolution, you may need to scroll down to access all da" &
    "ta fields on this tab."
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Font = New System.Drawing.Font("Segoe UI", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.Location = New System.Drawing.Point(7, 818)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(332, 13)
        Me.Label88.TabIndex = 0
        Me.Label88.Text = "*Be sure to SAVE assessment record before generating a report"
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
        Me.Panel3.Controls.Add(Me.UcPhotoManager2)
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(703, 962)
        Me.Panel3.TabIndex = 1
        '
        'UcPhotoManager2
        '
        Me.UcPhotoManager2.Location = New System.Drawing.Point(4, 3)
        Me.UcPhotoManager2.Name = "UcPhotoManager2"
        Me.UcPhotoManager2.Size = New System.Drawing.Size(699, 905)
        Me.UcPhotoManager2.TabIndex = 1
        '
        'pnlSummary
        '
        Me.pnlSummary.Controls.Add(Me.UcSummaryView2)
        Me.pnlSummary.Location = New System.Drawing.Point(721, 23)
        Me.pnlSummary.Name = "pnlSummary"
        Me.pnlSummary.Size = New System.Drawing.Size(200, 915)
        Me.pnlSummary.TabIndex = 3
        Me.pnlSummary.Visible = False
        '
        'UcSummaryView2
        '
        Me.UcSummaryView2.BackColor = System.Drawing.SystemColors.Control
        Me.UcSummaryView2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UcSummaryView2.Location = New System.Drawing.Point(0, 4)
        Me.UcSummaryView2.Name = "UcSummaryView2"
        Me.UcSummaryView2.Size = New System.Drawing.Size(198, 907)
        Me.UcSummaryView2.TabIndex = 0
        '
        'frmNewCommercial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(926, 961)
        Me.Controls.Add(Me.pnlSummary)
        Me.Controls.Add(Me.tabControlMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmNewCommercial"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Non-Residential"
        Me.tabControlMain.ResumeLayout(False)
        Me.tabAddress.ResumeLayout(False)
        CType(Me.UltraGroupBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox6.ResumeLayout(False)
        Me.UltraGroupBox6.PerformLayout()
        Me.gbCF3.ResumeLayout(False)
        Me.gbCF3.PerformLayout()
        Me.gbCF2.ResumeLayout(False)
        Me.gbCF2.PerformLayout()
        Me.gbCF1.ResumeLayout(False)
        Me.gbCF1.PerformLayout()
        CType(Me.UltraGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox4.ResumeLayout(False)
        Me.UltraGroupBox4.PerformLayout()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox3.ResumeLayout(False)
        Me.UltraGroupBox3.PerformLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        Me.UltraGroupBox2.PerformLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        Me.UltraPanel1.ClientArea.ResumeLayout(False)
        Me.UltraPanel1.ResumeLayout(False)
        Me.tabDamage.ResumeLayout(False)
        CType(Me.UltraGroupBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox10.ResumeLayout(False)
        Me.UltraGroupBox10.PerformLayout()
        CType(Me.cbDateOfFirmPanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox9.ResumeLayout(False)
        Me.UltraGroupBox9.PerformLayout()
        CType(Me.UltraGroupBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox8.ResumeLayout(False)
        Me.UltraGroupBox8.PerformLayout()
        CType(Me.cbDateOfDamage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox7.ResumeLayout(False)
        Me.UltraGroupBox7.PerformLayout()
        CType(Me.pbHelpQuality, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbHelpConveyance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbHelpSprinkler, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbHelpUse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbHelpStories, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox5.ResumeLayout(False)
        Me.UltraGroupBox5.PerformLayout()
        CType(Me.cbDateOfInspection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.tabCost.ResumeLayout(False)
        Me.tabCost.PerformLayout()
        CType(Me.GroupBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.pbHelpDepreciation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbHelpCACV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbPublicationDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbLumpSumRefine1Value, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbAddRefine3UnitCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbLumpSumRefine2Value, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbAddRefine2UnitCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbAddRefine1UnitCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.tbRefinement6UnitCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbRefinement5UnitCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbRefinement4UnitCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbRefinement3UnitCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbRefinement2UnitCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbAdjustment1Help, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbRefinement1UnitCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox11.ResumeLayout(False)
        Me.UltraGroupBox11.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.tabBreakdown.ResumeLayout(False)
        CType(Me.GroupBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.pbElement1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabOutput.ResumeLayout(False)
        Me.tabOutput.PerformLayout()
        CType(Me.GroupBox11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        CType(Me.pbHelpTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.UltraGroupBox16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox16.ResumeLayout(False)
        Me.UltraGroupBox16.PerformLayout()
        Me.gbValue.ResumeLayout(False)
        Me.gbValue.PerformLayout()
        Me.gbRepairs.ResumeLayout(False)
        Me.gbRepairs.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.tabPhoto.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.pnlSummary.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
