Partial Class frmNewCommercial
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewCommercial))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.lbRefinement2Units.Size = New System.Drawing.Size(28, 13)
        Me.lbRefinement2Units.TabIndex = 26
        Me.lbRefinement2Units.Text = "       "
        Me.lbRefinement1Units.AutoSize = True
        Me.lbRefinement1Units.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbRefinement1Units.Location = New System.Drawing.Point(328, 50)
        Me.lbRefinement1Units.Name = "lbRefinement1Units"
        Me.lbRefinement1Units.Size = New System.Drawing.Size(28, 13)
        Me.lbRefinement1Units.TabIndex = 25
        Me.lbRefinement1Units.Text = "       "
        Me.UltraGroupBox11.Controls.Add(Me.btCalculator)
        Me.UltraGroupBox11.Controls.Add(Me.PictureBox2)
        Me.UltraGroupBox11.Controls.Add(Me.PictureBox1)
        Me.UltraGroupBox11.Controls.Add(Me.Label70)
        Me.UltraGroupBox11.Controls.Add(Me.tbLocalMultiplier)
        Me.UltraGroupBox11.Controls.Add(Me.Label71)
        Me.UltraGroupBox11.Controls.Add(Me.tbBaseCostPerSF)
        Me.UltraGroupBox11.Controls.Add(Me.Label73)
        Me.UltraGroupBox11.Controls.Add(Me.tbTotalSquareFoot)
        Me.UltraGroupBox11.Controls.Add(Me.Label75)
        Me.UltraGroupBox11.Controls.Add(Me.Label7)
        Me.UltraGroupBox11.Controls.Add(Me.lbBaseCost)
        Me.UltraGroupBox11.Location = New System.Drawing.Point(3, 63)
        Me.UltraGroupBox11.Name = "UltraGroupBox11"
        Me.UltraGroupBox11.Size = New System.Drawing.Size(703, 113)
        Me.UltraGroupBox11.TabIndex = 11
        Me.UltraGroupBox11.Text = "Square Footage"
        Appearance1.Image = CType(resources.GetObject("Appearance1.Image"), Object)
        Appearance1.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Centered
        Appearance1.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance1.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.btCalculator.Appearance = Appearance1
        Me.btCalculator.ImageSize = New System.Drawing.Size(35, 35)
        Me.btCalculator.Location = New System.Drawing.Point(60, 32)
        Me.btCalculator.Name = "btCalculator"
        Me.btCalculator.Size = New System.Drawing.Size(60, 55)
        Me.btCalculator.TabIndex = 86
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(325, 61)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(17, 20)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox2.TabIndex = 85
        Me.PictureBox2.TabStop = False
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(311, 18)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(17, 20)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 85
        Me.PictureBox1.TabStop = False
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label70.Location = New System.Drawing.Point(364, 32)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(172, 21)
        Me.Label70.TabIndex = 51
        Me.Label70.Text = "Total Square Footage"
        Me.tbLocalMultiplier.Location = New System.Drawing.Point(211, 82)
        Me.tbLocalMultiplier.Name = "tbLocalMultiplier"
        Me.tbLocalMultiplier.Size = New System.Drawing.Size(84, 20)
        Me.tbLocalMultiplier.TabIndex = 29
        Me.tbLocalMultiplier.Text = "0"
        Me.tbLocalMultiplier.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label71.Location = New System.Drawing.Point(208, 22)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(101, 13)
        Me.Label71.TabIndex = 52
        Me.Label71.Text = "Base Cost per Sq Ft"
        Me.tbBaseCostPerSF.Location = New System.Drawing.Point(211, 38)
        Me.tbBaseCostPerSF.Name = "tbBaseCostPerSF"
        Me.tbBaseCostPerSF.Size = New System.Drawing.Size(84, 20)
        Me.tbBaseCostPerSF.TabIndex = 28
        Me.tbBaseCostPerSF.Text = "0"
        Me.tbBaseCostPerSF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label73.Location = New System.Drawing.Point(208, 66)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(117, 13)
        Me.Label73.TabIndex = 54
        Me.Label73.Text = "Geographic Adjustment"
        Me.tbTotalSquareFoot.AcceptsReturn = True
        Me.tbTotalSquareFoot.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tbTotalSquareFoot.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbTotalSquareFoot.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalSquareFoot.Location = New System.Drawing.Point(542, 32)
        Me.tbTotalSquareFoot.Name = "tbTotalSquareFoot"
        Me.tbTotalSquareFoot.ReadOnly = True
        Me.tbTotalSquareFoot.Size = New System.Drawing.Size(127, 22)
        Me.tbTotalSquareFoot.TabIndex = 0
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label75.Location = New System.Drawing.Point(493, 74)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(43, 21)
        Me.Label75.TabIndex = 55
        Me.Label75.Text = "Cost"
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(12, 94)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(170, 13)
        Me.Label7.TabIndex = 60
        Me.Label7.Text = "Calculate or Enter Square Footage"
        Me.lbBaseCost.AutoSize = True
        Me.lbBaseCost.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbBaseCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbBaseCost.Location = New System.Drawing.Point(542, 74)
        Me.lbBaseCost.Name = "lbBaseCost"
        Me.lbBaseCost.Size = New System.Drawing.Size(23, 21)
        Me.lbBaseCost.TabIndex = 4
        Me.lbBaseCost.Text = " 0"
        Me.lbBaseCost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.Controls.Add(Me.UltraLabel4)
        Me.Panel4.Controls.Add(Me.Label83)
        Me.Panel4.Location = New System.Drawing.Point(3, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(706, 57)
        Me.Panel4.TabIndex = 0
        Me.UltraLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel4.Location = New System.Drawing.Point(12, 5)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(100, 23)
        Me.UltraLabel4.TabIndex = 3
        Me.UltraLabel4.Text = "Cost"
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(15, 33)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(488, 13)
        Me.Label83.TabIndex = 2
        Me.Label83.Text = "Depending on your display resolution, you may need to scroll down to access all da" & _
            "ta fields on this tab."
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(300, 854)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(0, 13)
        Me.Label4.TabIndex = 8
        Me.tabBreakdown.Controls.Add(Me.GroupBox6)
        Me.tabBreakdown.Controls.Add(Me.Panel1)
        Me.tabBreakdown.Location = New System.Drawing.Point(4, 22)
        Me.tabBreakdown.Name = "tabBreakdown"
        Me.tabBreakdown.Size = New System.Drawing.Size(709, 911)
        Me.tabBreakdown.TabIndex = 3
        Me.tabBreakdown.Text = "Element Percentages"
        Me.tabBreakdown.UseVisualStyleBackColor = True
        Me.GroupBox6.Controls.Add(Me.pbElement1)
        Me.GroupBox6.Controls.Add(Me.lbItem4Name)
        Me.GroupBox6.Controls.Add(Me.tbPercentDamaged1)
        Me.GroupBox6.Controls.Add(Me.lbTotalReplacementCost)
        Me.GroupBox6.Controls.Add(Me.tbPercentDamaged2)
        Me.GroupBox6.Controls.Add(Me.tbPercentDamaged3)
        Me.GroupBox6.Controls.Add(Me.tbPercentDamaged4)
        Me.GroupBox6.Controls.Add(Me.tbPercentDamaged5)
        Me.GroupBox6.Controls.Add(Me.tbPercentDamaged6)
        Me.GroupBox6.Controls.Add(Me.tbPercentDamaged7)
        Me.GroupBox6.Controls.Add(Me.Label61)
        Me.GroupBox6.Controls.Add(Me.Label62)
        Me.GroupBox6.Controls.Add(Me.Label63)
        Me.GroupBox6.Controls.Add(Me.Label64)
        Me.GroupBox6.Controls.Add(Me.Label66)
        Me.GroupBox6.Controls.Add(Me.Label69)
        Me.GroupBox6.Controls.Add(Me.lbItem1Name)
        Me.GroupBox6.Controls.Add(Me.lbItem2Name)
        Me.GroupBox6.Controls.Add(Me.lbItem3Name)
        Me.GroupBox6.Controls.Add(Me.lbItem5Name)
        Me.GroupBox6.Controls.Add(Me.lbItem6Name)
        Me.GroupBox6.Controls.Add(Me.lbItem7Name)
        Me.GroupBox6.Controls.Add(Me.lbDamageValues1)
        Me.GroupBox6.Controls.Add(Me.lbDamageValues7)
        Me.GroupBox6.Controls.Add(Me.lbDamageValues6)
        Me.GroupBox6.Controls.Add(Me.lbDamageValues5)
        Me.GroupBox6.Controls.Add(Me.lbDamageValues4)
        Me.GroupBox6.Controls.Add(Me.lbDamageValues3)
        Me.GroupBox6.Controls.Add(Me.lbDamageValues2)
        Me.GroupBox6.Controls.Add(Me.lbTotalEstimatedDamages)
        Me.GroupBox6.Controls.Add(Me.Label85)
        Me.GroupBox6.Controls.Add(Me.lbItemCost1)
        Me.GroupBox6.Controls.Add(Me.lbItemCost2)
        Me.GroupBox6.Controls.Add(Me.lbItemCost3)
        Me.GroupBox6.Controls.Add(Me.lbPercentBreakdown7)
        Me.GroupBox6.Controls.Add(Me.lbItemCost4)
        Me.GroupBox6.Controls.Add(Me.lbPercentBreakdown6)
        Me.GroupBox6.Controls.Add(Me.lbItemCost5)
        Me.GroupBox6.Controls.Add(Me.lbPercentBreakdown5)
        Me.GroupBox6.Controls.Add(Me.lbItemCost6)
        Me.GroupBox6.Controls.Add(Me.lbPercentBreakdown4)
        Me.GroupBox6.Controls.Add(Me.lbItemCost7)
        Me.GroupBox6.Controls.Add(Me.lbPercentBreakdown3)
        Me.GroupBox6.Controls.Add(Me.Label84)
        Me.GroupBox6.Controls.Add(Me.lbPercentBreakdown2)
        Me.GroupBox6.Controls.Add(Me.lbRevised1)
        Me.GroupBox6.Controls.Add(Me.lbPercentBreakdown1)
        Me.GroupBox6.Controls.Add(Me.lbRevised2)
        Me.GroupBox6.Controls.Add(Me.lbRevised7)
        Me.GroupBox6.Controls.Add(Me.lbRevised3)
        Me.GroupBox6.Controls.Add(Me.lbRevised6)
        Me.GroupBox6.Controls.Add(Me.lbRevised4)
        Me.GroupBox6.Controls.Add(Me.lbRevised5)
        Me.GroupBox6.Location = New System.Drawing.Point(3, 73)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(703, 442)
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.Text = "Element Percentages"
        Me.pbElement1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbElement1.Image = CType(resources.GetObject("pbElement1.Image"), System.Drawing.Image)
        Me.pbElement1.Location = New System.Drawing.Point(99, 20)
        Me.pbElement1.Name = "pbElement1"
        Me.pbElement1.Size = New System.Drawing.Size(17, 20)
        Me.pbElement1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbElement1.TabIndex = 264
        Me.pbElement1.TabStop = False
        Me.lbItem4Name.Location = New System.Drawing.Point(6, 122)
        Me.lbItem4Name.Name = "lbItem4Name"
        Me.lbItem4Name.Size = New System.Drawing.Size(162, 13)
        Me.lbItem4Name.TabIndex = 116
        Me.lbItem4Name.Text = "                                            "
        Me.lbItem4Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tbPercentDamaged1.Location = New System.Drawing.Point(174, 40)
        Me.tbPercentDamaged1.Name = "tbPercentDamaged1"
        Me.tbPercentDamaged1.Size = New System.Drawing.Size(69, 20)
        Me.tbPercentDamaged1.TabIndex = 1
        Me.lbTotalReplacementCost.AutoSize = True
        Me.lbTotalReplacementCost.Location = New System.Drawing.Point(388, 248)
        Me.lbTotalReplacementCost.Name = "lbTotalReplacementCost"
        Me.lbTotalReplacementCost.Size = New System.Drawing.Size(13, 13)
        Me.lbTotalReplacementCost.TabIndex = 8
        Me.lbTotalReplacementCost.Text = "0"
        Me.tbPercentDamaged2.Location = New System.Drawing.Point(173, 66)
        Me.tbPercentDamaged2.Name = "tbPercentDamaged2"
        Me.tbPercentDamaged2.Size = New System.Drawing.Size(69, 20)
        Me.tbPercentDamaged2.TabIndex = 2
        Me.tbPercentDamaged3.Location = New System.Drawing.Point(173, 92)
        Me.tbPercentDamaged3.Name = "tbPercentDamaged3"
        Me.tbPercentDamaged3.Size = New System.Drawing.Size(69, 20)
        Me.tbPercentDamaged3.TabIndex = 3
        Me.tbPercentDamaged4.Location = New System.Drawing.Point(173, 118)
        Me.tbPercentDamaged4.Name = "tbPercentDamaged4"
        Me.tbPercentDamaged4.Size = New System.Drawing.Size(69, 20)
        Me.tbPercentDamaged4.TabIndex = 4
        Me.tbPercentDamaged5.Location = New System.Drawing.Point(173, 144)
        Me.tbPercentDamaged5.Name = "tbPercentDamaged5"
        Me.tbPercentDamaged5.Size = New System.Drawing.Size(69, 20)
        Me.tbPercentDamaged5.TabIndex = 5
        Me.tbPercentDamaged6.Location = New System.Drawing.Point(173, 170)
        Me.tbPercentDamaged6.Name = "tbPercentDamaged6"
        Me.tbPercentDamaged6.Size = New System.Drawing.Size(69, 20)
        Me.tbPercentDamaged6.TabIndex = 6
        Me.tbPercentDamaged7.Location = New System.Drawing.Point(173, 196)
        Me.tbPercentDamaged7.Name = "tbPercentDamaged7"
        Me.tbPercentDamaged7.Size = New System.Drawing.Size(69, 20)
        Me.tbPercentDamaged7.TabIndex = 7
        Me.Label61.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(320, 287)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(244, 25)
        Me.Label61.TabIndex = 104
        Me.Label61.Text = "Total Estimated Damages :"
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(231, 248)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(127, 13)
        Me.Label62.TabIndex = 106
        Me.Label62.Text = "Total Replacement Cost :"
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(66, 22)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(27, 13)
        Me.Label63.TabIndex = 107
        Me.Label63.Text = "Item"
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(179, 22)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(64, 13)
        Me.Label64.TabIndex = 108
        Me.Label64.Text = "% Damaged"
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(398, 22)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(51, 13)
        Me.Label66.TabIndex = 110
        Me.Label66.Text = "Item Cost"
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(514, 22)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(82, 13)
        Me.Label69.TabIndex = 112
        Me.Label69.Text = "Damage Values"
        Me.lbItem1Name.Location = New System.Drawing.Point(6, 43)
        Me.lbItem1Name.Name = "lbItem1Name"
        Me.lbItem1Name.Size = New System.Drawing.Size(162, 13)
        Me.lbItem1Name.TabIndex = 113
        Me.lbItem1Name.Text = "                                            "
        Me.lbItem1Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbItem2Name.Location = New System.Drawing.Point(6, 70)
        Me.lbItem2Name.Name = "lbItem2Name"
        Me.lbItem2Name.Size = New System.Drawing.Size(162, 13)
        Me.lbItem2Name.TabIndex = 114
        Me.lbItem2Name.Text = "                                            "
        Me.lbItem2Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbItem3Name.Location = New System.Drawing.Point(6, 96)
        Me.lbItem3Name.Name = "lbItem3Name"
        Me.lbItem3Name.Size = New System.Drawing.Size(162, 13)
        Me.lbItem3Name.TabIndex = 115
        Me.lbItem3Name.Text = "                                            "
        Me.lbItem3Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbItem5Name.Location = New System.Drawing.Point(6, 148)
        Me.lbItem5Name.Name = "lbItem5Name"
        Me.lbItem5Name.Size = New System.Drawing.Size(162, 13)
        Me.lbItem5Name.TabIndex = 117
        Me.lbItem5Name.Text = "                                            "
        Me.lbItem5Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbItem6Name.Location = New System.Drawing.Point(6, 173)
        Me.lbItem6Name.Name = "lbItem6Name"
        Me.lbItem6Name.Size = New System.Drawing.Size(162, 13)
        Me.lbItem6Name.TabIndex = 118
        Me.lbItem6Name.Text = "                                            "
        Me.lbItem6Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbItem7Name.Location = New System.Drawing.Point(5, 199)
        Me.lbItem7Name.Name = "lbItem7Name"
        Me.lbItem7Name.Size = New System.Drawing.Size(162, 13)
        Me.lbItem7Name.TabIndex = 119
        Me.lbItem7Name.Text = "                                            "
        Me.lbItem7Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbDamageValues1.AutoSize = True
        Me.lbDamageValues1.Location = New System.Drawing.Point(523, 43)
        Me.lbDamageValues1.Name = "lbDamageValues1"
        Me.lbDamageValues1.Size = New System.Drawing.Size(43, 13)
        Me.lbDamageValues1.TabIndex = 161
        Me.lbDamageValues1.Text = "            "
        Me.lbDamageValues7.AutoSize = True
        Me.lbDamageValues7.Location = New System.Drawing.Point(523, 199)
        Me.lbDamageValues7.Name = "lbDamageValues7"
        Me.lbDamageValues7.Size = New System.Drawing.Size(0, 13)
        Me.lbDamageValues7.TabIndex = 167
        Me.lbDamageValues6.AutoSize = True
        Me.lbDamageValues6.Location = New System.Drawing.Point(523, 173)
        Me.lbDamageValues6.Name = "lbDamageValues6"
        Me.lbDamageValues6.Size = New System.Drawing.Size(0, 13)
        Me.lbDamageValues6.TabIndex = 168
        Me.lbDamageValues5.AutoSize = True
        Me.lbDamageValues5.Location = New System.Drawing.Point(523, 148)
        Me.lbDamageValues5.Name = "lbDamageValues5"
        Me.lbDamageValues5.Size = New System.Drawing.Size(0, 13)
        Me.lbDamageValues5.TabIndex = 169
        Me.lbDamageValues4.AutoSize = True
        Me.lbDamageValues4.Location = New System.Drawing.Point(523, 122)
        Me.lbDamageValues4.Name = "lbDamageValues4"
        Me.lbDamageValues4.Size = New System.Drawing.Size(0, 13)
        Me.lbDamageValues4.TabIndex = 170
        Me.lbDamageValues3.AutoSize = True
        Me.lbDamageValues3.Location = New System.Drawing.Point(523, 96)
        Me.lbDamageValues3.Name = "lbDamageValues3"
        Me.lbDamageValues3.Size = New System.Drawing.Size(0, 13)
        Me.lbDamageValues3.TabIndex = 171
        Me.lbDamageValues2.AutoSize = True
        Me.lbDamageValues2.Location = New System.Drawing.Point(523, 70)
        Me.lbDamageValues2.Name = "lbDamageValues2"
        Me.lbDamageValues2.Size = New System.Drawing.Size(0, 13)
        Me.lbDamageValues2.TabIndex = 172
        Me.lbTotalEstimatedDamages.AutoSize = True
        Me.lbTotalEstimatedDamages.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTotalEstimatedDamages.Location = New System.Drawing.Point(582, 287)
        Me.lbTotalEstimatedDamages.Name = "lbTotalEstimatedDamages"
        Me.lbTotalEstimatedDamages.Size = New System.Drawing.Size(103, 25)
        Me.lbTotalEstimatedDamages.TabIndex = 9
        Me.lbTotalEstimatedDamages.Text = "0                "
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.Location = New System.Drawing.Point(338, 22)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(0, 13)
        Me.Label85.TabIndex = 236
        Me.Label85.Visible = False
        Me.lbItemCost1.AutoSize = True
        Me.lbItemCost1.Location = New System.Drawing.Point(388, 43)
        Me.lbItemCost1.Name = "lbItemCost1"
        Me.lbItemCost1.Size = New System.Drawing.Size(13, 13)
        Me.lbItemCost1.TabIndex = 179
        Me.lbItemCost1.Text = "0"
        Me.lbItemCost1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbItemCost2.AutoSize = True
        Me.lbItemCost2.Location = New System.Drawing.Point(388, 70)
        Me.lbItemCost2.Name = "lbItemCost2"
        Me.lbItemCost2.Size = New System.Drawing.Size(13, 13)
        Me.lbItemCost2.TabIndex = 180
        Me.lbItemCost2.Text = "0"
        Me.lbItemCost2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbItemCost3.AutoSize = True
        Me.lbItemCost3.Location = New System.Drawing.Point(388, 96)
        Me.lbItemCost3.Name = "lbItemCost3"
        Me.lbItemCost3.Size = New System.Drawing.Size(13, 13)
        Me.lbItemCost3.TabIndex = 181
        Me.lbItemCost3.Text = "0"
        Me.lbItemCost3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbPercentBreakdown7.AutoSize = True
        Me.lbPercentBreakdown7.Location = New System.Drawing.Point(252, 202)
        Me.lbPercentBreakdown7.Name = "lbPercentBreakdown7"
        Me.lbPercentBreakdown7.Size = New System.Drawing.Size(0, 13)
        Me.lbPercentBreakdown7.TabIndex = 225
        Me.lbPercentBreakdown7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbItemCost4.AutoSize = True
        Me.lbItemCost4.Location = New System.Drawing.Point(388, 122)
        Me.lbItemCost4.Name = "lbItemCost4"
        Me.lbItemCost4.Size = New System.Drawing.Size(13, 13)
        Me.lbItemCost4.TabIndex = 182
        Me.lbItemCost4.Text = "0"
        Me.lbItemCost4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbPercentBreakdown6.AutoSize = True
        Me.lbPercentBreakdown6.Location = New System.Drawing.Point(252, 176)
        Me.lbPercentBreakdown6.Name = "lbPercentBreakdown6"
        Me.lbPercentBreakdown6.Size = New System.Drawing.Size(0, 13)
        Me.lbPercentBreakdown6.TabIndex = 224
        Me.lbPercentBreakdown6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbItemCost5.AutoSize = True
        Me.lbItemCost5.Location = New System.Drawing.Point(388, 148)
        Me.lbItemCost5.Name = "lbItemCost5"
        Me.lbItemCost5.Size = New System.Drawing.Size(13, 13)
        Me.lbItemCost5.TabIndex = 183
        Me.lbItemCost5.Text = "0"
        Me.lbItemCost5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbPercentBreakdown5.AutoSize = True
        Me.lbPercentBreakdown5.Location = New System.Drawing.Point(252, 151)
        Me.lbPercentBreakdown5.Name = "lbPercentBreakdown5"
        Me.lbPercentBreakdown5.Size = New System.Drawing.Size(0, 13)
        Me.lbPercentBreakdown5.TabIndex = 223
        Me.lbPercentBreakdown5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbItemCost6.AutoSize = True
        Me.lbItemCost6.Location = New System.Drawing.Point(388, 173)
        Me.lbItemCost6.Name = "lbItemCost6"
        Me.lbItemCost6.Size = New System.Drawing.Size(13, 13)
        Me.lbItemCost6.TabIndex = 184
        Me.lbItemCost6.Text = "0"
        Me.lbItemCost6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbPercentBreakdown4.AutoSize = True
        Me.lbPercentBreakdown4.Location = New System.Drawing.Point(252, 125)
        Me.lbPercentBreakdown4.Name = "lbPercentBreakdown4"
        Me.lbPercentBreakdown4.Size = New System.Drawing.Size(0, 13)
        Me.lbPercentBreakdown4.TabIndex = 222
        Me.lbPercentBreakdown4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbItemCost7.AutoSize = True
        Me.lbItemCost7.Location = New System.Drawing.Point(388, 200)
        Me.lbItemCost7.Name = "lbItemCost7"
        Me.lbItemCost7.Size = New System.Drawing.Size(13, 13)
        Me.lbItemCost7.TabIndex = 185
        Me.lbItemCost7.Text = "0"
        Me.lbItemCost7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbPercentBreakdown3.AutoSize = True
        Me.lbPercentBreakdown3.Location = New System.Drawing.Point(252, 99)
        Me.lbPercentBreakdown3.Name = "lbPercentBreakdown3"
        Me.lbPercentBreakdown3.Size = New System.Drawing.Size(0, 13)
        Me.lbPercentBreakdown3.TabIndex = 221
        Me.lbPercentBreakdown3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.Location = New System.Drawing.Point(266, 22)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(56, 13)
        Me.Label84.TabIndex = 196
        Me.Label84.Text = "Element %"
        Me.lbPercentBreakdown2.AutoSize = True
        Me.lbPercentBreakdown2.Location = New System.Drawing.Point(252, 73)
        Me.lbPercentBreakdown2.Name = "lbPercentBreakdown2"
        Me.lbPercentBreakdown2.Size = New System.Drawing.Size(0, 13)
        Me.lbPercentBreakdown2.TabIndex = 220
        Me.lbPercentBreakdown2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbRevised1.AutoSize = True
        Me.lbRevised1.Location = New System.Drawing.Point(278, 46)
        Me.lbRevised1.Name = "lbRevised1"
        Me.lbRevised1.Size = New System.Drawing.Size(13, 13)
        Me.lbRevised1.TabIndex = 203
        Me.lbRevised1.Text = "0"
        Me.lbRevised1.Visible = False
        Me.lbPercentBreakdown1.AutoSize = True
        Me.lbPercentBreakdown1.Location = New System.Drawing.Point(252, 46)
        Me.lbPercentBreakdown1.Name = "lbPercentBreakdown1"
        Me.lbPercentBreakdown1.Size = New System.Drawing.Size(0, 13)
        Me.lbPercentBreakdown1.TabIndex = 219
        Me.lbPercentBreakdown1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbRevised2.AutoSize = True
        Me.lbRevised2.Location = New System.Drawing.Point(278, 73)
        Me.lbRevised2.Name = "lbRevised2"
        Me.lbRevised2.Size = New System.Drawing.Size(13, 13)
        Me.lbRevised2.TabIndex = 204
        Me.lbRevised2.Text = "0"
        Me.lbRevised2.Visible = False
        Me.lbRevised7.AutoSize = True
        Me.lbRevised7.Location = New System.Drawing.Point(278, 202)
        Me.lbRevised7.Name = "lbRevised7"
        Me.lbRevised7.Size = New System.Drawing.Size(13, 13)
        Me.lbRevised7.TabIndex = 209
        Me.lbRevised7.Text = "0"
        Me.lbRevised7.Visible = False
        Me.lbRevised3.AutoSize = True
        Me.lbRevised3.Location = New System.Drawing.Point(278, 99)
        Me.lbRevised3.Name = "lbRevised3"
        Me.lbRevised3.Size = New System.Drawing.Size(13, 13)
        Me.lbRevised3.TabIndex = 205
        Me.lbRevised3.Text = "0"
        Me.lbRevised3.Visible = False
        Me.lbRevised6.AutoSize = True
        Me.lbRevised6.Location = New System.Drawing.Point(278, 177)
        Me.lbRevised6.Name = "lbRevised6"
        Me.lbRevised6.Size = New System.Drawing.Size(13, 13)
        Me.lbRevised6.TabIndex = 208
        Me.lbRevised6.Text = "0"
        Me.lbRevised6.Visible = False
        Me.lbRevised4.AutoSize = True
        Me.lbRevised4.Location = New System.Drawing.Point(278, 125)
        Me.lbRevised4.Name = "lbRevised4"
        Me.lbRevised4.Size = New System.Drawing.Size(13, 13)
        Me.lbRevised4.TabIndex = 206
        Me.lbRevised4.Text = "0"
        Me.lbRevised4.Visible = False
        Me.lbRevised5.AutoSize = True
        Me.lbRevised5.Location = New System.Drawing.Point(278, 151)
        Me.lbRevised5.Name = "lbRevised5"
        Me.lbRevised5.Size = New System.Drawing.Size(13, 13)
        Me.lbRevised5.TabIndex = 207
        Me.lbRevised5.Text = "0"
        Me.lbRevised5.Visible = False
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.PictureBox4)
        Me.Panel1.Controls.Add(Me.UltraLabel5)
        Me.Panel1.Controls.Add(Me.Label86)
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(706, 64)
        Me.Panel1.TabIndex = 0
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(206, 6)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(17, 20)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox4.TabIndex = 85
        Me.PictureBox4.TabStop = False
        Me.UltraLabel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel5.Location = New System.Drawing.Point(7, 4)
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.Size = New System.Drawing.Size(194, 27)
        Me.UltraLabel5.TabIndex = 80
        Me.UltraLabel5.Text = "Element Percentages"
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(7, 34)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(488, 13)
        Me.Label86.TabIndex = 2
        Me.Label86.Text = "Depending on your display resolution, you may need to scroll down to access all da" & _
            "ta fields on this tab."
        Me.tabOutput.Controls.Add(Me.btDetailedReport)
        Me.tabOutput.Controls.Add(Me.btSummaryReport)
        Me.tabOutput.Controls.Add(Me.GroupBox11)
        Me.tabOutput.Controls.Add(Me.GroupBox10)
        Me.tabOutput.Controls.Add(Me.UltraGroupBox16)
        Me.tabOutput.Controls.Add(Me.Panel5)
        Me.tabOutput.Controls.Add(Me.Label88)
        Me.tabOutput.Location = New System.Drawing.Point(4, 22)
        Me.tabOutput.Name = "tabOutput"
        Me.tabOutput.Size = New System.Drawing.Size(709, 911)
        Me.tabOutput.TabIndex = 4
        Me.tabOutput.Text = "Output Summary"
        Me.tabOutput.UseVisualStyleBackColor = True
        Me.btDetailedReport.Location = New System.Drawing.Point(470, 848)
        Me.btDetailedReport.Name = "btDetailedReport"
        Me.btDetailedReport.Size = New System.Drawing.Size(230, 31)
        Me.btDetailedReport.TabIndex = 5
        Me.btDetailedReport.Text = "Print Detailed Report for this structure"
        Me.btSummaryReport.Location = New System.Drawing.Point(234, 848)
        Me.btSummaryReport.Name = "btSummaryReport"
        Me.btSummaryReport.Size = New System.Drawing.Size(230, 31)
        Me.btSummaryReport.TabIndex = 4
        Me.btSummaryReport.Text = "Print Summary Report for this structure"
        Me.GroupBox11.Controls.Add(Me.GroupBox8)
        Me.GroupBox11.Controls.Add(Me.GroupBox4)
        Me.GroupBox11.Location = New System.Drawing.Point(4, 540)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(699, 271)
        Me.GroupBox11.TabIndex = 3
        Me.GroupBox11.Text = "Optional User Entered Data"
        Me.GroupBox8.Controls.Add(Me.GroupBox9)
        Me.GroupBox8.Controls.Add(Me.GroupBox20)
        Me.GroupBox8.ForeColor = System.Drawing.Color.Black
        Me.GroupBox8.Location = New System.Drawing.Point(352, 25)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(336, 235)
        Me.GroupBox8.TabIndex = 6
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Cost of Damage Determination"
        Me.GroupBox9.Controls.Add(Me.tbContractorsEstimate)
        Me.GroupBox9.Controls.Add(Me.Label68)
        Me.GroupBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.GroupBox9.Location = New System.Drawing.Point(7, 23)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(244, 73)
        Me.GroupBox9.TabIndex = 2
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Contractor's Estimate of Damage"
        Me.tbContractorsEstimate.Location = New System.Drawing.Point(146, 30)
        Me.tbContractorsEstimate.Name = "tbContractorsEstimate"
        Me.tbContractorsEstimate.Size = New System.Drawing.Size(77, 20)
        Me.tbContractorsEstimate.TabIndex = 4
        Me.tbContractorsEstimate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(17, 33)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(112, 13)
        Me.Label68.TabIndex = 0
        Me.Label68.Text = "Contractor's Estimate :"
        Me.GroupBox20.Controls.Add(Me.tbCommunityEstimate)
        Me.GroupBox20.Controls.Add(Me.Label72)
        Me.GroupBox20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox20.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.GroupBox20.Location = New System.Drawing.Point(7, 146)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(244, 73)
        Me.GroupBox20.TabIndex = 3
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Community's Estimate of Damage"
        Me.tbCommunityEstimate.Location = New System.Drawing.Point(146, 32)
        Me.tbCommunityEstimate.Name = "tbCommunityEstimate"
        Me.tbCommunityEstimate.Size = New System.Drawing.Size(77, 20)
        Me.tbCommunityEstimate.TabIndex = 5
        Me.tbCommunityEstimate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(9, 35)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(114, 13)
        Me.Label72.TabIndex = 0
        Me.Label72.Text = "Community's Estimate :"
        Me.GroupBox4.Controls.Add(Me.GroupBox12)
        Me.GroupBox4.Controls.Add(Me.GroupBox13)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Black
        Me.GroupBox4.Location = New System.Drawing.Point(11, 25)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(335, 235)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Market Value Determination"
        Me.GroupBox12.Controls.Add(Me.tbProfessionalAppraisal)
        Me.GroupBox12.Controls.Add(Me.Label213)
        Me.GroupBox12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox12.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.GroupBox12.Location = New System.Drawing.Point(5, 30)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(256, 55)
        Me.GroupBox12.TabIndex = 0
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Professional Market Appraisal "
        Me.tbProfessionalAppraisal.Location = New System.Drawing.Point(161, 22)
        Me.tbProfessionalAppraisal.Name = "tbProfessionalAppraisal"
        Me.tbProfessionalAppraisal.Size = New System.Drawing.Size(91, 20)
        Me.tbProfessionalAppraisal.TabIndex = 1
        Me.tbProfessionalAppraisal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label213.AutoSize = True
        Me.Label213.Location = New System.Drawing.Point(7, 25)
        Me.Label213.Name = "Label213"
        Me.Label213.Size = New System.Drawing.Size(155, 13)
        Me.Label213.TabIndex = 0
        Me.Label213.Text = "Professional Market Appraisal  :"
        Me.GroupBox13.Controls.Add(Me.pbHelpTax)
        Me.GroupBox13.Controls.Add(Me.tbFactorAdjustment)
        Me.GroupBox13.Controls.Add(Me.lbAdjTaxAssessment)
        Me.GroupBox13.Controls.Add(Me.tbTaxAssessment)
        Me.GroupBox13.Controls.Add(Me.Label216)
        Me.GroupBox13.Controls.Add(Me.Label215)
        Me.GroupBox13.Controls.Add(Me.Label214)
        Me.GroupBox13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox13.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.GroupBox13.Location = New System.Drawing.Point(5, 87)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(256, 134)
        Me.GroupBox13.TabIndex = 1
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Adj. Tax Assessed Value "
        Me.pbHelpTax.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbHelpTax.Image = CType(resources.GetObject("pbHelpTax.Image"), System.Drawing.Image)
        Me.pbHelpTax.Location = New System.Drawing.Point(161, 59)
        Me.pbHelpTax.Name = "pbHelpTax"
        Me.pbHelpTax.Size = New System.Drawing.Size(17, 20)
        Me.pbHelpTax.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbHelpTax.TabIndex = 80
        Me.pbHelpTax.TabStop = False
        Me.tbFactorAdjustment.Location = New System.Drawing.Point(186, 59)
        Me.tbFactorAdjustment.Name = "tbFactorAdjustment"
        Me.tbFactorAdjustment.Size = New System.Drawing.Size(53, 20)
        Me.tbFactorAdjustment.TabIndex = 3
        Me.tbFactorAdjustment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lbAdjTaxAssessment.AutoSize = True
        Me.lbAdjTaxAssessment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAdjTaxAssessment.Location = New System.Drawing.Point(159, 93)
        Me.lbAdjTaxAssessment.Name = "lbAdjTaxAssessment"
        Me.lbAdjTaxAssessment.Size = New System.Drawing.Size(95, 13)
        Me.lbAdjTaxAssessment.TabIndex = 2
        Me.lbAdjTaxAssessment.Text = "                      "
        Me.tbTaxAssessment.Location = New System.Drawing.Point(162, 24)
        Me.tbTaxAssessment.Name = "tbTaxAssessment"
        Me.tbTaxAssessment.Size = New System.Drawing.Size(77, 20)
        Me.tbTaxAssessment.TabIndex = 2
        Me.tbTaxAssessment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label216.AutoSize = True
        Me.Label216.Location = New System.Drawing.Point(6, 93)
        Me.Label216.Name = "Label216"
        Me.Label216.Size = New System.Drawing.Size(153, 13)
        Me.Label216.TabIndex = 2
        Me.Label216.Text = "Adjusted Tax Assessed Value :"
        Me.Label215.AutoSize = True
        Me.Label215.Location = New System.Drawing.Point(6, 62)
        Me.Label215.Name = "Label215"
        Me.Label215.Size = New System.Drawing.Size(98, 13)
        Me.Label215.TabIndex = 1
        Me.Label215.Text = "Factor Adjustment :"
        Me.Label214.AutoSize = True
        Me.Label214.Location = New System.Drawing.Point(6, 31)
        Me.Label214.Name = "Label214"
        Me.Label214.Size = New System.Drawing.Size(112, 13)
        Me.Label214.TabIndex = 0
        Me.Label214.Text = "Tax Assessed Value  :"
        Me.GroupBox10.Controls.Add(Me.LinkLabel1)
        Me.GroupBox10.Controls.Add(Me.Label200)
        Me.GroupBox10.Controls.Add(Me.tbPreExistingImprovement)
        Me.GroupBox10.Controls.Add(Me.Label201)
        Me.GroupBox10.Controls.Add(Me.lbRepairReconstructionOST)
    End Sub

End Class
