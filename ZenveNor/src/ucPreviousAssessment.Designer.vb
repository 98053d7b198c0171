<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPreviousAssessment
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tbCommunityCost = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.tbCostUsed = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.tbContractorCost = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.tbComputedCost = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.tbValueUsed = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.tbAppraisalValue = New System.Windows.Forms.TextBox
        Me.tbTaxValue = New System.Windows.Forms.TextBox
        Me.tbComputedValue = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.tbDateOfInspection = New System.Windows.Forms.TextBox
        Me.tbInspectorPhoneNumber = New System.Windows.Forms.MaskedTextBox
        Me.tbInspectorName = New System.Windows.Forms.TextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.tbPercentDamaged = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.tbDamage = New System.Windows.Forms.TextBox
        Me.GroupBox22 = New System.Windows.Forms.GroupBox
        Me.tbDateOfDamage = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.tbDurationOfFlood = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.tbDepthOfFloodAboveFloor = New System.Windows.Forms.TextBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.tbHidden = New System.Windows.Forms.TextBox
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbCommunityCost
        '
        Me.tbCommunityCost.Location = New System.Drawing.Point(116, 77)
        Me.tbCommunityCost.Name = "tbCommunityCost"
        Me.tbCommunityCost.Size = New System.Drawing.Size(118, 20)
        Me.tbCommunityCost.TabIndex = 9
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.tbCostUsed)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.tbCommunityCost)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.tbContractorCost)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.tbComputedCost)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox3.Location = New System.Drawing.Point(325, 62)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(240, 161)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Cost of Repair"
        '
        'tbCostUsed
        '
        Me.tbCostUsed.Location = New System.Drawing.Point(19, 130)
        Me.tbCostUsed.Name = "tbCostUsed"
        Me.tbCostUsed.Size = New System.Drawing.Size(202, 20)
        Me.tbCostUsed.TabIndex = 12
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(61, 109)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(118, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Determination Used"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label7.Location = New System.Drawing.Point(3, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(61, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Computed :"
        '
        'tbContractorCost
        '
        Me.tbContractorCost.Location = New System.Drawing.Point(116, 46)
        Me.tbContractorCost.Name = "tbContractorCost"
        Me.tbContractorCost.Size = New System.Drawing.Size(118, 20)
        Me.tbContractorCost.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label6.Location = New System.Drawing.Point(3, 53)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Contractor :"
        '
        'tbComputedCost
        '
        Me.tbComputedCost.Location = New System.Drawing.Point(116, 15)
        Me.tbComputedCost.Name = "tbComputedCost"
        Me.tbComputedCost.Size = New System.Drawing.Size(118, 20)
        Me.tbComputedCost.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label5.Location = New System.Drawing.Point(3, 84)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Community :"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.tbValueUsed)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.tbAppraisalValue)
        Me.GroupBox2.Controls.Add(Me.tbTaxValue)
        Me.GroupBox2.Controls.Add(Me.tbComputedValue)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox2.Location = New System.Drawing.Point(9, 62)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(240, 161)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Value"
        '
        'tbValueUsed
        '
        Me.tbValueUsed.Location = New System.Drawing.Point(17, 130)
        Me.tbValueUsed.Name = "tbValueUsed"
        Me.tbValueUsed.Size = New System.Drawing.Size(202, 20)
        Me.tbValueUsed.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(52, 109)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(118, 13)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Determination Used"
        '
        'tbAppraisalValue
        '
        Me.tbAppraisalValue.Location = New System.Drawing.Point(116, 76)
        Me.tbAppraisalValue.Name = "tbAppraisalValue"
        Me.tbAppraisalValue.Size = New System.Drawing.Size(118, 20)
        Me.tbAppraisalValue.TabIndex = 4
        '
        'tbTaxValue
        '
        Me.tbTaxValue.Location = New System.Drawing.Point(116, 45)
        Me.tbTaxValue.Name = "tbTaxValue"
        Me.tbTaxValue.Size = New System.Drawing.Size(118, 20)
        Me.tbTaxValue.TabIndex = 4
        '
        'tbComputedValue
        '
        Me.tbComputedValue.Location = New System.Drawing.Point(116, 14)
        Me.tbComputedValue.Name = "tbComputedValue"
        Me.tbComputedValue.Size = New System.Drawing.Size(118, 20)
        Me.tbComputedValue.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label4.Location = New System.Drawing.Point(3, 83)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Appraisal :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label3.Location = New System.Drawing.Point(3, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Tax Assessment :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label2.Location = New System.Drawing.Point(3, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Computed :"
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.tbDateOfInspection)
        Me.GroupBox21.Controls.Add(Me.tbInspectorPhoneNumber)
        Me.GroupBox21.Controls.Add(Me.tbInspectorName)
        Me.GroupBox21.Controls.Add(Me.Label46)
        Me.GroupBox21.Controls.Add(Me.Label45)
        Me.GroupBox21.Controls.Add(Me.Label50)
        Me.GroupBox21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox21.Location = New System.Drawing.Point(4, 413)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(300, 168)
        Me.GroupBox21.TabIndex = 75
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Inspector Information"
        '
        'tbDateOfInspection
        '
        Me.tbDateOfInspection.Location = New System.Drawing.Point(107, 112)
        Me.tbDateOfInspection.Name = "tbDateOfInspection"
        Me.tbDateOfInspection.Size = New System.Drawing.Size(159, 20)
        Me.tbDateOfInspection.TabIndex = 35
        '
        'tbInspectorPhoneNumber
        '
        Me.tbInspectorPhoneNumber.Location = New System.Drawing.Point(107, 73)
        Me.tbInspectorPhoneNumber.Mask = "(999) 000-0000"
        Me.tbInspectorPhoneNumber.Name = "tbInspectorPhoneNumber"
        Me.tbInspectorPhoneNumber.Size = New System.Drawing.Size(159, 20)
        Me.tbInspectorPhoneNumber.TabIndex = 1
        '
        'tbInspectorName
        '
        Me.tbInspectorName.Location = New System.Drawing.Point(107, 36)
        Me.tbInspectorName.Name = "tbInspectorName"
        Me.tbInspectorName.Size = New System.Drawing.Size(159, 20)
        Me.tbInspectorName.TabIndex = 0
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(6, 38)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(75, 13)
        Me.Label46.TabIndex = 30
        Me.Label46.Text = "Inspected By: "
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(6, 76)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(98, 13)
        Me.Label45.TabIndex = 32
        Me.Label45.Text = "Inspector's Phone: "
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(6, 117)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(100, 13)
        Me.Label50.TabIndex = 34
        Me.Label50.Text = "Date of Inspection: "
        '
        'tbPercentDamaged
        '
        Me.tbPercentDamaged.Location = New System.Drawing.Point(195, 39)
        Me.tbPercentDamaged.Name = "tbPercentDamaged"
        Me.tbPercentDamaged.Size = New System.Drawing.Size(179, 20)
        Me.tbPercentDamaged.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(230, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Percent Damaged"
        '
        'tbDamage
        '
        Me.tbDamage.Location = New System.Drawing.Point(136, 48)
        Me.tbDamage.Name = "tbDamage"
        Me.tbDamage.Size = New System.Drawing.Size(168, 20)
        Me.tbDamage.TabIndex = 54
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.tbDamage)
        Me.GroupBox22.Controls.Add(Me.tbDateOfDamage)
        Me.GroupBox22.Controls.Add(Me.Label43)
        Me.GroupBox22.Controls.Add(Me.Label41)
        Me.GroupBox22.Controls.Add(Me.tbDurationOfFlood)
        Me.GroupBox22.Controls.Add(Me.Label40)
        Me.GroupBox22.Controls.Add(Me.tbDepthOfFloodAboveFloor)
        Me.GroupBox22.Controls.Add(Me.Label51)
        Me.GroupBox22.Controls.Add(Me.Label52)
        Me.GroupBox22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox22.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox22.Location = New System.Drawing.Point(4, 249)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(374, 158)
        Me.GroupBox22.TabIndex = 76
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "Damage Information"
        '
        'tbDateOfDamage
        '
        Me.tbDateOfDamage.Location = New System.Drawing.Point(136, 15)
        Me.tbDateOfDamage.Name = "tbDateOfDamage"
        Me.tbDateOfDamage.Size = New System.Drawing.Size(168, 20)
        Me.tbDateOfDamage.TabIndex = 53
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(5, 22)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(126, 13)
        Me.Label43.TabIndex = 16
        Me.Label43.Text = "Date Damage Occurred: "
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(5, 51)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(98, 13)
        Me.Label41.TabIndex = 20
        Me.Label41.Text = "Cause of Damage: "
        '
        'tbDurationOfFlood
        '
        Me.tbDurationOfFlood.Location = New System.Drawing.Point(136, 82)
        Me.tbDurationOfFlood.Name = "tbDurationOfFlood"
        Me.tbDurationOfFlood.Size = New System.Drawing.Size(168, 20)
        Me.tbDurationOfFlood.TabIndex = 2
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(5, 84)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(91, 13)
        Me.Label40.TabIndex = 22
        Me.Label40.Text = "Duration of flood: "
        '
        'tbDepthOfFloodAboveFloor
        '
        Me.tbDepthOfFloodAboveFloor.Location = New System.Drawing.Point(136, 120)
        Me.tbDepthOfFloodAboveFloor.Name = "tbDepthOfFloodAboveFloor"
        Me.tbDepthOfFloodAboveFloor.Size = New System.Drawing.Size(168, 20)
        Me.tbDepthOfFloodAboveFloor.TabIndex = 5
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(3, 117)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(86, 13)
        Me.Label51.TabIndex = 36
        Me.Label51.Text = "Est Flood Depth:"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(5, 130)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(109, 13)
        Me.Label52.TabIndex = 38
        Me.Label52.Text = "( feet above first floor)"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.tbPercentDamaged)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox1.Location = New System.Drawing.Point(4, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(601, 231)
        Me.GroupBox1.TabIndex = 77
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Percent Damaged"
        '
        'tbHidden
        '
        Me.tbHidden.Location = New System.Drawing.Point(335, 424)
        Me.tbHidden.Name = "tbHidden"
        Me.tbHidden.Size = New System.Drawing.Size(0, 20)
        Me.tbHidden.TabIndex = 78
        '
        'ucPreviousAssessment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tbHidden)
        Me.Controls.Add(Me.GroupBox21)
        Me.Controls.Add(Me.GroupBox22)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "ucPreviousAssessment"
        Me.Size = New System.Drawing.Size(608, 592)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbCommunityCost As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents tbCostUsed As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tbContractorCost As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tbComputedCost As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents tbValueUsed As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tbAppraisalValue As System.Windows.Forms.TextBox
    Friend WithEvents tbTaxValue As System.Windows.Forms.TextBox
    Friend WithEvents tbComputedValue As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents tbDateOfInspection As System.Windows.Forms.TextBox
    Friend WithEvents tbInspectorPhoneNumber As System.Windows.Forms.MaskedTextBox
    Friend WithEvents tbInspectorName As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents tbPercentDamaged As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbDamage As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Friend WithEvents tbDateOfDamage As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents tbDurationOfFlood As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents tbDepthOfFloodAboveFloor As System.Windows.Forms.TextBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents tbHidden As System.Windows.Forms.TextBox

End Class
