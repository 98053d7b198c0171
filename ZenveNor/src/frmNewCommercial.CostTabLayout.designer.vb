Partial Class frmNewCommercial
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewCommercial))
        Me.tbInspectorName.Location = New System.Drawing.Point(120, 25)
        Me.tbInspectorName.Name = "tbInspectorName"
        Me.tbInspectorName.Size = New System.Drawing.Size(170, 20)
        Me.tbInspectorName.TabIndex = 16
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(16, 66)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(98, 13)
        Me.Label45.TabIndex = 32
        Me.Label45.Text = "Inspector's Phone: "
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.UltraLabel3)
        Me.Panel2.Controls.Add(Me.Label42)
        Me.Panel2.Location = New System.Drawing.Point(2, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(704, 57)
        Me.Panel2.TabIndex = 0
        '
        'UltraLabel3
        '
        Me.UltraLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel3.Location = New System.Drawing.Point(12, 6)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(514, 28)
        Me.UltraLabel3.TabIndex = 4
        Me.UltraLabel3.Text = "Structure, Damage, and NFIP Information"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(9, 34)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(488, 13)
        Me.Label42.TabIndex = 2
        Me.Label42.Text = "Depending on your display resolution, you may need to scroll down to access all d" & _
            "ata fields on this tab."
        '
        'tabCost
        '
        Me.tabCost.Controls.Add(Me.GroupBox5)
        Me.tabCost.Controls.Add(Me.GroupBox3)
        Me.tabCost.Controls.Add(Me.GroupBox2)
        Me.tabCost.Controls.Add(Me.UltraGroupBox11)
        Me.tabCost.Controls.Add(Me.Panel4)
        Me.tabCost.Controls.Add(Me.Label4)
        Me.tabCost.Location = New System.Drawing.Point(4, 22)
        Me.tabCost.Name = "tabCost"
        Me.tabCost.Size = New System.Drawing.Size(709, 911)
        Me.tabCost.TabIndex = 2
        Me.tabCost.Text = "Cost"
        Me.tabCost.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cbDepreciationRating)
        Me.GroupBox5.Controls.Add(Me.pbHelpDepreciation)
        Me.GroupBox5.Controls.Add(Me.lbExplanation)
        Me.GroupBox5.Controls.Add(Me.pbHelpCACV)
        Me.GroupBox5.Controls.Add(Me.tbReferenceDocument)
        Me.GroupBox5.Controls.Add(Me.cbPublicationDate)
        Me.GroupBox5.Controls.Add(Me.tbDepreciationPercent)
        Me.GroupBox5.Controls.Add(Me.cbDepreciation)
        Me.GroupBox5.Controls.Add(Me.rtbExplanation)
        Me.GroupBox5.Controls.Add(Me.Label112)
        Me.GroupBox5.Controls.Add(Me.lbReplacementCostSqFt)
        Me.GroupBox5.Controls.Add(Me.Label113)
        Me.GroupBox5.Controls.Add(Me.lbTotalReplacementCostBaseCost)
        Me.GroupBox5.Controls.Add(Me.Label114)
        Me.GroupBox5.Controls.Add(Me.lbComputedCashValue)
        Me.GroupBox5.Controls.Add(Me.Label122)
        Me.GroupBox5.Controls.Add(Me.lbTotalRefinementCost)
        Me.GroupBox5.Controls.Add(Me.Label123)
        Me.GroupBox5.Controls.Add(Me.Label130)
        Me.GroupBox5.Controls.Add(Me.lblDepreciationDesc)
        Me.GroupBox5.Controls.Add(Me.Label129)
        Me.GroupBox5.Location = New System.Drawing.Point(7, 603)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(699, 283)
        Me.GroupBox5.TabIndex = 14
        Me.GroupBox5.Text = "Computed Actual Cash Value"
        '
        'cbDepreciationRating
        '
        Me.cbDepreciationRating.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDepreciationRating.FormattingEnabled = True
        Me.cbDepreciationRating.Items.AddRange(New Object() {"Select One...", "1-Very Poor Condition", "2- Requires Extensive Repairs", "3- Requires Some Repairs", "4- Average Condition", "5- Above Average Condition", "6- Excellent Condition", "Other"})
        Me.cbDepreciationRating.Location = New System.Drawing.Point(449, 159)
        Me.cbDepreciationRating.Name = "cbDepreciationRating"
        Me.cbDepreciationRating.Size = New System.Drawing.Size(196, 21)
        Me.cbDepreciationRating.TabIndex = 82
        '
        'pbHelpDepreciation
        '
        Me.pbHelpDepreciation.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbHelpDepreciation.Image = CType(resources.GetObject("pbHelpDepreciation.Image"), System.Drawing.Image)
        Me.pbHelpDepreciation.Location = New System.Drawing.Point(628, 187)
        Me.pbHelpDepreciation.Name = "pbHelpDepreciation"
        Me.pbHelpDepreciation.Size = New System.Drawing.Size(17, 20)
        Me.pbHelpDepreciation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbHelpDepreciation.TabIndex = 81
        Me.pbHelpDepreciation.TabStop = False
        '
        'lbExplanation
        '
        Me.lbExplanation.AutoSize = True
        Me.lbExplanation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbExplanation.Location = New System.Drawing.Point(17, 28)
        Me.lbExplanation.Name = "lbExplanation"
        Me.lbExplanation.Size = New System.Drawing.Size(125, 13)
        Me.lbExplanation.TabIndex = 30
        Me.lbExplanation.Text = "Depreciation Explanation"
        Me.lbExplanation.Visible = False
        '
        'pbHelpCACV
        '
        Me.pbHelpCACV.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbHelpCACV.Image = CType(resources.GetObject("pbHelpCACV.Image"), System.Drawing.Image)
        Me.pbHelpCACV.Location = New System.Drawing.Point(628, 213)
        Me.pbHelpCACV.Name = "pbHelpCACV"
        Me.pbHelpCACV.Size = New System.Drawing.Size(17, 20)
        Me.pbHelpCACV.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbHelpCACV.TabIndex = 80
        Me.pbHelpCACV.TabStop = False
        '
        'tbReferenceDocument
        '
        Me.tbReferenceDocument.Location = New System.Drawing.Point(449, 106)
        Me.tbReferenceDocument.Name = "tbReferenceDocument"
        Me.tbReferenceDocument.Size = New System.Drawing.Size(196, 20)
        Me.tbReferenceDocument.TabIndex = 55
        '
        'cbPublicationDate
        '
        Me.cbPublicationDate.DateTime = New Date(1753, 1, 1, 0, 0, 0, 0)
        Me.cbPublicationDate.Location = New System.Drawing.Point(449, 131)
        Me.cbPublicationDate.MaskInput = "{LOC}mm/dd/yyyy"
        Me.cbPublicationDate.Name = "cbPublicationDate"
        Me.cbPublicationDate.Size = New System.Drawing.Size(196, 21)
        Me.cbPublicationDate.TabIndex = 56
        Me.cbPublicationDate.Value = Nothing
        '
        'tbDepreciationPercent
        '
        Me.tbDepreciationPercent.Location = New System.Drawing.Point(449, 187)
        Me.tbDepreciationPercent.Name = "tbDepreciationPercent"
        Me.tbDepreciationPercent.ReadOnly = True
        Me.tbDepreciationPercent.Size = New System.Drawing.Size(175, 20)
        Me.tbDepreciationPercent.TabIndex = 58
        Me.tbDepreciationPercent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbDepreciation
        '
        Me.cbDepreciation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDepreciation.FormattingEnabled = True
        Me.cbDepreciation.Items.AddRange(New Object() {"Select One...", "Enter Year of Construction First", "Other"})
        Me.cbDepreciation.Location = New System.Drawing.Point(73, 233)
        Me.cbDepreciation.Name = "cbDepreciation"
        Me.cbDepreciation.Size = New System.Drawing.Size(196, 21)
        Me.cbDepreciation.TabIndex = 57
        '
        'rtbExplanation
        '
        Me.rtbExplanation.Location = New System.Drawing.Point(16, 44)
        Me.rtbExplanation.Name = "rtbExplanation"
        Me.rtbExplanation.Size = New System.Drawing.Size(253, 183)
        Me.rtbExplanation.TabIndex = 59
        Me.rtbExplanation.Text = ""
        Me.rtbExplanation.Visible = False
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label112.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label112.Location = New System.Drawing.Point(412, 28)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(97, 13)
        Me.Label112.TabIndex = 15
        Me.Label112.Text = "Total Adjustments :"
        Me.Label112.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbReplacementCostSqFt
        '
        Me.lbReplacementCostSqFt.AutoSize = True
        Me.lbReplacementCostSqFt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbReplacementCostSqFt.Location = New System.Drawing.Point(559, 80)
        Me.lbReplacementCostSqFt.Name = "lbReplacementCostSqFt"
        Me.lbReplacementCostSqFt.Size = New System.Drawing.Size(13, 13)
        Me.lbReplacementCostSqFt.TabIndex = 27
        Me.lbReplacementCostSqFt.Text = "0"
        Me.lbReplacementCostSqFt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label113.Location = New System.Drawing.Point(384, 54)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(127, 13)
        Me.Label113.TabIndex = 16
        Me.Label113.Text = "Total Replacement Cost :"
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbTotalReplacementCostBaseCost
        '
        Me.lbTotalReplacementCostBaseCost.AutoSize = True
        Me.lbTotalReplacementCostBaseCost.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbTotalReplacementCostBaseCost.Location = New System.Drawing.Point(559, 54)
        Me.lbTotalReplacementCostBaseCost.Name = "lbTotalReplacementCostBaseCost"
        Me.lbTotalReplacementCostBaseCost.Size = New System.Drawing.Size(13, 13)
        Me.lbTotalReplacementCostBaseCost.TabIndex = 26
        Me.lbTotalReplacementCostBaseCost.Text = "0"
        Me.lbTotalReplacementCostBaseCost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label114.Location = New System.Drawing.Point(332, 80)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(179, 13)
        Me.Label114.TabIndex = 17
        Me.Label114.Text = "Replacement Cost per Square Foot :"
        Me.Label114.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbComputedCashValue
        '
        Me.lbComputedCashValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbComputedCashValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbComputedCashValue.Location = New System.Drawing.Point(449, 213)
        Me.lbComputedCashValue.Name = "lbComputedCashValue"
        Me.lbComputedCashValue.Size = New System.Drawing.Size(178, 24)
        Me.lbComputedCashValue.TabIndex = 24
        Me.lbComputedCashValue.Text = "0"
        Me.lbComputedCashValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label122.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label122.Location = New System.Drawing.Point(336, 109)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(107, 13)
        Me.Label122.TabIndex = 18
        Me.Label122.Text = "Cost Data Reference"
        '
        'lbTotalRefinementCost
        '
        Me.lbTotalRefinementCost.AutoSize = True
        Me.lbTotalRefinementCost.Location = New System.Drawing.Point(559, 28)
        Me.lbTotalRefinementCost.Name = "lbTotalRefinementCost"
        Me.lbTotalRefinementCost.Size = New System.Drawing.Size(13, 13)
        Me.lbTotalRefinementCost.TabIndex = 23
        Me.lbTotalRefinementCost.Text = "0"
        Me.lbTotalRefinementCost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label123.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label123.Location = New System.Drawing.Point(363, 135)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(80, 13)
        Me.Label123.TabIndex = 19
        Me.Label123.Text = "Cost Data Date"
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label130.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label130.Location = New System.Drawing.Point(298, 220)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(145, 13)
        Me.Label130.TabIndex = 22
        Me.Label130.Text = "Computed Actual Cash Value"
        '
        'lblDepreciationDesc
        '
        Me.lblDepreciationDesc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDepreciationDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDepreciationDesc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDepreciationDesc.Location = New System.Drawing.Point(308, 161)
        Me.lblDepreciationDesc.Name = "lblDepreciationDesc"
        Me.lblDepreciationDesc.Size = New System.Drawing.Size(135, 13)
        Me.lblDepreciationDesc.TabIndex = 20
        Me.lblDepreciationDesc.Text = "Depreciation Rating"
        Me.lblDepreciationDesc.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label129.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label129.Location = New System.Drawing.Point(318, 187)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(125, 13)
        Me.Label129.TabIndex = 21
        Me.Label129.Text = "Depreciation Percentage"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.PictureBox3)
        Me.GroupBox3.Controls.Add(Me.Label111)
        Me.GroupBox3.Controls.Add(Me.tbLumpSumRefine1Value)
        Me.GroupBox3.Controls.Add(Me.Label115)
        Me.GroupBox3.Controls.Add(Me.tbAddRefine3UnitCost)
        Me.GroupBox3.Controls.Add(Me.tbAddRefine1Qty)
        Me.GroupBox3.Controls.Add(Me.tbLumpSumRefine2Value)
        Me.GroupBox3.Controls.Add(Me.tbAddRefine2Qty)
        Me.GroupBox3.Controls.Add(Me.tbAddRefine2UnitCost)
        Me.GroupBox3.Controls.Add(Me.tbAddRefine3Qty)
        Me.GroupBox3.Controls.Add(Me.tbLumpSumRefine1Name)
        Me.GroupBox3.Controls.Add(Me.Label116)
        Me.GroupBox3.Controls.Add(Me.lbLumpSumRefine1ItemCost)
        Me.GroupBox3.Controls.Add(Me.Label117)
        Me.GroupBox3.Controls.Add(Me.tbAddRefine1UnitCost)
        Me.GroupBox3.Controls.Add(Me.lbAddRefine1ItemCost)
        Me.GroupBox3.Controls.Add(Me.tbAddRefine3Name)
        Me.GroupBox3.Controls.Add(Me.lbAddRefine2ItemCost)
        Me.GroupBox3.Controls.Add(Me.tbAddRefine2Name)
        Me.GroupBox3.Controls.Add(Me.lbLumpSumRefine2ItemCost)
        Me.GroupBox3.Controls.Add(Me.tbLumpSumRefine2Name)
        Me.GroupBox3.Controls.Add(Me.lbAddRefine3ItemCost)
        Me.GroupBox3.Controls.Add(Me.tbAddRefine1Name)
        Me.GroupBox3.Location = New System.Drawing.Point(7, 397)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(699, 199)
        Me.GroupBox3.TabIndex = 13
        Me.GroupBox3.Text = "Additional Adjustments"
        '
        'PictureBox3
        '
        Me.PictureBox3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(95, 23)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(17, 20)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox3.TabIndex = 95
        Me.PictureBox3.TabStop = False
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label111.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label111.Location = New System.Drawing.Point(22, 28)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(64, 13)
        Me.Label111.TabIndex = 1
        Me.Label111.Text = "Adjustments"
        '
        'tbLumpSumRefine1Value
        '
        Me.tbLumpSumRefine1Value.Location = New System.Drawing.Point(397, 132)
        Me.tbLumpSumRefine1Value.Name = "tbLumpSumRefine1Value"
        Me.tbLumpSumRefine1Value.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.tbLumpSumRefine1Value.Size = New System.Drawing.Size(83, 21)
        Me.tbLumpSumRefine1Value.TabIndex = 52
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label115.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label115.Location = New System.Drawing.Point(236, 28)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(46, 13)
        Me.Label115.TabIndex = 8
        Me.Label115.Text = "Quantity"
        '
        'tbAddRefine3UnitCost
        '
        Me.tbAddRefine3UnitCost.Location = New System.Drawing.Point(397, 106)
        Me.tbAddRefine3UnitCost.Name = "tbAddRefine3UnitCost"
        Me.tbAddRefine3UnitCost.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.tbAddRefine3UnitCost.Size = New System.Drawing.Size(83, 21)
        Me.tbAddRefine3UnitCost.TabIndex = 50
        '
        'tbAddRefine1Qty
        '
        Me.tbAddRefine1Qty.Location = New System.Drawing.Point(239, 51)
        Me.tbAddRefine1Qty.Name = "tbAddRefine1Qty"
        Me.tbAddRefine1Qty.Size = New System.Drawing.Size(84, 20)
        Me.tbAddRefine1Qty.TabIndex = 43
        '
        'tbLumpSumRefine2Value
        '
        Me.tbLumpSumRefine2Value.Location = New System.Drawing.Point(397, 158)
        Me.tbLumpSumRefine2Value.Name = "tbLumpSumRefine2Value"
        Me.tbLumpSumRefine2Value.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.tbLumpSumRefine2Value.Size = New System.Drawing.Size(83, 21)
        Me.tbLumpSumRefine2Value.TabIndex = 54
        '
        'tbAddRefine2Qty
        '
        Me.tbAddRefine2Qty.Location = New System.Drawing.Point(239, 80)
        Me.tbAddRefine2Qty.Name = "tbAddRefine2Qty"
        Me.tbAddRefine2Qty.Size = New System.Drawing.Size(84, 20)
        Me.tbAddRefine2Qty.TabIndex = 46
        '
        'tbAddRefine2UnitCost
        '
        Me.tbAddRefine2UnitCost.Location = New System.Drawing.Point(397, 79)
        Me.tbAddRefine2UnitCost.Name = "tbAddRefine2UnitCost"
        Me.tbAddRefine2UnitCost.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.tbAddRefine2UnitCost.Size = New System.Drawing.Size(83, 21)
        Me.tbAddRefine2UnitCost.TabIndex = 47
        '
        'tbAddRefine3Qty
        '
        Me.tbAddRefine3Qty.Location = New System.Drawing.Point(239, 107)
        Me.tbAddRefine3Qty.Name = "tbAddRefine3Qty"
        Me.tbAddRefine3Qty.Size = New System.Drawing.Size(84, 20)
        Me.tbAddRefine3Qty.TabIndex = 49
        '
        'tbLumpSumRefine1Name
        '
        Me.tbLumpSumRefine1Name.Location = New System.Drawing.Point(20, 133)
        Me.tbLumpSumRefine1Name.Name = "tbLumpSumRefine1Name"
        Me.tbLumpSumRefine1Name.Size = New System.Drawing.Size(173, 20)
        Me.tbLumpSumRefine1Name.TabIndex = 51
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label116.Location = New System.Drawing.Point(392, 28)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(50, 13)
        Me.Label116.TabIndex = 19
        Me.Label116.Text = "Unit Cost"
        '
        'lbLumpSumRefine1ItemCost
        '
        Me.lbLumpSumRefine1ItemCost.AutoSize = True
        Me.lbLumpSumRefine1ItemCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbLumpSumRefine1ItemCost.Location = New System.Drawing.Point(497, 138)
        Me.lbLumpSumRefine1ItemCost.Name = "lbLumpSumRefine1ItemCost"
        Me.lbLumpSumRefine1ItemCost.Size = New System.Drawing.Size(28, 13)
        Me.lbLumpSumRefine1ItemCost.TabIndex = 47
        Me.lbLumpSumRefine1ItemCost.Text = "0     "
        Me.lbLumpSumRefine1ItemCost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label117.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label117.Location = New System.Drawing.Point(494, 28)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(51, 13)
        Me.Label117.TabIndex = 39
        Me.Label117.Text = "Item Cost"
        '
        'tbAddRefine1UnitCost
        '
        Me.tbAddRefine1UnitCost.Location = New System.Drawing.Point(397, 50)
        Me.tbAddRefine1UnitCost.Name = "tbAddRefine1UnitCost"
        Me.tbAddRefine1UnitCost.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.tbAddRefine1UnitCost.Size = New System.Drawing.Size(83, 21)
        Me.tbAddRefine1UnitCost.TabIndex = 44
        '
        'lbAddRefine1ItemCost
        '
        Me.lbAddRefine1ItemCost.AutoSize = True
        Me.lbAddRefine1ItemCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbAddRefine1ItemCost.Location = New System.Drawing.Point(497, 54)
        Me.lbAddRefine1ItemCost.Name = "lbAddRefine1ItemCost"
        Me.lbAddRefine1ItemCost.Size = New System.Drawing.Size(31, 13)
        Me.lbAddRefine1ItemCost.TabIndex = 46
        Me.lbAddRefine1ItemCost.Text = "0      "
        Me.lbAddRefine1ItemCost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbAddRefine3Name
        '
        Me.tbAddRefine3Name.Location = New System.Drawing.Point(19, 107)
        Me.tbAddRefine3Name.Name = "tbAddRefine3Name"
        Me.tbAddRefine3Name.Size = New System.Drawing.Size(173, 20)
        Me.tbAddRefine3Name.TabIndex = 48
        '
        'lbAddRefine2ItemCost
        '
        Me.lbAddRefine2ItemCost.AutoSize = True
        Me.lbAddRefine2ItemCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbAddRefine2ItemCost.Location = New System.Drawing.Point(497, 83)
        Me.lbAddRefine2ItemCost.Name = "lbAddRefine2ItemCost"
        Me.lbAddRefine2ItemCost.Size = New System.Drawing.Size(31, 13)
        Me.lbAddRefine2ItemCost.TabIndex = 47
        Me.lbAddRefine2ItemCost.Text = "0      "
        Me.lbAddRefine2ItemCost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbAddRefine2Name
        '
        Me.tbAddRefine2Name.Location = New System.Drawing.Point(20, 80)
        Me.tbAddRefine2Name.Name = "tbAddRefine2Name"
        Me.tbAddRefine2Name.Size = New System.Drawing.Size(173, 20)
        Me.tbAddRefine2Name.TabIndex = 45
        '
        'lbLumpSumRefine2ItemCost
        '
        Me.lbLumpSumRefine2ItemCost.AutoSize = True
        Me.lbLumpSumRefine2ItemCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbLumpSumRefine2ItemCost.Location = New System.Drawing.Point(497, 162)
        Me.lbLumpSumRefine2ItemCost.Name = "lbLumpSumRefine2ItemCost"
        Me.lbLumpSumRefine2ItemCost.Size = New System.Drawing.Size(19, 13)
        Me.lbLumpSumRefine2ItemCost.TabIndex = 48
        Me.lbLumpSumRefine2ItemCost.Text = "0  "
        Me.lbLumpSumRefine2ItemCost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbLumpSumRefine2Name
        '
        Me.tbLumpSumRefine2Name.Location = New System.Drawing.Point(20, 159)
        Me.tbLumpSumRefine2Name.Name = "tbLumpSumRefine2Name"
        Me.tbLumpSumRefine2Name.Size = New System.Drawing.Size(173, 20)
        Me.tbLumpSumRefine2Name.TabIndex = 53
        '
        'lbAddRefine3ItemCost
        '
        Me.lbAddRefine3ItemCost.AutoSize = True
        Me.lbAddRefine3ItemCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbAddRefine3ItemCost.Location = New System.Drawing.Point(497, 110)
        Me.lbAddRefine3ItemCost.Name = "lbAddRefine3ItemCost"
        Me.lbAddRefine3ItemCost.Size = New System.Drawing.Size(13, 13)
        Me.lbAddRefine3ItemCost.TabIndex = 48
        Me.lbAddRefine3ItemCost.Text = "0"
        Me.lbAddRefine3ItemCost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbAddRefine1Name
        '
        Me.tbAddRefine1Name.Location = New System.Drawing.Point(19, 49)
        Me.tbAddRefine1Name.Name = "tbAddRefine1Name"
        Me.tbAddRefine1Name.Size = New System.Drawing.Size(173, 20)
        Me.tbAddRefine1Name.TabIndex = 42
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.tbRefinement6UnitCost)
        Me.GroupBox2.Controls.Add(Me.Label76)
        Me.GroupBox2.Controls.Add(Me.tbRefinement5UnitCost)
        Me.GroupBox2.Controls.Add(Me.Label77)
        Me.GroupBox2.Controls.Add(Me.tbRefinement4UnitCost)
        Me.GroupBox2.Controls.Add(Me.Label78)
        Me.GroupBox2.Controls.Add(Me.tbRefinement3UnitCost)
        Me.GroupBox2.Controls.Add(Me.Label79)
        Me.GroupBox2.Controls.Add(Me.tbRefinement2UnitCost)
        Me.GroupBox2.Controls.Add(Me.lbRefinement1Name)
        Me.GroupBox2.Controls.Add(Me.pbAdjustment1Help)
        Me.GroupBox2.Controls.Add(Me.lbRefinement2Name)
        Me.GroupBox2.Controls.Add(Me.tbRefinement1UnitCost)
        Me.GroupBox2.Controls.Add(Me.lbRefinement3Name)
        Me.GroupBox2.Controls.Add(Me.lbRefinement6ItemCost)
        Me.GroupBox2.Controls.Add(Me.lbRefinement4Name)
        Me.GroupBox2.Controls.Add(Me.lbRefinement5ItemCost)
        Me.GroupBox2.Controls.Add(Me.lbRefinement5Name)
        Me.GroupBox2.Controls.Add(Me.lbRefinement4ItemCost)
        Me.GroupBox2.Controls.Add(Me.lbRefinement6Name)
        Me.GroupBox2.Controls.Add(Me.lbRefinement3ItemCost)
        Me.GroupBox2.Controls.Add(Me.Label90)
        Me.GroupBox2.Controls.Add(Me.lbRefinement2ItemCost)
        Me.GroupBox2.Controls.Add(Me.tbRefinement1Qty)
        Me.GroupBox2.Controls.Add(Me.lbRefinement1ItemCost)
        Me.GroupBox2.Controls.Add(Me.tbRefinement2Qty)
        Me.GroupBox2.Controls.Add(Me.lbRefinement6Units)
        Me.GroupBox2.Controls.Add(Me.tbRefinement3Qty)
        Me.GroupBox2.Controls.Add(Me.lbRefinement5Units)
        Me.GroupBox2.Controls.Add(Me.tbRefinement4Qty)
        Me.GroupBox2.Controls.Add(Me.lbRefinement4Units)
        Me.GroupBox2.Controls.Add(Me.tbRefinement5Qty)
        Me.GroupBox2.Controls.Add(Me.lbRefinement3Units)
        Me.GroupBox2.Controls.Add(Me.tbRefinement6Qty)
        Me.GroupBox2.Controls.Add(Me.lbRefinement2Units)
        Me.GroupBox2.Controls.Add(Me.lbRefinement1Units)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 182)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(699, 209)
        Me.GroupBox2.TabIndex = 12
        Me.GroupBox2.Text = "Cost Adjustments"
        '
        'tbRefinement6UnitCost
        '
        Me.tbRefinement6UnitCost.Location = New System.Drawing.Point(398, 177)
        Me.tbRefinement6UnitCost.Name = "tbRefinement6UnitCost"
        Me.tbRefinement6UnitCost.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.tbRefinement6UnitCost.Size = New System.Drawing.Size(83, 21)
        Me.tbRefinement6UnitCost.TabIndex = 41
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label76.Location = New System.Drawing.Point(74, 28)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(64, 13)
        Me.Label76.TabIndex = 0
        Me.Label76.Text = "Adjustments"
        '
        'tbRefinement5UnitCost
        '
        Me.tbRefinement5UnitCost.Location = New System.Drawing.Point(398, 150)
        Me.tbRefinement5UnitCost.Name = "tbRefinement5UnitCost"
        Me.tbRefinement5UnitCost.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.tbRefinement5UnitCost.Size = New System.Drawing.Size(83, 21)
        Me.tbRefinement5UnitCost.TabIndex = 39
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label77.Location = New System.Drawing.Point(223, 28)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(46, 13)
        Me.Label77.TabIndex = 1
        Me.Label77.Text = "Quantity"
        '
        'tbRefinement4UnitCost
        '
        Me.tbRefinement4UnitCost.Location = New System.Drawing.Point(398, 125)
        Me.tbRefinement4UnitCost.Name = "tbRefinement4UnitCost"
        Me.tbRefinement4UnitCost.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.tbRefinement4UnitCost.Size = New System.Drawing.Size(83, 21)
        Me.tbRefinement4UnitCost.TabIndex = 37
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label78.Location = New System.Drawing.Point(393, 28)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(50, 13)
        Me.Label78.TabIndex = 2
        Me.Label78.Text = "Unit Cost"
        '
        'tbRefinement3UnitCost
        '
        Me.tbRefinement3UnitCost.Location = New System.Drawing.Point(398, 98)
        Me.tbRefinement3UnitCost.Name = "tbRefinement3UnitCost"
        Me.tbRefinement3UnitCost.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.tbRefinement3UnitCost.Size = New System.Drawing.Size(83, 21)
        Me.tbRefinement3UnitCost.TabIndex = 35
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label79.Location = New System.Drawing.Point(496, 28)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(51, 13)
        Me.Label79.TabIndex = 3
        Me.Label79.Text = "Item Cost"
        '
        'tbRefinement2UnitCost
        '
        Me.tbRefinement2UnitCost.Location = New System.Drawing.Point(398, 72)
        Me.tbRefinement2UnitCost.Name = "tbRefinement2UnitCost"
        Me.tbRefinement2UnitCost.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.tbRefinement2UnitCost.Size = New System.Drawing.Size(83, 21)
        Me.tbRefinement2UnitCost.TabIndex = 33
        '
        'lbRefinement1Name
        '
        Me.lbRefinement1Name.AutoSize = True
        Me.lbRefinement1Name.Location = New System.Drawing.Point(21, 50)
        Me.lbRefinement1Name.Name = "lbRefinement1Name"
        Me.lbRefinement1Name.Size = New System.Drawing.Size(130, 13)
        Me.lbRefinement1Name.TabIndex = 4
        Me.lbRefinement1Name.Text = "                                         "
        '
        'pbAdjustment1Help
        '
        Me.pbAdjustment1Help.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbAdjustment1Help.Image = CType(resources.GetObject("pbAdjustment1Help.Image"), System.Drawing.Image)
        Me.pbAdjustment1Help.Location = New System.Drawing.Point(144, 21)
        Me.pbAdjustment1Help.Name = "pbAdjustment1Help"
        Me.pbAdjustment1Help.Size = New System.Drawing.Size(17, 20)
        Me.pbAdjustment1Help.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbAdjustment1Help.TabIndex = 84
        Me.pbAdjustment1Help.TabStop = False
        '
        'lbRefinement2Name
        '
        Me.lbRefinement2Name.AutoSize = True
        Me.lbRefinement2Name.Location = New System.Drawing.Point(21, 76)
        Me.lbRefinement2Name.Name = "lbRefinement2Name"
        Me.lbRefinement2Name.Size = New System.Drawing.Size(130, 13)
        Me.lbRefinement2Name.TabIndex = 5
        Me.lbRefinement2Name.Text = "                                         "
        '
        'tbRefinement1UnitCost
        '
        Me.tbRefinement1UnitCost.Location = New System.Drawing.Point(398, 44)
        Me.tbRefinement1UnitCost.Name = "tbRefinement1UnitCost"
        Me.tbRefinement1UnitCost.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.tbRefinement1UnitCost.Size = New System.Drawing.Size(83, 21)
        Me.tbRefinement1UnitCost.SpinWrap = True
        Me.tbRefinement1UnitCost.TabIndex = 31
        '
        'lbRefinement3Name
        '
        Me.lbRefinement3Name.AutoSize = True
        Me.lbRefinement3Name.Location = New System.Drawing.Point(21, 102)
        Me.lbRefinement3Name.Name = "lbRefinement3Name"
        Me.lbRefinement3Name.Size = New System.Drawing.Size(130, 13)
        Me.lbRefinement3Name.TabIndex = 6
        Me.lbRefinement3Name.Text = "                                         "
        '
        'lbRefinement6ItemCost
        '
        Me.lbRefinement6ItemCost.AutoSize = True
        Me.lbRefinement6ItemCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRefinement6ItemCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbRefinement6ItemCost.Location = New System.Drawing.Point(499, 180)
        Me.lbRefinement6ItemCost.Name = "lbRefinement6ItemCost"
        Me.lbRefinement6ItemCost.Size = New System.Drawing.Size(14, 13)
        Me.lbRefinement6ItemCost.TabIndex = 50
        Me.lbRefinement6ItemCost.Text = "0"
        Me.lbRefinement6ItemCost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbRefinement4Name
        '
        Me.lbRefinement4Name.AutoSize = True
        Me.lbRefinement4Name.Location = New System.Drawing.Point(22, 128)
        Me.lbRefinement4Name.Name = "lbRefinement4Name"
        Me.lbRefinement4Name.Size = New System.Drawing.Size(130, 13)
        Me.lbRefinement4Name.TabIndex = 7
        Me.lbRefinement4Name.Text = "                                         "
        '
        'lbRefinement5ItemCost
        '
        Me.lbRefinement5ItemCost.AutoSize = True
        Me.lbRefinement5ItemCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRefinement5ItemCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbRefinement5ItemCost.Location = New System.Drawing.Point(499, 154)
        Me.lbRefinement5ItemCost.Name = "lbRefinement5ItemCost"
        Me.lbRefinement5ItemCost.Size = New System.Drawing.Size(14, 13)
        Me.lbRefinement5ItemCost.TabIndex = 49
        Me.lbRefinement5ItemCost.Text = "0"
        Me.lbRefinement5ItemCost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbRefinement5Name
        '
        Me.lbRefinement5Name.AutoSize = True
        Me.lbRefinement5Name.Location = New System.Drawing.Point(21, 154)
        Me.lbRefinement5Name.Name = "lbRefinement5Name"
        Me.lbRefinement5Name.Size = New System.Drawing.Size(130, 13)
        Me.lbRefinement5Name.TabIndex = 8
        Me.lbRefinement5Name.Text = "                                         "
        '
        'lbRefinement4ItemCost
        '
        Me.lbRefinement4ItemCost.AutoSize = True
        Me.lbRefinement4ItemCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRefinement4ItemCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbRefinement4ItemCost.Location = New System.Drawing.Point(499, 128)
        Me.lbRefinement4ItemCost.Name = "lbRefinement4ItemCost"
        Me.lbRefinement4ItemCost.Size = New System.Drawing.Size(14, 13)
        Me.lbRefinement4ItemCost.TabIndex = 48
        Me.lbRefinement4ItemCost.Text = "0"
        Me.lbRefinement4ItemCost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbRefinement6Name
        '
        Me.lbRefinement6Name.AutoSize = True
        Me.lbRefinement6Name.Location = New System.Drawing.Point(21, 180)
        Me.lbRefinement6Name.Name = "lbRefinement6Name"
        Me.lbRefinement6Name.Size = New System.Drawing.Size(130, 13)
        Me.lbRefinement6Name.TabIndex = 9
        Me.lbRefinement6Name.Text = "                                         "
        '
        'lbRefinement3ItemCost
        '
        Me.lbRefinement3ItemCost.AutoSize = True
        Me.lbRefinement3ItemCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRefinement3ItemCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbRefinement3ItemCost.Location = New System.Drawing.Point(499, 102)
        Me.lbRefinement3ItemCost.Name = "lbRefinement3ItemCost"
        Me.lbRefinement3ItemCost.Size = New System.Drawing.Size(14, 13)
        Me.lbRefinement3ItemCost.TabIndex = 47
        Me.lbRefinement3ItemCost.Text = "0"
        Me.lbRefinement3ItemCost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label90.Location = New System.Drawing.Point(325, 28)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(31, 13)
        Me.Label90.TabIndex = 14
        Me.Label90.Text = "Units"
        '
        'lbRefinement2ItemCost
        '
        Me.lbRefinement2ItemCost.AutoSize = True
        Me.lbRefinement2ItemCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRefinement2ItemCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbRefinement2ItemCost.Location = New System.Drawing.Point(499, 76)
        Me.lbRefinement2ItemCost.Name = "lbRefinement2ItemCost"
        Me.lbRefinement2ItemCost.Size = New System.Drawing.Size(14, 13)
        Me.lbRefinement2ItemCost.TabIndex = 46
        Me.lbRefinement2ItemCost.Text = "0"
        Me.lbRefinement2ItemCost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbRefinement1Qty
        '
        Me.tbRefinement1Qty.Location = New System.Drawing.Point(227, 47)
        Me.tbRefinement1Qty.Name = "tbRefinement1Qty"
        Me.tbRefinement1Qty.Size = New System.Drawing.Size(84, 20)
        Me.tbRefinement1Qty.TabIndex = 30
        '
        'lbRefinement1ItemCost
        '
        Me.lbRefinement1ItemCost.AutoSize = True
        Me.lbRefinement1ItemCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRefinement1ItemCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbRefinement1ItemCost.Location = New System.Drawing.Point(499, 50)
        Me.lbRefinement1ItemCost.Name = "lbRefinement1ItemCost"
        Me.lbRefinement1ItemCost.Size = New System.Drawing.Size(14, 13)
        Me.lbRefinement1ItemCost.TabIndex = 45
        Me.lbRefinement1ItemCost.Text = "0"
        Me.lbRefinement1ItemCost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbRefinement2Qty
        '
        Me.tbRefinement2Qty.Location = New System.Drawing.Point(227, 71)
        Me.tbRefinement2Qty.Name = "tbRefinement2Qty"
        Me.tbRefinement2Qty.Size = New System.Drawing.Size(84, 20)
        Me.tbRefinement2Qty.TabIndex = 32
        '
        'lbRefinement6Units
        '
        Me.lbRefinement6Units.AutoSize = True
        Me.lbRefinement6Units.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbRefinement6Units.Location = New System.Drawing.Point(328, 180)
        Me.lbRefinement6Units.Name = "lbRefinement6Units"
        Me.lbRefinement6Units.Size = New System.Drawing.Size(28, 13)
        Me.lbRefinement6Units.TabIndex = 30
        Me.lbRefinement6Units.Text = "       "
        '
        'tbRefinement3Qty
        '
        Me.tbRefinement3Qty.Location = New System.Drawing.Point(227, 97)
        Me.tbRefinement3Qty.Name = "tbRefinement3Qty"
        Me.tbRefinement3Qty.Size = New System.Drawing.Size(84, 20)
        Me.tbRefinement3Qty.TabIndex = 34
        '
        'lbRefinement5Units
        '
        Me.lbRefinement5Units.AutoSize = True
        Me.lbRefinement5Units.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbRefinement5Units.Location = New System.Drawing.Point(328, 154)
        Me.lbRefinement5Units.Name = "lbRefinement5Units"
        Me.lbRefinement5Units.Size = New System.Drawing.Size(28, 13)
        Me.lbRefinement5Units.TabIndex = 29
        Me.lbRefinement5Units.Text = "       "
        '
        'tbRefinement4Qty
        '
        Me.tbRefinement4Qty.Location = New System.Drawing.Point(227, 123)
        Me.tbRefinement4Qty.Name = "tbRefinement4Qty"
        Me.tbRefinement4Qty.Size = New System.Drawing.Size(84, 20)
        Me.tbRefinement4Qty.TabIndex = 36
        '
        'lbRefinement4Units
        '
        Me.lbRefinement4Units.AutoSize = True
        Me.lbRefinement4Units.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbRefinement4Units.Location = New System.Drawing.Point(328, 128)
        Me.lbRefinement4Units.Name = "lbRefinement4Units"
        Me.lbRefinement4Units.Size = New System.Drawing.Size(28, 13)
        Me.lbRefinement4Units.TabIndex = 28
        Me.lbRefinement4Units.Text = "       "
        '
        'tbRefinement5Qty
        '
        Me.tbRefinement5Qty.Location = New System.Drawing.Point(227, 149)
        Me.tbRefinement5Qty.Name = "tbRefinement5Qty"
        Me.tbRefinement5Qty.Size = New System.Drawing.Size(84, 20)
        Me.tbRefinement5Qty.TabIndex = 38
        '
        'lbRefinement3Units
        '
        Me.lbRefinement3Units.AutoSize = True
        Me.lbRefinement3Units.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbRefinement3Units.Location = New System.Drawing.Point(328, 102)
        Me.lbRefinement3Units.Name = "lbRefinement3Units"
        Me.lbRefinement3Units.Size = New System.Drawing.Size(28, 13)
        Me.lbRefinement3Units.TabIndex = 27
        Me.lbRefinement3Units.Text = "       "
        '
        'tbRefinement6Qty
        '
        Me.tbRefinement6Qty.Location = New System.Drawing.Point(227, 175)
        Me.tbRefinement6Qty.Name = "tbRefinement6Qty"
        Me.tbRefinement6Qty.Size = New System.Drawing.Size(84, 20)
        Me.tbRefinement6Qty.TabIndex = 40
        '
        'lbRefinement2Units
        '
        Me.lbRefinement2Units.AutoSize = True
        Me.lbRefinement2Units.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbRefinement2Units.Location = New System.Drawing.Point(328, 76)
        Me.lbRefinement2Units.Name = "lbRefinement2Units"
    End Sub

End Class
