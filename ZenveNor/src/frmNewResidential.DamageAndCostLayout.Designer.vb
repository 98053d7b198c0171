Partial Class frmNewResidential
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewResidential))
        Me.UltraGroupBox1.Location = New System.Drawing.Point(6, 70)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(387, 318)
        Me.UltraGroupBox1.TabIndex = 35
        Me.UltraGroupBox1.Text = "Structure Attributes"
        '
        'pbHelpHVAC
        '
        Me.pbHelpHVAC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbHelpHVAC.Image = CType(resources.GetObject("pbHelpHVAC.Image"), System.Drawing.Image)
        Me.pbHelpHVAC.Location = New System.Drawing.Point(100, 234)
        Me.pbHelpHVAC.Name = "pbHelpHVAC"
        Me.pbHelpHVAC.Size = New System.Drawing.Size(17, 20)
        Me.pbHelpHVAC.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbHelpHVAC.TabIndex = 101
        Me.pbHelpHVAC.TabStop = False
        '
        'pbHelpExteriorFinish
        '
        Me.pbHelpExteriorFinish.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbHelpExteriorFinish.Image = CType(resources.GetObject("pbHelpExteriorFinish.Image"), System.Drawing.Image)
        Me.pbHelpExteriorFinish.Location = New System.Drawing.Point(100, 192)
        Me.pbHelpExteriorFinish.Name = "pbHelpExteriorFinish"
        Me.pbHelpExteriorFinish.Size = New System.Drawing.Size(17, 20)
        Me.pbHelpExteriorFinish.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbHelpExteriorFinish.TabIndex = 100
        Me.pbHelpExteriorFinish.TabStop = False
        '
        'pbHelpRoof
        '
        Me.pbHelpRoof.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbHelpRoof.Image = CType(resources.GetObject("pbHelpRoof.Image"), System.Drawing.Image)
        Me.pbHelpRoof.Location = New System.Drawing.Point(100, 152)
        Me.pbHelpRoof.Name = "pbHelpRoof"
        Me.pbHelpRoof.Size = New System.Drawing.Size(17, 20)
        Me.pbHelpRoof.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbHelpRoof.TabIndex = 99
        Me.pbHelpRoof.TabStop = False
        '
        'pbHelpSuperstructure
        '
        Me.pbHelpSuperstructure.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbHelpSuperstructure.Image = CType(resources.GetObject("pbHelpSuperstructure.Image"), System.Drawing.Image)
        Me.pbHelpSuperstructure.Location = New System.Drawing.Point(100, 112)
        Me.pbHelpSuperstructure.Name = "pbHelpSuperstructure"
        Me.pbHelpSuperstructure.Size = New System.Drawing.Size(17, 20)
        Me.pbHelpSuperstructure.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbHelpSuperstructure.TabIndex = 98
        Me.pbHelpSuperstructure.TabStop = False
        '
        'pbHelpFoundation
        '
        Me.pbHelpFoundation.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbHelpFoundation.Image = CType(resources.GetObject("pbHelpFoundation.Image"), System.Drawing.Image)
        Me.pbHelpFoundation.Location = New System.Drawing.Point(99, 71)
        Me.pbHelpFoundation.Name = "pbHelpFoundation"
        Me.pbHelpFoundation.Size = New System.Drawing.Size(17, 20)
        Me.pbHelpFoundation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbHelpFoundation.TabIndex = 97
        Me.pbHelpFoundation.TabStop = False
        '
        'cbStory
        '
        Me.cbStory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbStory.Enabled = False
        Me.cbStory.FormattingEnabled = True
        Me.cbStory.Location = New System.Drawing.Point(128, 275)
        Me.cbStory.Name = "cbStory"
        Me.cbStory.Size = New System.Drawing.Size(198, 21)
        Me.cbStory.TabIndex = 7
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.Location = New System.Drawing.Point(62, 280)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(34, 13)
        Me.Label72.TabIndex = 96
        Me.Label72.Text = "Story:"
        '
        'cbExteriorFinish
        '
        Me.cbExteriorFinish.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbExteriorFinish.Enabled = False
        Me.cbExteriorFinish.FormattingEnabled = True
        Me.cbExteriorFinish.Location = New System.Drawing.Point(128, 192)
        Me.cbExteriorFinish.Name = "cbExteriorFinish"
        Me.cbExteriorFinish.Size = New System.Drawing.Size(236, 21)
        Me.cbExteriorFinish.TabIndex = 5
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.Location = New System.Drawing.Point(21, 195)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(75, 13)
        Me.Label68.TabIndex = 95
        Me.Label68.Text = "Exterior Finish:"
        '
        'cbHVAC
        '
        Me.cbHVAC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbHVAC.Enabled = False
        Me.cbHVAC.FormattingEnabled = True
        Me.cbHVAC.Location = New System.Drawing.Point(128, 234)
        Me.cbHVAC.Name = "cbHVAC"
        Me.cbHVAC.Size = New System.Drawing.Size(198, 21)
        Me.cbHVAC.TabIndex = 6
        '
        'Label139
        '
        Me.Label139.AutoSize = True
        Me.Label139.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label139.Location = New System.Drawing.Point(20, 239)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(76, 13)
        Me.Label139.TabIndex = 94
        Me.Label139.Text = "HVAC System:"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(8, 33)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(88, 13)
        Me.Label49.TabIndex = 90
        Me.Label49.Text = "Residence Type:"
        '
        'cbSuperStructure
        '
        Me.cbSuperStructure.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSuperStructure.Enabled = False
        Me.cbSuperStructure.FormattingEnabled = True
        Me.cbSuperStructure.Location = New System.Drawing.Point(128, 111)
        Me.cbSuperStructure.Name = "cbSuperStructure"
        Me.cbSuperStructure.Size = New System.Drawing.Size(236, 21)
        Me.cbSuperStructure.TabIndex = 3
        '
        'cbResidenceType
        '
        Me.cbResidenceType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbResidenceType.FormattingEnabled = True
        Me.cbResidenceType.Location = New System.Drawing.Point(128, 30)
        Me.cbResidenceType.Name = "cbResidenceType"
        Me.cbResidenceType.Size = New System.Drawing.Size(236, 21)
        Me.cbResidenceType.TabIndex = 1
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.Location = New System.Drawing.Point(17, 116)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(79, 13)
        Me.Label82.TabIndex = 93
        Me.Label82.Text = "Superstructure:"
        '
        'cbRoofing
        '
        Me.cbRoofing.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbRoofing.Enabled = False
        Me.cbRoofing.FormattingEnabled = True
        Me.cbRoofing.Location = New System.Drawing.Point(128, 151)
        Me.cbRoofing.Name = "cbRoofing"
        Me.cbRoofing.Size = New System.Drawing.Size(236, 21)
        Me.cbRoofing.TabIndex = 4
        '
        'cbFoundation
        '
        Me.cbFoundation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFoundation.Enabled = False
        Me.cbFoundation.FormattingEnabled = True
        Me.cbFoundation.Location = New System.Drawing.Point(128, 70)
        Me.cbFoundation.Name = "cbFoundation"
        Me.cbFoundation.Size = New System.Drawing.Size(236, 21)
        Me.cbFoundation.TabIndex = 2
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.Location = New System.Drawing.Point(18, 157)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(78, 13)
        Me.Label80.TabIndex = 92
        Me.Label80.Text = "Roof Covering:"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.Location = New System.Drawing.Point(33, 75)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(63, 13)
        Me.Label74.TabIndex = 91
        Me.Label74.Text = "Foundation:"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.UltraLabel3)
        Me.Panel2.Controls.Add(Me.Label81)
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(703, 64)
        Me.Panel2.TabIndex = 70
        '
        'UltraLabel3
        '
        Me.UltraLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel3.Location = New System.Drawing.Point(12, 4)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(514, 28)
        Me.UltraLabel3.TabIndex = 3
        Me.UltraLabel3.Text = "Structure, Damage, and NFIP Information"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(11, 35)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(488, 13)
        Me.Label81.TabIndex = 2
        Me.Label81.Text = "Depending on your display resolution, you may need to scroll down to access all d" & _
            "ata fields on this tab."
        '
        'tabCost
        '
        Me.tabCost.Controls.Add(Me.UltraGroupBox10)
        Me.tabCost.Controls.Add(Me.UltraGroupBox9)
        Me.tabCost.Controls.Add(Me.UltraGroupBox8)
        Me.tabCost.Controls.Add(Me.UltraGroupBox7)
        Me.tabCost.Controls.Add(Me.Panel4)
        Me.tabCost.Controls.Add(Me.Label4)
        Me.tabCost.Location = New System.Drawing.Point(4, 22)
        Me.tabCost.Name = "tabCost"
        Me.tabCost.Size = New System.Drawing.Size(709, 911)
        Me.tabCost.TabIndex = 2
        Me.tabCost.Text = "Cost"
        Me.tabCost.UseVisualStyleBackColor = True
        '
        'UltraGroupBox10
        '
        Me.UltraGroupBox10.Controls.Add(Me.cbDepreciationRating)
        Me.UltraGroupBox10.Controls.Add(Me.pbHelpDepreciation)
        Me.UltraGroupBox10.Controls.Add(Me.Label112)
        Me.UltraGroupBox10.Controls.Add(Me.pbHelpCACV)
        Me.UltraGroupBox10.Controls.Add(Me.tbReferenceDocument)
        Me.UltraGroupBox10.Controls.Add(Me.cbPublicationDate)
        Me.UltraGroupBox10.Controls.Add(Me.tbDepreciationPercent)
        Me.UltraGroupBox10.Controls.Add(Me.lbExplanation)
        Me.UltraGroupBox10.Controls.Add(Me.cbDepreciation)
        Me.UltraGroupBox10.Controls.Add(Me.rtbExplanation)
        Me.UltraGroupBox10.Controls.Add(Me.Label113)
        Me.UltraGroupBox10.Controls.Add(Me.lbReplacementCostSqFt)
        Me.UltraGroupBox10.Controls.Add(Me.Label114)
        Me.UltraGroupBox10.Controls.Add(Me.lbTotalReplacementCostBaseCost)
        Me.UltraGroupBox10.Controls.Add(Me.Label122)
        Me.UltraGroupBox10.Controls.Add(Me.lbComputedCashValue)
        Me.UltraGroupBox10.Controls.Add(Me.Label123)
        Me.UltraGroupBox10.Controls.Add(Me.lbTotalRefinementCost)
        Me.UltraGroupBox10.Controls.Add(Me.lblDepreciationDesc)
        Me.UltraGroupBox10.Controls.Add(Me.Label130)
        Me.UltraGroupBox10.Controls.Add(Me.Label129)
        Me.UltraGroupBox10.Location = New System.Drawing.Point(0, 634)
        Me.UltraGroupBox10.Name = "UltraGroupBox10"
        Me.UltraGroupBox10.Size = New System.Drawing.Size(706, 274)
        Me.UltraGroupBox10.TabIndex = 13
        Me.UltraGroupBox10.Text = "Computed Actual Cash Value"
        '
        'cbDepreciationRating
        '
        Me.cbDepreciationRating.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDepreciationRating.FormattingEnabled = True
        Me.cbDepreciationRating.Items.AddRange(New Object() {"Select One...", "1-Very Poor Condition", "2- Requires Extensive Repairs", "3- Requires Some Repairs", "4- Average Condition", "5- Above Average Condition", "6- Excellent Condition", "Other"})
        Me.cbDepreciationRating.Location = New System.Drawing.Point(446, 155)
        Me.cbDepreciationRating.Name = "cbDepreciationRating"
        Me.cbDepreciationRating.Size = New System.Drawing.Size(201, 21)
        Me.cbDepreciationRating.TabIndex = 33
        '
        'pbHelpDepreciation
        '
        Me.pbHelpDepreciation.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbHelpDepreciation.Image = CType(resources.GetObject("pbHelpDepreciation.Image"), System.Drawing.Image)
        Me.pbHelpDepreciation.Location = New System.Drawing.Point(630, 187)
        Me.pbHelpDepreciation.Name = "pbHelpDepreciation"
        Me.pbHelpDepreciation.Size = New System.Drawing.Size(17, 20)
        Me.pbHelpDepreciation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbHelpDepreciation.TabIndex = 82
        Me.pbHelpDepreciation.TabStop = False
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label112.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label112.Location = New System.Drawing.Point(406, 22)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(97, 13)
        Me.Label112.TabIndex = 15
        Me.Label112.Text = "Total Adjustments :"
        Me.Label112.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pbHelpCACV
        '
        Me.pbHelpCACV.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbHelpCACV.Image = CType(resources.GetObject("pbHelpCACV.Image"), System.Drawing.Image)
        Me.pbHelpCACV.Location = New System.Drawing.Point(630, 219)
        Me.pbHelpCACV.Name = "pbHelpCACV"
        Me.pbHelpCACV.Size = New System.Drawing.Size(17, 20)
        Me.pbHelpCACV.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbHelpCACV.TabIndex = 79
        Me.pbHelpCACV.TabStop = False
        '
        'tbReferenceDocument
        '
        Me.tbReferenceDocument.Location = New System.Drawing.Point(446, 99)
        Me.tbReferenceDocument.Name = "tbReferenceDocument"
        Me.tbReferenceDocument.Size = New System.Drawing.Size(201, 20)
        Me.tbReferenceDocument.TabIndex = 31
        '
        'cbPublicationDate
        '
        Me.cbPublicationDate.DateTime = New Date(1753, 1, 1, 0, 0, 0, 0)
        Me.cbPublicationDate.Location = New System.Drawing.Point(446, 124)
        Me.cbPublicationDate.MaskInput = "{LOC}mm/dd/yyyy"
        Me.cbPublicationDate.Name = "cbPublicationDate"
        Me.cbPublicationDate.Size = New System.Drawing.Size(201, 21)
        Me.cbPublicationDate.TabIndex = 32
        Me.cbPublicationDate.Value = Nothing
        '
        'tbDepreciationPercent
        '
        Me.tbDepreciationPercent.Location = New System.Drawing.Point(446, 187)
        Me.tbDepreciationPercent.Name = "tbDepreciationPercent"
        Me.tbDepreciationPercent.ReadOnly = True
        Me.tbDepreciationPercent.Size = New System.Drawing.Size(179, 20)
        Me.tbDepreciationPercent.TabIndex = 34
        Me.tbDepreciationPercent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbExplanation
        '
        Me.lbExplanation.AutoSize = True
        Me.lbExplanation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbExplanation.Location = New System.Drawing.Point(24, 26)
        Me.lbExplanation.Name = "lbExplanation"
        Me.lbExplanation.Size = New System.Drawing.Size(125, 13)
        Me.lbExplanation.TabIndex = 30
        Me.lbExplanation.Text = "Depreciation Explanation"
        Me.lbExplanation.Visible = False
        '
        'cbDepreciation
        '
        Me.cbDepreciation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDepreciation.FormattingEnabled = True
        Me.cbDepreciation.Items.AddRange(New Object() {"Select One...", "Enter Year of Construction First", "Other"})
        Me.cbDepreciation.Location = New System.Drawing.Point(74, 241)
        Me.cbDepreciation.Name = "cbDepreciation"
        Me.cbDepreciation.Size = New System.Drawing.Size(201, 21)
        Me.cbDepreciation.TabIndex = 33
        '
        'rtbExplanation
        '
        Me.rtbExplanation.Location = New System.Drawing.Point(22, 47)
        Me.rtbExplanation.Name = "rtbExplanation"
        Me.rtbExplanation.Size = New System.Drawing.Size(253, 183)
        Me.rtbExplanation.TabIndex = 35
        Me.rtbExplanation.Text = ""
        Me.rtbExplanation.Visible = False
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label113.Location = New System.Drawing.Point(378, 48)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(127, 13)
        Me.Label113.TabIndex = 16
        Me.Label113.Text = "Total Replacement Cost :"
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbReplacementCostSqFt
        '
        Me.lbReplacementCostSqFt.AutoSize = True
        Me.lbReplacementCostSqFt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbReplacementCostSqFt.Location = New System.Drawing.Point(553, 74)
        Me.lbReplacementCostSqFt.Name = "lbReplacementCostSqFt"
        Me.lbReplacementCostSqFt.Size = New System.Drawing.Size(13, 13)
        Me.lbReplacementCostSqFt.TabIndex = 27
        Me.lbReplacementCostSqFt.Text = "0"
        Me.lbReplacementCostSqFt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label114.Location = New System.Drawing.Point(326, 74)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(179, 13)
        Me.Label114.TabIndex = 17
        Me.Label114.Text = "Replacement Cost per Square Foot :"
        Me.Label114.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbTotalReplacementCostBaseCost
        '
        Me.lbTotalReplacementCostBaseCost.AutoSize = True
        Me.lbTotalReplacementCostBaseCost.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbTotalReplacementCostBaseCost.Location = New System.Drawing.Point(553, 48)
        Me.lbTotalReplacementCostBaseCost.Name = "lbTotalReplacementCostBaseCost"
        Me.lbTotalReplacementCostBaseCost.Size = New System.Drawing.Size(13, 13)
        Me.lbTotalReplacementCostBaseCost.TabIndex = 26
        Me.lbTotalReplacementCostBaseCost.Text = "0"
        Me.lbTotalReplacementCostBaseCost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label122.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label122.Location = New System.Drawing.Point(333, 102)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(107, 13)
        Me.Label122.TabIndex = 18
        Me.Label122.Text = "Cost Data Reference"
        '
        'lbComputedCashValue
        '
        Me.lbComputedCashValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbComputedCashValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbComputedCashValue.Location = New System.Drawing.Point(446, 219)
        Me.lbComputedCashValue.Name = "lbComputedCashValue"
        Me.lbComputedCashValue.Size = New System.Drawing.Size(178, 24)
        Me.lbComputedCashValue.TabIndex = 24
        Me.lbComputedCashValue.Text = "0"
        Me.lbComputedCashValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label123.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label123.Location = New System.Drawing.Point(360, 128)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(80, 13)
        Me.Label123.TabIndex = 19
        Me.Label123.Text = "Cost Data Date"
        '
        'lbTotalRefinementCost
        '
        Me.lbTotalRefinementCost.AutoSize = True
        Me.lbTotalRefinementCost.Location = New System.Drawing.Point(553, 22)
        Me.lbTotalRefinementCost.Name = "lbTotalRefinementCost"
        Me.lbTotalRefinementCost.Size = New System.Drawing.Size(13, 13)
        Me.lbTotalRefinementCost.TabIndex = 23
        Me.lbTotalRefinementCost.Text = "0"
        Me.lbTotalRefinementCost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDepreciationDesc
        '
        Me.lblDepreciationDesc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDepreciationDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDepreciationDesc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDepreciationDesc.Location = New System.Drawing.Point(305, 158)
        Me.lblDepreciationDesc.Name = "lblDepreciationDesc"
        Me.lblDepreciationDesc.Size = New System.Drawing.Size(135, 13)
        Me.lblDepreciationDesc.TabIndex = 20
        Me.lblDepreciationDesc.Text = "Depreciation Rating"
        Me.lblDepreciationDesc.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label130.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label130.Location = New System.Drawing.Point(295, 224)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(145, 13)
        Me.Label130.TabIndex = 22
        Me.Label130.Text = "Computed Actual Cash Value"
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label129.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label129.Location = New System.Drawing.Point(315, 187)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(125, 13)
        Me.Label129.TabIndex = 21
        Me.Label129.Text = "Depreciation Percentage"
        '
        'UltraGroupBox9
        '
        Me.UltraGroupBox9.Controls.Add(Me.pbAdditionalHelp)
        Me.UltraGroupBox9.Controls.Add(Me.Label111)
        Me.UltraGroupBox9.Controls.Add(Me.tbLumpSumRefine1Value)
        Me.UltraGroupBox9.Controls.Add(Me.Label115)
        Me.UltraGroupBox9.Controls.Add(Me.tbAddRefine3UnitCost)
        Me.UltraGroupBox9.Controls.Add(Me.tbAddRefine1Qty)
        Me.UltraGroupBox9.Controls.Add(Me.tbLumpSumRefine2Value)
        Me.UltraGroupBox9.Controls.Add(Me.tbAddRefine2Qty)
        Me.UltraGroupBox9.Controls.Add(Me.tbAddRefine2UnitCost)
        Me.UltraGroupBox9.Controls.Add(Me.tbAddRefine3Qty)
        Me.UltraGroupBox9.Controls.Add(Me.tbLumpSumRefine1Name)
        Me.UltraGroupBox9.Controls.Add(Me.Label116)
        Me.UltraGroupBox9.Controls.Add(Me.lbLumpSumRefine1ItemCost)
        Me.UltraGroupBox9.Controls.Add(Me.Label117)
        Me.UltraGroupBox9.Controls.Add(Me.tbAddRefine1UnitCost)
        Me.UltraGroupBox9.Controls.Add(Me.lbAddRefine1ItemCost)
        Me.UltraGroupBox9.Controls.Add(Me.tbAddRefine3Name)
        Me.UltraGroupBox9.Controls.Add(Me.lbAddRefine2ItemCost)
        Me.UltraGroupBox9.Controls.Add(Me.tbAddRefine2Name)
        Me.UltraGroupBox9.Controls.Add(Me.lbLumpSumRefine2ItemCost)
        Me.UltraGroupBox9.Controls.Add(Me.tbLumpSumRefine2Name)
        Me.UltraGroupBox9.Controls.Add(Me.lbAddRefine3ItemCost)
        Me.UltraGroupBox9.Controls.Add(Me.tbAddRefine1Name)
        Me.UltraGroupBox9.Location = New System.Drawing.Point(0, 440)
        Me.UltraGroupBox9.Name = "UltraGroupBox9"
        Me.UltraGroupBox9.Size = New System.Drawing.Size(706, 188)
        Me.UltraGroupBox9.TabIndex = 12
        Me.UltraGroupBox9.Text = "Additional Adjustments"
        '
        'pbAdditionalHelp
        '
        Me.pbAdditionalHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbAdditionalHelp.Image = CType(resources.GetObject("pbAdditionalHelp.Image"), System.Drawing.Image)
        Me.pbAdditionalHelp.Location = New System.Drawing.Point(90, 22)
        Me.pbAdditionalHelp.Name = "pbAdditionalHelp"
        Me.pbAdditionalHelp.Size = New System.Drawing.Size(18, 20)
        Me.pbAdditionalHelp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbAdditionalHelp.TabIndex = 85
        Me.pbAdditionalHelp.TabStop = False
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label111.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label111.Location = New System.Drawing.Point(20, 27)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(64, 13)
        Me.Label111.TabIndex = 1
        Me.Label111.Text = "Adjustments"
        '
        'tbLumpSumRefine1Value
        '
        Me.tbLumpSumRefine1Value.Location = New System.Drawing.Point(396, 131)
        Me.tbLumpSumRefine1Value.Name = "tbLumpSumRefine1Value"
        Me.tbLumpSumRefine1Value.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.tbLumpSumRefine1Value.Size = New System.Drawing.Size(84, 21)
        Me.tbLumpSumRefine1Value.TabIndex = 28
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label115.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label115.Location = New System.Drawing.Point(229, 27)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(46, 13)
        Me.Label115.TabIndex = 8
        Me.Label115.Text = "Quantity"
        '
        'tbAddRefine3UnitCost
        '
        Me.tbAddRefine3UnitCost.Location = New System.Drawing.Point(396, 105)
        Me.tbAddRefine3UnitCost.Name = "tbAddRefine3UnitCost"
        Me.tbAddRefine3UnitCost.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.tbAddRefine3UnitCost.Size = New System.Drawing.Size(84, 21)
        Me.tbAddRefine3UnitCost.TabIndex = 26
        '
        'tbAddRefine1Qty
        '
        Me.tbAddRefine1Qty.Location = New System.Drawing.Point(232, 50)
        Me.tbAddRefine1Qty.Name = "tbAddRefine1Qty"
        Me.tbAddRefine1Qty.Size = New System.Drawing.Size(85, 20)
        Me.tbAddRefine1Qty.TabIndex = 19
        '
        'tbLumpSumRefine2Value
        '
        Me.tbLumpSumRefine2Value.Location = New System.Drawing.Point(396, 157)
        Me.tbLumpSumRefine2Value.Name = "tbLumpSumRefine2Value"
        Me.tbLumpSumRefine2Value.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.tbLumpSumRefine2Value.Size = New System.Drawing.Size(84, 21)
        Me.tbLumpSumRefine2Value.TabIndex = 30
        '
        'tbAddRefine2Qty
        '
        Me.tbAddRefine2Qty.Location = New System.Drawing.Point(232, 79)
        Me.tbAddRefine2Qty.Name = "tbAddRefine2Qty"
        Me.tbAddRefine2Qty.Size = New System.Drawing.Size(85, 20)
        Me.tbAddRefine2Qty.TabIndex = 22
        '
        'tbAddRefine2UnitCost
        '
        Me.tbAddRefine2UnitCost.Location = New System.Drawing.Point(396, 78)
        Me.tbAddRefine2UnitCost.Name = "tbAddRefine2UnitCost"
        Me.tbAddRefine2UnitCost.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.tbAddRefine2UnitCost.Size = New System.Drawing.Size(84, 21)
        Me.tbAddRefine2UnitCost.TabIndex = 23
        '
        'tbAddRefine3Qty
        '
        Me.tbAddRefine3Qty.Location = New System.Drawing.Point(232, 106)
        Me.tbAddRefine3Qty.Name = "tbAddRefine3Qty"
        Me.tbAddRefine3Qty.Size = New System.Drawing.Size(85, 20)
        Me.tbAddRefine3Qty.TabIndex = 25
        '
        'tbLumpSumRefine1Name
        '
        Me.tbLumpSumRefine1Name.Location = New System.Drawing.Point(19, 132)
        Me.tbLumpSumRefine1Name.Name = "tbLumpSumRefine1Name"
        Me.tbLumpSumRefine1Name.Size = New System.Drawing.Size(174, 20)
        Me.tbLumpSumRefine1Name.TabIndex = 27
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label116.Location = New System.Drawing.Point(391, 27)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(50, 13)
        Me.Label116.TabIndex = 19
        Me.Label116.Text = "Unit Cost"
        '
        'lbLumpSumRefine1ItemCost
        '
        Me.lbLumpSumRefine1ItemCost.AutoSize = True
        Me.lbLumpSumRefine1ItemCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbLumpSumRefine1ItemCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbLumpSumRefine1ItemCost.Location = New System.Drawing.Point(496, 137)
        Me.lbLumpSumRefine1ItemCost.Name = "lbLumpSumRefine1ItemCost"
        Me.lbLumpSumRefine1ItemCost.Size = New System.Drawing.Size(34, 13)
        Me.lbLumpSumRefine1ItemCost.TabIndex = 47
        Me.lbLumpSumRefine1ItemCost.Text = "0     "
        Me.lbLumpSumRefine1ItemCost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label117.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label117.Location = New System.Drawing.Point(493, 27)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(51, 13)
        Me.Label117.TabIndex = 39
        Me.Label117.Text = "Item Cost"
        '
        'tbAddRefine1UnitCost
        '
        Me.tbAddRefine1UnitCost.Location = New System.Drawing.Point(396, 49)
        Me.tbAddRefine1UnitCost.Name = "tbAddRefine1UnitCost"
        Me.tbAddRefine1UnitCost.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.tbAddRefine1UnitCost.Size = New System.Drawing.Size(84, 21)
        Me.tbAddRefine1UnitCost.TabIndex = 20
        '
        'lbAddRefine1ItemCost
        '
        Me.lbAddRefine1ItemCost.AutoSize = True
        Me.lbAddRefine1ItemCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAddRefine1ItemCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbAddRefine1ItemCost.Location = New System.Drawing.Point(496, 53)
        Me.lbAddRefine1ItemCost.Name = "lbAddRefine1ItemCost"
        Me.lbAddRefine1ItemCost.Size = New System.Drawing.Size(38, 13)
        Me.lbAddRefine1ItemCost.TabIndex = 46
        Me.lbAddRefine1ItemCost.Text = "0      "
        Me.lbAddRefine1ItemCost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbAddRefine3Name
        '
        Me.tbAddRefine3Name.Location = New System.Drawing.Point(18, 106)
        Me.tbAddRefine3Name.Name = "tbAddRefine3Name"
        Me.tbAddRefine3Name.Size = New System.Drawing.Size(174, 20)
        Me.tbAddRefine3Name.TabIndex = 24
        '
        'lbAddRefine2ItemCost
        '
        Me.lbAddRefine2ItemCost.AutoSize = True
        Me.lbAddRefine2ItemCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAddRefine2ItemCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbAddRefine2ItemCost.Location = New System.Drawing.Point(496, 82)
        Me.lbAddRefine2ItemCost.Name = "lbAddRefine2ItemCost"
        Me.lbAddRefine2ItemCost.Size = New System.Drawing.Size(38, 13)
        Me.lbAddRefine2ItemCost.TabIndex = 47
        Me.lbAddRefine2ItemCost.Text = "0      "
        Me.lbAddRefine2ItemCost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbAddRefine2Name
        '
        Me.tbAddRefine2Name.Location = New System.Drawing.Point(19, 79)
        Me.tbAddRefine2Name.Name = "tbAddRefine2Name"
        Me.tbAddRefine2Name.Size = New System.Drawing.Size(174, 20)
        Me.tbAddRefine2Name.TabIndex = 21
        '
        'lbLumpSumRefine2ItemCost
        '
        Me.lbLumpSumRefine2ItemCost.AutoSize = True
        Me.lbLumpSumRefine2ItemCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbLumpSumRefine2ItemCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbLumpSumRefine2ItemCost.Location = New System.Drawing.Point(496, 161)
        Me.lbLumpSumRefine2ItemCost.Name = "lbLumpSumRefine2ItemCost"
        Me.lbLumpSumRefine2ItemCost.Size = New System.Drawing.Size(22, 13)
        Me.lbLumpSumRefine2ItemCost.TabIndex = 48
        Me.lbLumpSumRefine2ItemCost.Text = "0  "
        Me.lbLumpSumRefine2ItemCost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbLumpSumRefine2Name
        '
        Me.tbLumpSumRefine2Name.Location = New System.Drawing.Point(19, 158)
        Me.tbLumpSumRefine2Name.Name = "tbLumpSumRefine2Name"
        Me.tbLumpSumRefine2Name.Size = New System.Drawing.Size(174, 20)
        Me.tbLumpSumRefine2Name.TabIndex = 29
        '
        'lbAddRefine3ItemCost
        '
        Me.lbAddRefine3ItemCost.AutoSize = True
        Me.lbAddRefine3ItemCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAddRefine3ItemCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbAddRefine3ItemCost.Location = New System.Drawing.Point(496, 109)
        Me.lbAddRefine3ItemCost.Name = "lbAddRefine3ItemCost"
        Me.lbAddRefine3ItemCost.Size = New System.Drawing.Size(14, 13)
        Me.lbAddRefine3ItemCost.TabIndex = 48
        Me.lbAddRefine3ItemCost.Text = "0"
        Me.lbAddRefine3ItemCost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbAddRefine1Name
        '
        Me.tbAddRefine1Name.Location = New System.Drawing.Point(18, 48)
        Me.tbAddRefine1Name.Name = "tbAddRefine1Name"
        Me.tbAddRefine1Name.Size = New System.Drawing.Size(174, 20)
        Me.tbAddRefine1Name.TabIndex = 18
        '
        'UltraGroupBox8
        '
        Me.UltraGroupBox8.Controls.Add(Me.tbRefinement7UnitCost)
        Me.UltraGroupBox8.Controls.Add(Me.Label76)
        Me.UltraGroupBox8.Controls.Add(Me.pbAdjustmentHelp)
        Me.UltraGroupBox8.Controls.Add(Me.Label77)
        Me.UltraGroupBox8.Controls.Add(Me.tbRefinement6UnitCost)
        Me.UltraGroupBox8.Controls.Add(Me.Label78)
        Me.UltraGroupBox8.Controls.Add(Me.tbRefinement5UnitCost)
        Me.UltraGroupBox8.Controls.Add(Me.Label79)
        Me.UltraGroupBox8.Controls.Add(Me.tbRefinement4UnitCost)
        Me.UltraGroupBox8.Controls.Add(Me.lbRefinement1Name)
        Me.UltraGroupBox8.Controls.Add(Me.tbRefinement3UnitCost)
        Me.UltraGroupBox8.Controls.Add(Me.lbRefinement2Name)
        Me.UltraGroupBox8.Controls.Add(Me.tbRefinement2UnitCost)
        Me.UltraGroupBox8.Controls.Add(Me.lbRefinement3Name)
        Me.UltraGroupBox8.Controls.Add(Me.tbRefinement1UnitCost)
        Me.UltraGroupBox8.Controls.Add(Me.lbRefinement4Name)
        Me.UltraGroupBox8.Controls.Add(Me.lbRefinement7ItemCost)
        Me.UltraGroupBox8.Controls.Add(Me.lbRefinement5Name)
        Me.UltraGroupBox8.Controls.Add(Me.lbRefinement6ItemCost)
        Me.UltraGroupBox8.Controls.Add(Me.lbRefinement6Name)
        Me.UltraGroupBox8.Controls.Add(Me.lbRefinement5ItemCost)
        Me.UltraGroupBox8.Controls.Add(Me.lbRefinement7Name)
        Me.UltraGroupBox8.Controls.Add(Me.lbRefinement4ItemCost)
        Me.UltraGroupBox8.Controls.Add(Me.Label90)
        Me.UltraGroupBox8.Controls.Add(Me.lbRefinement3ItemCost)
        Me.UltraGroupBox8.Controls.Add(Me.tbRefinement1Qty)
        Me.UltraGroupBox8.Controls.Add(Me.lbRefinement2ItemCost)
        Me.UltraGroupBox8.Controls.Add(Me.tbRefinement2Qty)
        Me.UltraGroupBox8.Controls.Add(Me.lbRefinement1ItemCost)
        Me.UltraGroupBox8.Controls.Add(Me.tbRefinement3Qty)
        Me.UltraGroupBox8.Controls.Add(Me.lbRefinement7Units)
        Me.UltraGroupBox8.Controls.Add(Me.tbRefinement4Qty)
        Me.UltraGroupBox8.Controls.Add(Me.lbRefinement6Units)
        Me.UltraGroupBox8.Controls.Add(Me.tbRefinement5Qty)
        Me.UltraGroupBox8.Controls.Add(Me.lbRefinement5Units)
        Me.UltraGroupBox8.Controls.Add(Me.tbRefinement6Qty)
        Me.UltraGroupBox8.Controls.Add(Me.lbRefinement4Units)
        Me.UltraGroupBox8.Controls.Add(Me.tbRefinement7Qty)
        Me.UltraGroupBox8.Controls.Add(Me.lbRefinement3Units)
        Me.UltraGroupBox8.Controls.Add(Me.lbRefinement1Units)
        Me.UltraGroupBox8.Controls.Add(Me.lbRefinement2Units)
        Me.UltraGroupBox8.Location = New System.Drawing.Point(2, 191)
        Me.UltraGroupBox8.Name = "UltraGroupBox8"
        Me.UltraGroupBox8.Size = New System.Drawing.Size(701, 243)
        Me.UltraGroupBox8.TabIndex = 11
        Me.UltraGroupBox8.Text = "Cost Adjustments"
        '
        'tbRefinement7UnitCost
        '
        Me.tbRefinement7UnitCost.Location = New System.Drawing.Point(385, 204)
        Me.tbRefinement7UnitCost.Name = "tbRefinement7UnitCost"
        Me.tbRefinement7UnitCost.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.tbRefinement7UnitCost.Size = New System.Drawing.Size(83, 21)
        Me.tbRefinement7UnitCost.TabIndex = 17
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label76.Location = New System.Drawing.Point(31, 30)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(64, 13)
        Me.Label76.TabIndex = 0
        Me.Label76.Text = "Adjustments"
        '
        'pbAdjustmentHelp
        '
        Me.pbAdjustmentHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbAdjustmentHelp.Image = CType(resources.GetObject("pbAdjustmentHelp.Image"), System.Drawing.Image)
        Me.pbAdjustmentHelp.Location = New System.Drawing.Point(101, 25)
        Me.pbAdjustmentHelp.Name = "pbAdjustmentHelp"
        Me.pbAdjustmentHelp.Size = New System.Drawing.Size(17, 18)
        Me.pbAdjustmentHelp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbAdjustmentHelp.TabIndex = 80
        Me.pbAdjustmentHelp.TabStop = False
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label77.Location = New System.Drawing.Point(216, 30)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(46, 13)
        Me.Label77.TabIndex = 1
        Me.Label77.Text = "Quantity"
        '
        'tbRefinement6UnitCost
        '
        Me.tbRefinement6UnitCost.Location = New System.Drawing.Point(385, 178)
        Me.tbRefinement6UnitCost.Name = "tbRefinement6UnitCost"
        Me.tbRefinement6UnitCost.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.tbRefinement6UnitCost.Size = New System.Drawing.Size(83, 21)
        Me.tbRefinement6UnitCost.TabIndex = 15
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label78.Location = New System.Drawing.Point(382, 30)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(50, 13)
        Me.Label78.TabIndex = 2
        Me.Label78.Text = "Unit Cost"
        '
        'tbRefinement5UnitCost
        '
        Me.tbRefinement5UnitCost.Location = New System.Drawing.Point(385, 150)
        Me.tbRefinement5UnitCost.Name = "tbRefinement5UnitCost"
        Me.tbRefinement5UnitCost.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.tbRefinement5UnitCost.Size = New System.Drawing.Size(83, 21)
        Me.tbRefinement5UnitCost.TabIndex = 13
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label79.Location = New System.Drawing.Point(483, 30)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(51, 13)
        Me.Label79.TabIndex = 3
        Me.Label79.Text = "Item Cost"
        '
        'tbRefinement4UnitCost
        '
        Me.tbRefinement4UnitCost.Location = New System.Drawing.Point(385, 124)
        Me.tbRefinement4UnitCost.Name = "tbRefinement4UnitCost"
        Me.tbRefinement4UnitCost.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.tbRefinement4UnitCost.Size = New System.Drawing.Size(83, 21)
        Me.tbRefinement4UnitCost.TabIndex = 11
        '
        'lbRefinement1Name
        '
        Me.lbRefinement1Name.AutoSize = True
        Me.lbRefinement1Name.Location = New System.Drawing.Point(31, 52)
        Me.lbRefinement1Name.Name = "lbRefinement1Name"
        Me.lbRefinement1Name.Size = New System.Drawing.Size(130, 13)
        Me.lbRefinement1Name.TabIndex = 4
        Me.lbRefinement1Name.Text = "                                         "
        '
        'tbRefinement3UnitCost
        '
        Me.tbRefinement3UnitCost.Location = New System.Drawing.Point(385, 98)
        Me.tbRefinement3UnitCost.Name = "tbRefinement3UnitCost"
        Me.tbRefinement3UnitCost.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.tbRefinement3UnitCost.Size = New System.Drawing.Size(83, 21)
        Me.tbRefinement3UnitCost.TabIndex = 9
        '
        'lbRefinement2Name
        '
        Me.lbRefinement2Name.AutoSize = True
        Me.lbRefinement2Name.Location = New System.Drawing.Point(31, 78)
        Me.lbRefinement2Name.Name = "lbRefinement2Name"
        Me.lbRefinement2Name.Size = New System.Drawing.Size(130, 13)
        Me.lbRefinement2Name.TabIndex = 5
        Me.lbRefinement2Name.Text = "                                         "
        '
        'tbRefinement2UnitCost
        '
        Me.tbRefinement2UnitCost.Location = New System.Drawing.Point(385, 72)
        Me.tbRefinement2UnitCost.Name = "tbRefinement2UnitCost"
        Me.tbRefinement2UnitCost.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
    End Sub

End Class
