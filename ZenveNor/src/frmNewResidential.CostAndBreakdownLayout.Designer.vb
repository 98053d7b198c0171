Partial Class frmNewResidential
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewResidential))
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.tbRefinement2UnitCost.Size = New System.Drawing.Size(83, 21)
        Me.tbRefinement2UnitCost.TabIndex = 7
        Me.lbRefinement3Name.AutoSize = True
        Me.lbRefinement3Name.Location = New System.Drawing.Point(31, 104)
        Me.lbRefinement3Name.Name = "lbRefinement3Name"
        Me.lbRefinement3Name.Size = New System.Drawing.Size(130, 13)
        Me.lbRefinement3Name.TabIndex = 6
        Me.lbRefinement3Name.Text = "                                         "
        Me.tbRefinement1UnitCost.Location = New System.Drawing.Point(385, 46)
        Me.tbRefinement1UnitCost.Name = "tbRefinement1UnitCost"
        Me.tbRefinement1UnitCost.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.tbRefinement1UnitCost.Size = New System.Drawing.Size(83, 21)
        Me.tbRefinement1UnitCost.SpinWrap = True
        Me.tbRefinement1UnitCost.TabIndex = 5
        Me.lbRefinement4Name.AutoSize = True
        Me.lbRefinement4Name.Location = New System.Drawing.Point(32, 130)
        Me.lbRefinement4Name.Name = "lbRefinement4Name"
        Me.lbRefinement4Name.Size = New System.Drawing.Size(130, 13)
        Me.lbRefinement4Name.TabIndex = 7
        Me.lbRefinement4Name.Text = "                                         "
        Me.lbRefinement7ItemCost.AutoSize = True
        Me.lbRefinement7ItemCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRefinement7ItemCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbRefinement7ItemCost.Location = New System.Drawing.Point(486, 208)
        Me.lbRefinement7ItemCost.Name = "lbRefinement7ItemCost"
        Me.lbRefinement7ItemCost.Size = New System.Drawing.Size(14, 13)
        Me.lbRefinement7ItemCost.TabIndex = 51
        Me.lbRefinement7ItemCost.Text = "0"
        Me.lbRefinement7ItemCost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbRefinement5Name.AutoSize = True
        Me.lbRefinement5Name.Location = New System.Drawing.Point(31, 156)
        Me.lbRefinement5Name.Name = "lbRefinement5Name"
        Me.lbRefinement5Name.Size = New System.Drawing.Size(130, 13)
        Me.lbRefinement5Name.TabIndex = 8
        Me.lbRefinement5Name.Text = "                                         "
        Me.lbRefinement6ItemCost.AutoSize = True
        Me.lbRefinement6ItemCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRefinement6ItemCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbRefinement6ItemCost.Location = New System.Drawing.Point(486, 182)
        Me.lbRefinement6ItemCost.Name = "lbRefinement6ItemCost"
        Me.lbRefinement6ItemCost.Size = New System.Drawing.Size(14, 13)
        Me.lbRefinement6ItemCost.TabIndex = 50
        Me.lbRefinement6ItemCost.Text = "0"
        Me.lbRefinement6ItemCost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbRefinement6Name.AutoSize = True
        Me.lbRefinement6Name.Location = New System.Drawing.Point(31, 182)
        Me.lbRefinement6Name.Name = "lbRefinement6Name"
        Me.lbRefinement6Name.Size = New System.Drawing.Size(130, 13)
        Me.lbRefinement6Name.TabIndex = 9
        Me.lbRefinement6Name.Text = "                                         "
        Me.lbRefinement5ItemCost.AutoSize = True
        Me.lbRefinement5ItemCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRefinement5ItemCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbRefinement5ItemCost.Location = New System.Drawing.Point(486, 156)
        Me.lbRefinement5ItemCost.Name = "lbRefinement5ItemCost"
        Me.lbRefinement5ItemCost.Size = New System.Drawing.Size(14, 13)
        Me.lbRefinement5ItemCost.TabIndex = 49
        Me.lbRefinement5ItemCost.Text = "0"
        Me.lbRefinement5ItemCost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbRefinement7Name.AutoSize = True
        Me.lbRefinement7Name.Location = New System.Drawing.Point(32, 208)
        Me.lbRefinement7Name.Name = "lbRefinement7Name"
        Me.lbRefinement7Name.Size = New System.Drawing.Size(130, 13)
        Me.lbRefinement7Name.TabIndex = 10
        Me.lbRefinement7Name.Text = "                                         "
        Me.lbRefinement4ItemCost.AutoSize = True
        Me.lbRefinement4ItemCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRefinement4ItemCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbRefinement4ItemCost.Location = New System.Drawing.Point(486, 130)
        Me.lbRefinement4ItemCost.Name = "lbRefinement4ItemCost"
        Me.lbRefinement4ItemCost.Size = New System.Drawing.Size(14, 13)
        Me.lbRefinement4ItemCost.TabIndex = 48
        Me.lbRefinement4ItemCost.Text = "0"
        Me.lbRefinement4ItemCost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label90.AutoSize = True
        Me.Label90.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label90.Location = New System.Drawing.Point(323, 30)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(31, 13)
        Me.Label90.TabIndex = 14
        Me.Label90.Text = "Units"
        Me.lbRefinement3ItemCost.AutoSize = True
        Me.lbRefinement3ItemCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRefinement3ItemCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbRefinement3ItemCost.Location = New System.Drawing.Point(486, 104)
        Me.lbRefinement3ItemCost.Name = "lbRefinement3ItemCost"
        Me.lbRefinement3ItemCost.Size = New System.Drawing.Size(14, 13)
        Me.lbRefinement3ItemCost.TabIndex = 47
        Me.lbRefinement3ItemCost.Text = "0"
        Me.lbRefinement3ItemCost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tbRefinement1Qty.Location = New System.Drawing.Point(220, 49)
        Me.tbRefinement1Qty.Name = "tbRefinement1Qty"
        Me.tbRefinement1Qty.Size = New System.Drawing.Size(84, 20)
        Me.tbRefinement1Qty.TabIndex = 4
        Me.lbRefinement2ItemCost.AutoSize = True
        Me.lbRefinement2ItemCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRefinement2ItemCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbRefinement2ItemCost.Location = New System.Drawing.Point(486, 78)
        Me.lbRefinement2ItemCost.Name = "lbRefinement2ItemCost"
        Me.lbRefinement2ItemCost.Size = New System.Drawing.Size(14, 13)
        Me.lbRefinement2ItemCost.TabIndex = 46
        Me.lbRefinement2ItemCost.Text = "0"
        Me.lbRefinement2ItemCost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tbRefinement2Qty.Location = New System.Drawing.Point(220, 73)
        Me.tbRefinement2Qty.Name = "tbRefinement2Qty"
        Me.tbRefinement2Qty.Size = New System.Drawing.Size(84, 20)
        Me.tbRefinement2Qty.TabIndex = 6
        Me.lbRefinement1ItemCost.AutoSize = True
        Me.lbRefinement1ItemCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRefinement1ItemCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbRefinement1ItemCost.Location = New System.Drawing.Point(486, 52)
        Me.lbRefinement1ItemCost.Name = "lbRefinement1ItemCost"
        Me.lbRefinement1ItemCost.Size = New System.Drawing.Size(14, 13)
        Me.lbRefinement1ItemCost.TabIndex = 45
        Me.lbRefinement1ItemCost.Text = "0"
        Me.lbRefinement1ItemCost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tbRefinement3Qty.Location = New System.Drawing.Point(220, 99)
        Me.tbRefinement3Qty.Name = "tbRefinement3Qty"
        Me.tbRefinement3Qty.Size = New System.Drawing.Size(84, 20)
        Me.tbRefinement3Qty.TabIndex = 8
        Me.lbRefinement7Units.AutoSize = True
        Me.lbRefinement7Units.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbRefinement7Units.Location = New System.Drawing.Point(326, 208)
        Me.lbRefinement7Units.Name = "lbRefinement7Units"
        Me.lbRefinement7Units.Size = New System.Drawing.Size(28, 13)
        Me.lbRefinement7Units.TabIndex = 31
        Me.lbRefinement7Units.Text = "       "
        Me.tbRefinement4Qty.Location = New System.Drawing.Point(220, 125)
        Me.tbRefinement4Qty.Name = "tbRefinement4Qty"
        Me.tbRefinement4Qty.Size = New System.Drawing.Size(84, 20)
        Me.tbRefinement4Qty.TabIndex = 10
        Me.lbRefinement6Units.AutoSize = True
        Me.lbRefinement6Units.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbRefinement6Units.Location = New System.Drawing.Point(326, 182)
        Me.lbRefinement6Units.Name = "lbRefinement6Units"
        Me.lbRefinement6Units.Size = New System.Drawing.Size(28, 13)
        Me.lbRefinement6Units.TabIndex = 30
        Me.lbRefinement6Units.Text = "       "
        Me.tbRefinement5Qty.Location = New System.Drawing.Point(220, 151)
        Me.tbRefinement5Qty.Name = "tbRefinement5Qty"
        Me.tbRefinement5Qty.Size = New System.Drawing.Size(84, 20)
        Me.tbRefinement5Qty.TabIndex = 12
        Me.lbRefinement5Units.AutoSize = True
        Me.lbRefinement5Units.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbRefinement5Units.Location = New System.Drawing.Point(326, 156)
        Me.lbRefinement5Units.Name = "lbRefinement5Units"
        Me.lbRefinement5Units.Size = New System.Drawing.Size(28, 13)
        Me.lbRefinement5Units.TabIndex = 29
        Me.lbRefinement5Units.Text = "       "
        Me.tbRefinement6Qty.Location = New System.Drawing.Point(220, 177)
        Me.tbRefinement6Qty.Name = "tbRefinement6Qty"
        Me.tbRefinement6Qty.Size = New System.Drawing.Size(84, 20)
        Me.tbRefinement6Qty.TabIndex = 14
        Me.lbRefinement4Units.AutoSize = True
        Me.lbRefinement4Units.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbRefinement4Units.Location = New System.Drawing.Point(326, 130)
        Me.lbRefinement4Units.Name = "lbRefinement4Units"
        Me.lbRefinement4Units.Size = New System.Drawing.Size(28, 13)
        Me.lbRefinement4Units.TabIndex = 28
        Me.lbRefinement4Units.Text = "       "
        Me.tbRefinement7Qty.Location = New System.Drawing.Point(221, 203)
        Me.tbRefinement7Qty.Name = "tbRefinement7Qty"
        Me.tbRefinement7Qty.Size = New System.Drawing.Size(84, 20)
        Me.tbRefinement7Qty.TabIndex = 16
        Me.lbRefinement3Units.AutoSize = True
        Me.lbRefinement3Units.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbRefinement3Units.Location = New System.Drawing.Point(326, 104)
        Me.lbRefinement3Units.Name = "lbRefinement3Units"
        Me.lbRefinement3Units.Size = New System.Drawing.Size(28, 13)
        Me.lbRefinement3Units.TabIndex = 27
        Me.lbRefinement3Units.Text = "       "
        Me.lbRefinement1Units.AutoSize = True
        Me.lbRefinement1Units.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbRefinement1Units.Location = New System.Drawing.Point(326, 52)
        Me.lbRefinement1Units.Name = "lbRefinement1Units"
        Me.lbRefinement1Units.Size = New System.Drawing.Size(28, 13)
        Me.lbRefinement1Units.TabIndex = 25
        Me.lbRefinement1Units.Text = "       "
        Me.lbRefinement2Units.AutoSize = True
        Me.lbRefinement2Units.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbRefinement2Units.Location = New System.Drawing.Point(326, 78)
        Me.lbRefinement2Units.Name = "lbRefinement2Units"
        Me.lbRefinement2Units.Size = New System.Drawing.Size(28, 13)
        Me.lbRefinement2Units.TabIndex = 26
        Me.lbRefinement2Units.Text = "       "
        Me.UltraGroupBox7.Controls.Add(Me.btCalculator)
        Me.UltraGroupBox7.Controls.Add(Me.tbLocalMultiplier)
        Me.UltraGroupBox7.Controls.Add(Me.tbBaseCostPerSF)
        Me.UltraGroupBox7.Controls.Add(Me.Label70)
        Me.UltraGroupBox7.Controls.Add(Me.tbTotalSquareFoot)
        Me.UltraGroupBox7.Controls.Add(Me.Label71)
        Me.UltraGroupBox7.Controls.Add(Me.Label7)
        Me.UltraGroupBox7.Controls.Add(Me.Label73)
        Me.UltraGroupBox7.Controls.Add(Me.pbCostPerSFHelp)
        Me.UltraGroupBox7.Controls.Add(Me.lbBaseCost)
        Me.UltraGroupBox7.Controls.Add(Me.Label75)
        Me.UltraGroupBox7.Controls.Add(Me.pbGeoAdjHelp)
        Me.UltraGroupBox7.Location = New System.Drawing.Point(0, 63)
        Me.UltraGroupBox7.Name = "UltraGroupBox7"
        Me.UltraGroupBox7.Size = New System.Drawing.Size(703, 125)
        Me.UltraGroupBox7.TabIndex = 10
        Me.UltraGroupBox7.Text = "Square Footage"
        Appearance4.Image = CType(resources.GetObject("Appearance1.Image"), Object)
        Appearance4.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Appearance4.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance4.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.btCalculator.Appearance = Appearance4
        Me.btCalculator.ImageSize = New System.Drawing.Size(35, 35)
        Me.btCalculator.Location = New System.Drawing.Point(60, 32)
        Me.btCalculator.Name = "btCalculator"
        Me.btCalculator.Size = New System.Drawing.Size(60, 55)
        Me.btCalculator.TabIndex = 80
        Me.tbLocalMultiplier.Location = New System.Drawing.Point(209, 86)
        Me.tbLocalMultiplier.Name = "tbLocalMultiplier"
        Me.tbLocalMultiplier.Size = New System.Drawing.Size(84, 20)
        Me.tbLocalMultiplier.TabIndex = 3
        Me.tbLocalMultiplier.Text = "0"
        Me.tbLocalMultiplier.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tbBaseCostPerSF.Location = New System.Drawing.Point(209, 41)
        Me.tbBaseCostPerSF.Name = "tbBaseCostPerSF"
        Me.tbBaseCostPerSF.Size = New System.Drawing.Size(84, 20)
        Me.tbBaseCostPerSF.TabIndex = 2
        Me.tbBaseCostPerSF.Text = "0"
        Me.tbBaseCostPerSF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label70.Location = New System.Drawing.Point(374, 44)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(172, 21)
        Me.Label70.TabIndex = 51
        Me.Label70.Text = "Total Square Footage"
        Me.tbTotalSquareFoot.AcceptsReturn = True
        Me.tbTotalSquareFoot.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tbTotalSquareFoot.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbTotalSquareFoot.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalSquareFoot.Location = New System.Drawing.Point(555, 44)
        Me.tbTotalSquareFoot.Name = "tbTotalSquareFoot"
        Me.tbTotalSquareFoot.ReadOnly = True
        Me.tbTotalSquareFoot.Size = New System.Drawing.Size(127, 22)
        Me.tbTotalSquareFoot.TabIndex = 0
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label71.Location = New System.Drawing.Point(206, 25)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(101, 13)
        Me.Label71.TabIndex = 52
        Me.Label71.Text = "Base Cost per Sq Ft"
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(12, 94)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(170, 13)
        Me.Label7.TabIndex = 60
        Me.Label7.Text = "Calculate or Enter Square Footage"
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label73.Location = New System.Drawing.Point(206, 70)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(117, 13)
        Me.Label73.TabIndex = 54
        Me.Label73.Text = "Geographic Adjustment"
        Me.pbCostPerSFHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbCostPerSFHelp.Image = CType(resources.GetObject("pbCostPerSFHelp.Image"), System.Drawing.Image)
        Me.pbCostPerSFHelp.Location = New System.Drawing.Point(309, 21)
        Me.pbCostPerSFHelp.Name = "pbCostPerSFHelp"
        Me.pbCostPerSFHelp.Size = New System.Drawing.Size(17, 20)
        Me.pbCostPerSFHelp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbCostPerSFHelp.TabIndex = 78
        Me.pbCostPerSFHelp.TabStop = False
        Me.lbBaseCost.AutoSize = True
        Me.lbBaseCost.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbBaseCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbBaseCost.Location = New System.Drawing.Point(548, 86)
        Me.lbBaseCost.Name = "lbBaseCost"
        Me.lbBaseCost.Size = New System.Drawing.Size(23, 21)
        Me.lbBaseCost.TabIndex = 4
        Me.lbBaseCost.Text = " 0"
        Me.lbBaseCost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label75.Location = New System.Drawing.Point(503, 86)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(43, 21)
        Me.Label75.TabIndex = 55
        Me.Label75.Text = "Cost"
        Me.pbGeoAdjHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbGeoAdjHelp.Image = CType(resources.GetObject("pbGeoAdjHelp.Image"), System.Drawing.Image)
        Me.pbGeoAdjHelp.Location = New System.Drawing.Point(325, 67)
        Me.pbGeoAdjHelp.Name = "pbGeoAdjHelp"
        Me.pbGeoAdjHelp.Size = New System.Drawing.Size(17, 20)
        Me.pbGeoAdjHelp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbGeoAdjHelp.TabIndex = 79
        Me.pbGeoAdjHelp.TabStop = False
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.Controls.Add(Me.UltraLabel4)
        Me.Panel4.Controls.Add(Me.Label83)
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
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
        Me.Label83.Text = "Depending on your display resolution, you may need to scroll down to access all " & _
            "data fields on this tab."
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(300, 870)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(0, 13)
        Me.Label4.TabIndex = 8
        Me.tabBreakdown.Controls.Add(Me.UltraGroupBox11)
        Me.tabBreakdown.Controls.Add(Me.Panel5)
        Me.tabBreakdown.Location = New System.Drawing.Point(4, 22)
        Me.tabBreakdown.Name = "tabBreakdown"
        Me.tabBreakdown.Size = New System.Drawing.Size(709, 911)
        Me.tabBreakdown.TabIndex = 3
        Me.tabBreakdown.Text = "Element Percentages"
        Me.tabBreakdown.UseVisualStyleBackColor = True
        Me.UltraGroupBox11.Controls.Add(Me.pbElement1)
        Me.UltraGroupBox11.Controls.Add(Me.Label63)
        Me.UltraGroupBox11.Controls.Add(Me.tbPercentDamaged1)
        Me.UltraGroupBox11.Controls.Add(Me.lbTotalReplacementCost)
        Me.UltraGroupBox11.Controls.Add(Me.tbPercentDamaged2)
        Me.UltraGroupBox11.Controls.Add(Me.tbPercentDamaged3)
        Me.UltraGroupBox11.Controls.Add(Me.tbPercentDamaged4)
        Me.UltraGroupBox11.Controls.Add(Me.tbPercentDamaged5)
        Me.UltraGroupBox11.Controls.Add(Me.tbPercentDamaged6)
        Me.UltraGroupBox11.Controls.Add(Me.tbPercentDamaged7)
        Me.UltraGroupBox11.Controls.Add(Me.tbPercentDamaged8)
        Me.UltraGroupBox11.Controls.Add(Me.tbPercentDamaged9)
        Me.UltraGroupBox11.Controls.Add(Me.tbPercentDamaged10)
        Me.UltraGroupBox11.Controls.Add(Me.tbPercentDamaged11)
        Me.UltraGroupBox11.Controls.Add(Me.tbPercentDamaged12)
        Me.UltraGroupBox11.Controls.Add(Me.Label61)
        Me.UltraGroupBox11.Controls.Add(Me.Label62)
        Me.UltraGroupBox11.Controls.Add(Me.Label64)
        Me.UltraGroupBox11.Controls.Add(Me.Label66)
        Me.UltraGroupBox11.Controls.Add(Me.Label69)
        Me.UltraGroupBox11.Controls.Add(Me.lbItem1Name)
        Me.UltraGroupBox11.Controls.Add(Me.lbItem2Name)
        Me.UltraGroupBox11.Controls.Add(Me.lbItem3Name)
        Me.UltraGroupBox11.Controls.Add(Me.lbItem4Name)
        Me.UltraGroupBox11.Controls.Add(Me.lbItem5Name)
        Me.UltraGroupBox11.Controls.Add(Me.lbItem6Name)
        Me.UltraGroupBox11.Controls.Add(Me.lbItem7Name)
        Me.UltraGroupBox11.Controls.Add(Me.lbItem8Name)
        Me.UltraGroupBox11.Controls.Add(Me.lbItem9Name)
        Me.UltraGroupBox11.Controls.Add(Me.lbItem10Name)
        Me.UltraGroupBox11.Controls.Add(Me.Label85)
        Me.UltraGroupBox11.Controls.Add(Me.lbItem11Name)
        Me.UltraGroupBox11.Controls.Add(Me.lbItem12Name)
        Me.UltraGroupBox11.Controls.Add(Me.lbDamageValues1)
        Me.UltraGroupBox11.Controls.Add(Me.lbPercentBreakdown12)
        Me.UltraGroupBox11.Controls.Add(Me.lbDamageValues12)
        Me.UltraGroupBox11.Controls.Add(Me.lbPercentBreakdown11)
        Me.UltraGroupBox11.Controls.Add(Me.lbDamageValues11)
        Me.UltraGroupBox11.Controls.Add(Me.lbPercentBreakdown10)
        Me.UltraGroupBox11.Controls.Add(Me.lbDamageValues10)
        Me.UltraGroupBox11.Controls.Add(Me.lbPercentBreakdown9)
        Me.UltraGroupBox11.Controls.Add(Me.lbDamageValues9)
        Me.UltraGroupBox11.Controls.Add(Me.lbPercentBreakdown8)
        Me.UltraGroupBox11.Controls.Add(Me.lbDamageValues8)
        Me.UltraGroupBox11.Controls.Add(Me.lbPercentBreakdown7)
        Me.UltraGroupBox11.Controls.Add(Me.lbDamageValues7)
        Me.UltraGroupBox11.Controls.Add(Me.lbPercentBreakdown6)
        Me.UltraGroupBox11.Controls.Add(Me.lbDamageValues6)
        Me.UltraGroupBox11.Controls.Add(Me.lbPercentBreakdown5)
        Me.UltraGroupBox11.Controls.Add(Me.lbDamageValues5)
        Me.UltraGroupBox11.Controls.Add(Me.lbPercentBreakdown4)
        Me.UltraGroupBox11.Controls.Add(Me.lbDamageValues4)
        Me.UltraGroupBox11.Controls.Add(Me.lbPercentBreakdown3)
        Me.UltraGroupBox11.Controls.Add(Me.lbDamageValues3)
        Me.UltraGroupBox11.Controls.Add(Me.lbPercentBreakdown2)
        Me.UltraGroupBox11.Controls.Add(Me.lbDamageValues2)
        Me.UltraGroupBox11.Controls.Add(Me.lbPercentBreakdown1)
        Me.UltraGroupBox11.Controls.Add(Me.lbTotalEstimatedDamages)
        Me.UltraGroupBox11.Controls.Add(Me.lbItemCost1)
        Me.UltraGroupBox11.Controls.Add(Me.lbItemCost2)
        Me.UltraGroupBox11.Controls.Add(Me.lbItemCost3)
        Me.UltraGroupBox11.Controls.Add(Me.lbItemCost4)
        Me.UltraGroupBox11.Controls.Add(Me.lbItemCost5)
        Me.UltraGroupBox11.Controls.Add(Me.lbItemCost6)
        Me.UltraGroupBox11.Controls.Add(Me.lbItemCost7)
        Me.UltraGroupBox11.Controls.Add(Me.lbItemCost8)
        Me.UltraGroupBox11.Controls.Add(Me.lbItemCost9)
        Me.UltraGroupBox11.Controls.Add(Me.lbItemCost10)
        Me.UltraGroupBox11.Controls.Add(Me.lbItemCost11)
        Me.UltraGroupBox11.Controls.Add(Me.lbItemCost12)
        Me.UltraGroupBox11.Controls.Add(Me.Label84)
        Me.UltraGroupBox11.Location = New System.Drawing.Point(3, 70)
        Me.UltraGroupBox11.Name = "UltraGroupBox11"
        Me.UltraGroupBox11.Size = New System.Drawing.Size(703, 481)
        Me.UltraGroupBox11.TabIndex = 1
        Me.UltraGroupBox11.Text = "Element Percentages"
        Me.pbElement1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbElement1.Image = CType(resources.GetObject("pbElement1.Image"), System.Drawing.Image)
        Me.pbElement1.Location = New System.Drawing.Point(107, 41)
        Me.pbElement1.Name = "pbElement1"
        Me.pbElement1.Size = New System.Drawing.Size(17, 20)
        Me.pbElement1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbElement1.TabIndex = 264
        Me.pbElement1.TabStop = False
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(74, 48)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(27, 13)
        Me.Label63.TabIndex = 107
        Me.Label63.Text = "Item"
        Me.tbPercentDamaged1.Location = New System.Drawing.Point(182, 66)
        Me.tbPercentDamaged1.Name = "tbPercentDamaged1"
        Me.tbPercentDamaged1.Size = New System.Drawing.Size(69, 20)
        Me.tbPercentDamaged1.TabIndex = 1
        Me.lbTotalReplacementCost.AutoSize = True
        Me.lbTotalReplacementCost.Location = New System.Drawing.Point(396, 387)
        Me.lbTotalReplacementCost.Name = "lbTotalReplacementCost"
        Me.lbTotalReplacementCost.Size = New System.Drawing.Size(13, 13)
        Me.lbTotalReplacementCost.TabIndex = 262
        Me.lbTotalReplacementCost.Text = "0"
        Me.tbPercentDamaged2.Location = New System.Drawing.Point(181, 92)
        Me.tbPercentDamaged2.Name = "tbPercentDamaged2"
        Me.tbPercentDamaged2.Size = New System.Drawing.Size(69, 20)
        Me.tbPercentDamaged2.TabIndex = 2
        Me.tbPercentDamaged3.Location = New System.Drawing.Point(181, 118)
        Me.tbPercentDamaged3.Name = "tbPercentDamaged3"
        Me.tbPercentDamaged3.Size = New System.Drawing.Size(69, 20)
        Me.tbPercentDamaged3.TabIndex = 3
        Me.tbPercentDamaged4.Location = New System.Drawing.Point(181, 144)
        Me.tbPercentDamaged4.Name = "tbPercentDamaged4"
        Me.tbPercentDamaged4.Size = New System.Drawing.Size(69, 20)
        Me.tbPercentDamaged4.TabIndex = 4
        Me.tbPercentDamaged5.Location = New System.Drawing.Point(181, 170)
        Me.tbPercentDamaged5.Name = "tbPercentDamaged5"
        Me.tbPercentDamaged5.Size = New System.Drawing.Size(69, 20)
        Me.tbPercentDamaged5.TabIndex = 5
        Me.tbPercentDamaged6.Location = New System.Drawing.Point(181, 196)
        Me.tbPercentDamaged6.Name = "tbPercentDamaged6"
        Me.tbPercentDamaged6.Size = New System.Drawing.Size(69, 20)
        Me.tbPercentDamaged6.TabIndex = 6
        Me.tbPercentDamaged7.Location = New System.Drawing.Point(181, 222)
        Me.tbPercentDamaged7.Name = "tbPercentDamaged7"
        Me.tbPercentDamaged7.Size = New System.Drawing.Size(69, 20)
        Me.tbPercentDamaged7.TabIndex = 7
        Me.tbPercentDamaged8.Location = New System.Drawing.Point(181, 248)
        Me.tbPercentDamaged8.Name = "tbPercentDamaged8"
        Me.tbPercentDamaged8.Size = New System.Drawing.Size(69, 20)
        Me.tbPercentDamaged8.TabIndex = 8
        Me.tbPercentDamaged9.Location = New System.Drawing.Point(181, 274)
        Me.tbPercentDamaged9.Name = "tbPercentDamaged9"
        Me.tbPercentDamaged9.Size = New System.Drawing.Size(69, 20)
        Me.tbPercentDamaged9.TabIndex = 9
        Me.tbPercentDamaged10.Location = New System.Drawing.Point(181, 300)
        Me.tbPercentDamaged10.Name = "tbPercentDamaged10"
        Me.tbPercentDamaged10.Size = New System.Drawing.Size(69, 20)
        Me.tbPercentDamaged10.TabIndex = 10
        Me.tbPercentDamaged11.Location = New System.Drawing.Point(182, 326)
        Me.tbPercentDamaged11.Name = "tbPercentDamaged11"
        Me.tbPercentDamaged11.Size = New System.Drawing.Size(69, 20)
        Me.tbPercentDamaged11.TabIndex = 11
        Me.tbPercentDamaged12.Location = New System.Drawing.Point(181, 352)
        Me.tbPercentDamaged12.Name = "tbPercentDamaged12"
        Me.tbPercentDamaged12.Size = New System.Drawing.Size(69, 20)
        Me.tbPercentDamaged12.TabIndex = 12
        Me.Label61.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(290, 430)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(244, 25)
        Me.Label61.TabIndex = 106
        Me.Label61.Text = "Total Estimated Damages :"
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(239, 387)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(127, 13)
        Me.Label62.TabIndex = 104
        Me.Label62.Text = "Total Replacement Cost :"
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(187, 48)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(64, 13)
        Me.Label64.TabIndex = 108
        Me.Label64.Text = "% Damaged"
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(406, 48)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(51, 13)
        Me.Label66.TabIndex = 110
        Me.Label66.Text = "Item Cost"
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(522, 48)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(82, 13)
        Me.Label69.TabIndex = 112
        Me.Label69.Text = "Damage Values"
        Me.lbItem1Name.Location = New System.Drawing.Point(7, 69)
        Me.lbItem1Name.Name = "lbItem1Name"
        Me.lbItem1Name.Size = New System.Drawing.Size(169, 13)
        Me.lbItem1Name.TabIndex = 113
        Me.lbItem1Name.Text = "                                            "
        Me.lbItem1Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbItem2Name.Location = New System.Drawing.Point(7, 96)
        Me.lbItem2Name.Name = "lbItem2Name"
        Me.lbItem2Name.Size = New System.Drawing.Size(169, 13)
        Me.lbItem2Name.TabIndex = 114
        Me.lbItem2Name.Text = "                                            "
        Me.lbItem2Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbItem3Name.Location = New System.Drawing.Point(7, 122)
        Me.lbItem3Name.Name = "lbItem3Name"
        Me.lbItem3Name.Size = New System.Drawing.Size(169, 13)
        Me.lbItem3Name.TabIndex = 115
        Me.lbItem3Name.Text = "                                            "
        Me.lbItem3Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbItem4Name.Location = New System.Drawing.Point(7, 148)
        Me.lbItem4Name.Name = "lbItem4Name"
        Me.lbItem4Name.Size = New System.Drawing.Size(169, 13)
        Me.lbItem4Name.TabIndex = 116
        Me.lbItem4Name.Text = "                                            "
        Me.lbItem4Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbItem5Name.Location = New System.Drawing.Point(7, 174)
        Me.lbItem5Name.Name = "lbItem5Name"
        Me.lbItem5Name.Size = New System.Drawing.Size(169, 13)
        Me.lbItem5Name.TabIndex = 117
        Me.lbItem5Name.Text = "                                            "
        Me.lbItem5Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbItem6Name.Location = New System.Drawing.Point(7, 199)
        Me.lbItem6Name.Name = "lbItem6Name"
        Me.lbItem6Name.Size = New System.Drawing.Size(169, 13)
        Me.lbItem6Name.TabIndex = 118
        Me.lbItem6Name.Text = "                                            "
        Me.lbItem6Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbItem7Name.Location = New System.Drawing.Point(7, 225)
        Me.lbItem7Name.Name = "lbItem7Name"
        Me.lbItem7Name.Size = New System.Drawing.Size(169, 13)
        Me.lbItem7Name.TabIndex = 119
        Me.lbItem7Name.Text = "                                            "
        Me.lbItem7Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbItem8Name.Location = New System.Drawing.Point(7, 252)
        Me.lbItem8Name.Name = "lbItem8Name"
        Me.lbItem8Name.Size = New System.Drawing.Size(169, 13)
        Me.lbItem8Name.TabIndex = 120
        Me.lbItem8Name.Text = "                                            "
        Me.lbItem8Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbItem9Name.Location = New System.Drawing.Point(7, 278)
        Me.lbItem9Name.Name = "lbItem9Name"
        Me.lbItem9Name.Size = New System.Drawing.Size(169, 13)
        Me.lbItem9Name.TabIndex = 121
        Me.lbItem9Name.Text = "                                            "
        Me.lbItem9Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbItem10Name.Location = New System.Drawing.Point(7, 304)
        Me.lbItem10Name.Name = "lbItem10Name"
        Me.lbItem10Name.Size = New System.Drawing.Size(169, 13)
        Me.lbItem10Name.TabIndex = 122
        Me.lbItem10Name.Text = "                                            "
        Me.lbItem10Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.Location = New System.Drawing.Point(346, 48)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(0, 13)
        Me.Label85.TabIndex = 236
        Me.Label85.Visible = False
        Me.lbItem11Name.Location = New System.Drawing.Point(7, 330)
        Me.lbItem11Name.Name = "lbItem11Name"
        Me.lbItem11Name.Size = New System.Drawing.Size(169, 13)
        Me.lbItem11Name.TabIndex = 123
        Me.lbItem11Name.Text = "                                            "
        Me.lbItem11Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbItem12Name.Location = New System.Drawing.Point(7, 356)
        Me.lbItem12Name.Name = "lbItem12Name"
        Me.lbItem12Name.Size = New System.Drawing.Size(172, 13)
        Me.lbItem12Name.TabIndex = 124
        Me.lbItem12Name.Text = "                                            "
        Me.lbItem12Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbDamageValues1.AutoSize = True
        Me.lbDamageValues1.Location = New System.Drawing.Point(531, 69)
        Me.lbDamageValues1.Name = "lbDamageValues1"
        Me.lbDamageValues1.Size = New System.Drawing.Size(43, 13)
        Me.lbDamageValues1.TabIndex = 161
        Me.lbDamageValues1.Text = "            "
        Me.lbPercentBreakdown12.AutoSize = True
        Me.lbPercentBreakdown12.Location = New System.Drawing.Point(286, 359)
        Me.lbPercentBreakdown12.Name = "lbPercentBreakdown12"
        Me.lbPercentBreakdown12.Size = New System.Drawing.Size(0, 13)
        Me.lbPercentBreakdown12.TabIndex = 230
        Me.lbPercentBreakdown12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbDamageValues12.AutoSize = True
        Me.lbDamageValues12.Location = New System.Drawing.Point(531, 356)
        Me.lbDamageValues12.Name = "lbDamageValues12"
        Me.lbDamageValues12.Size = New System.Drawing.Size(0, 13)
        Me.lbDamageValues12.TabIndex = 162
        Me.lbPercentBreakdown11.AutoSize = True
        Me.lbPercentBreakdown11.Location = New System.Drawing.Point(286, 333)
        Me.lbPercentBreakdown11.Name = "lbPercentBreakdown11"
        Me.lbPercentBreakdown11.Size = New System.Drawing.Size(0, 13)
        Me.lbPercentBreakdown11.TabIndex = 229
        Me.lbPercentBreakdown11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbDamageValues11.AutoSize = True
        Me.lbDamageValues11.Location = New System.Drawing.Point(531, 330)
        Me.lbDamageValues11.Name = "lbDamageValues11"
        Me.lbDamageValues11.Size = New System.Drawing.Size(0, 13)
        Me.lbDamageValues11.TabIndex = 163
        Me.lbPercentBreakdown10.AutoSize = True
        Me.lbPercentBreakdown10.Location = New System.Drawing.Point(286, 307)
        Me.lbPercentBreakdown10.Name = "lbPercentBreakdown10"
        Me.lbPercentBreakdown10.Size = New System.Drawing.Size(0, 13)
        Me.lbPercentBreakdown10.TabIndex = 228
        Me.lbPercentBreakdown10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbDamageValues10.AutoSize = True
        Me.lbDamageValues10.Location = New System.Drawing.Point(531, 304)
        Me.lbDamageValues10.Name = "lbDamageValues10"
        Me.lbDamageValues10.Size = New System.Drawing.Size(0, 13)
        Me.lbDamageValues10.TabIndex = 164
        Me.lbPercentBreakdown9.AutoSize = True
        Me.lbPercentBreakdown9.Location = New System.Drawing.Point(286, 281)
        Me.lbPercentBreakdown9.Name = "lbPercentBreakdown9"
        Me.lbPercentBreakdown9.Size = New System.Drawing.Size(0, 13)
        Me.lbPercentBreakdown9.TabIndex = 227
        Me.lbPercentBreakdown9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbDamageValues9.AutoSize = True
        Me.lbDamageValues9.Location = New System.Drawing.Point(531, 278)
        Me.lbDamageValues9.Name = "lbDamageValues9"
        Me.lbDamageValues9.Size = New System.Drawing.Size(0, 13)
        Me.lbDamageValues9.TabIndex = 165
        Me.lbPercentBreakdown8.AutoSize = True
        Me.lbPercentBreakdown8.Location = New System.Drawing.Point(286, 255)
        Me.lbPercentBreakdown8.Name = "lbPercentBreakdown8"
        Me.lbPercentBreakdown8.Size = New System.Drawing.Size(0, 13)
        Me.lbPercentBreakdown8.TabIndex = 226
        Me.lbPercentBreakdown8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbDamageValues8.AutoSize = True
        Me.lbDamageValues8.Location = New System.Drawing.Point(531, 252)
        Me.lbDamageValues8.Name = "lbDamageValues8"
        Me.lbDamageValues8.Size = New System.Drawing.Size(10, 13)
        Me.lbDamageValues8.TabIndex = 166
        Me.lbDamageValues8.Text = " "
        Me.lbPercentBreakdown7.AutoSize = True
        Me.lbPercentBreakdown7.Location = New System.Drawing.Point(286, 228)
        Me.lbPercentBreakdown7.Name = "lbPercentBreakdown7"
        Me.lbPercentBreakdown7.Size = New System.Drawing.Size(0, 13)
        Me.lbPercentBreakdown7.TabIndex = 225
        Me.lbPercentBreakdown7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbDamageValues7.AutoSize = True
        Me.lbDamageValues7.Location = New System.Drawing.Point(531, 225)
        Me.lbDamageValues7.Name = "lbDamageValues7"
        Me.lbDamageValues7.Size = New System.Drawing.Size(0, 13)
        Me.lbDamageValues7.TabIndex = 167
        Me.lbPercentBreakdown6.AutoSize = True
        Me.lbPercentBreakdown6.Location = New System.Drawing.Point(286, 202)
        Me.lbPercentBreakdown6.Name = "lbPercentBreakdown6"
        Me.lbPercentBreakdown6.Size = New System.Drawing.Size(0, 13)
        Me.lbPercentBreakdown6.TabIndex = 224
        Me.lbPercentBreakdown6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbDamageValues6.AutoSize = True
        Me.lbDamageValues6.Location = New System.Drawing.Point(531, 199)
        Me.lbDamageValues6.Name = "lbDamageValues6"
        Me.lbDamageValues6.Size = New System.Drawing.Size(0, 13)
        Me.lbDamageValues6.TabIndex = 168
        Me.lbPercentBreakdown5.AutoSize = True
        Me.lbPercentBreakdown5.Location = New System.Drawing.Point(286, 177)
        Me.lbPercentBreakdown5.Name = "lbPercentBreakdown5"
        Me.lbPercentBreakdown5.Size = New System.Drawing.Size(0, 13)
        Me.lbPercentBreakdown5.TabIndex = 223
        Me.lbPercentBreakdown5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbDamageValues5.AutoSize = True
        Me.lbDamageValues5.Location = New System.Drawing.Point(531, 174)
        Me.lbDamageValues5.Name = "lbDamageValues5"
        Me.lbDamageValues5.Size = New System.Drawing.Size(0, 13)
        Me.lbDamageValues5.TabIndex = 169
        Me.lbPercentBreakdown4.AutoSize = True
        Me.lbPercentBreakdown4.Location = New System.Drawing.Point(286, 151)
        Me.lbPercentBreakdown4.Name = "lbPercentBreakdown4"
        Me.lbPercentBreakdown4.Size = New System.Drawing.Size(0, 13)
        Me.lbPercentBreakdown4.TabIndex = 222
        Me.lbPercentBreakdown4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbDamageValues4.AutoSize = True
        Me.lbDamageValues4.Location = New System.Drawing.Point(531, 148)
        Me.lbDamageValues4.Name = "lbDamageValues4"
    End Sub

End Class
