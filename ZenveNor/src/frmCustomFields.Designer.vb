<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCustomFields
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCustomFields))
        Me.cbCustomFields = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cbIsUnique = New System.Windows.Forms.CheckBox
        Me.cbDisplay = New System.Windows.Forms.CheckBox
        Me.tbNewName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.tbModifiyCFName = New System.Windows.Forms.TextBox
        Me.cbModifyAuto = New System.Windows.Forms.CheckBox
        Me.cbModifiyUnique = New System.Windows.Forms.CheckBox
        Me.gbCF3 = New System.Windows.Forms.GroupBox
        Me.cbADCF3Unique = New System.Windows.Forms.CheckBox
        Me.cbADCF3AD = New System.Windows.Forms.CheckBox
        Me.gbCF2 = New System.Windows.Forms.GroupBox
        Me.cbADCF2Unique = New System.Windows.Forms.CheckBox
        Me.cbADCF2AD = New System.Windows.Forms.CheckBox
        Me.gbCF1 = New System.Windows.Forms.GroupBox
        Me.cbADCF1Unique = New System.Windows.Forms.CheckBox
        Me.cbADCF1AD = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.btDelete = New Infragistics.Win.Misc.UltraButton
        Me.GroupBox2 = New Infragistics.Win.Misc.UltraGroupBox
        Me.btAddCustomField = New Infragistics.Win.Misc.UltraButton
        Me.GroupBox3 = New Infragistics.Win.Misc.UltraGroupBox
        Me.btUpdateCustomField = New Infragistics.Win.Misc.UltraButton
        Me.btSaveAuto = New Infragistics.Win.Misc.UltraButton
        Me.GroupBox4 = New Infragistics.Win.Misc.UltraGroupBox
        Me.gbCF3.SuspendLayout()
        Me.gbCF2.SuspendLayout()
        Me.gbCF1.SuspendLayout()
        CType(Me.GroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.GroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.GroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.GroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'cbCustomFields
        '
        Me.cbCustomFields.FormattingEnabled = True
        Me.cbCustomFields.Location = New System.Drawing.Point(26, 49)
        Me.cbCustomFields.Name = "cbCustomFields"
        Me.cbCustomFields.Size = New System.Drawing.Size(228, 21)
        Me.cbCustomFields.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(23, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "All Custom Fields"
        '
        'cbIsUnique
        '
        Me.cbIsUnique.AutoSize = True
        Me.cbIsUnique.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbIsUnique.Location = New System.Drawing.Point(15, 108)
        Me.cbIsUnique.Name = "cbIsUnique"
        Me.cbIsUnique.Size = New System.Drawing.Size(217, 17)
        Me.cbIsUnique.TabIndex = 4
        Me.cbIsUnique.Text = "Unique to each Property (No Duplicates)"
        Me.cbIsUnique.UseVisualStyleBackColor = True
        '
        'cbDisplay
        '
        Me.cbDisplay.AutoSize = True
        Me.cbDisplay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDisplay.Location = New System.Drawing.Point(15, 84)
        Me.cbDisplay.Name = "cbDisplay"
        Me.cbDisplay.Size = New System.Drawing.Size(128, 17)
        Me.cbDisplay.TabIndex = 3
        Me.cbDisplay.Text = "Automatically Display "
        Me.cbDisplay.UseVisualStyleBackColor = True
        '
        'tbNewName
        '
        Me.tbNewName.Location = New System.Drawing.Point(15, 48)
        Me.tbNewName.Name = "tbNewName"
        Me.tbNewName.Size = New System.Drawing.Size(228, 20)
        Me.tbNewName.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(15, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Name of Custom Field"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(7, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Name of Custom Field"
        '
        'tbModifiyCFName
        '
        Me.tbModifiyCFName.Location = New System.Drawing.Point(9, 52)
        Me.tbModifiyCFName.Name = "tbModifiyCFName"
        Me.tbModifiyCFName.Size = New System.Drawing.Size(228, 20)
        Me.tbModifiyCFName.TabIndex = 6
        '
        'cbModifyAuto
        '
        Me.cbModifyAuto.AutoSize = True
        Me.cbModifyAuto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbModifyAuto.Location = New System.Drawing.Point(257, 28)
        Me.cbModifyAuto.Name = "cbModifyAuto"
        Me.cbModifyAuto.Size = New System.Drawing.Size(128, 17)
        Me.cbModifyAuto.TabIndex = 7
        Me.cbModifyAuto.Text = "Automatically Display "
        Me.cbModifyAuto.UseVisualStyleBackColor = True
        '
        'cbModifiyUnique
        '
        Me.cbModifiyUnique.AutoSize = True
        Me.cbModifiyUnique.Location = New System.Drawing.Point(257, 54)
        Me.cbModifiyUnique.Name = "cbModifiyUnique"
        Me.cbModifiyUnique.Size = New System.Drawing.Size(141, 17)
        Me.cbModifiyUnique.TabIndex = 8
        Me.cbModifiyUnique.Text = "Unique to each Property"
        Me.cbModifiyUnique.UseVisualStyleBackColor = True
        '
        'gbCF3
        '
        Me.gbCF3.Controls.Add(Me.cbADCF3Unique)
        Me.gbCF3.Controls.Add(Me.cbADCF3AD)
        Me.gbCF3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCF3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.gbCF3.Location = New System.Drawing.Point(283, 19)
        Me.gbCF3.Name = "gbCF3"
        Me.gbCF3.Size = New System.Drawing.Size(135, 113)
        Me.gbCF3.TabIndex = 2
        Me.gbCF3.TabStop = False
        '
        'cbADCF3Unique
        '
        Me.cbADCF3Unique.AutoSize = True
        Me.cbADCF3Unique.Location = New System.Drawing.Point(7, 73)
        Me.cbADCF3Unique.Name = "cbADCF3Unique"
        Me.cbADCF3Unique.Size = New System.Drawing.Size(114, 17)
        Me.cbADCF3Unique.TabIndex = 3
        Me.cbADCF3Unique.Text = "Unique to Property"
        Me.cbADCF3Unique.UseVisualStyleBackColor = True
        '
        'cbADCF3AD
        '
        Me.cbADCF3AD.AutoSize = True
        Me.cbADCF3AD.Location = New System.Drawing.Point(6, 45)
        Me.cbADCF3AD.Name = "cbADCF3AD"
        Me.cbADCF3AD.Size = New System.Drawing.Size(125, 17)
        Me.cbADCF3AD.TabIndex = 2
        Me.cbADCF3AD.Text = "Automatically Display"
        Me.cbADCF3AD.UseVisualStyleBackColor = True
        '
        'gbCF2
        '
        Me.gbCF2.Controls.Add(Me.cbADCF2Unique)
        Me.gbCF2.Controls.Add(Me.cbADCF2AD)
        Me.gbCF2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCF2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.gbCF2.Location = New System.Drawing.Point(144, 19)
        Me.gbCF2.Name = "gbCF2"
        Me.gbCF2.Size = New System.Drawing.Size(135, 113)
        Me.gbCF2.TabIndex = 1
        Me.gbCF2.TabStop = False
        '
        'cbADCF2Unique
        '
        Me.cbADCF2Unique.AutoSize = True
        Me.cbADCF2Unique.Location = New System.Drawing.Point(4, 73)
        Me.cbADCF2Unique.Name = "cbADCF2Unique"
        Me.cbADCF2Unique.Size = New System.Drawing.Size(114, 17)
        Me.cbADCF2Unique.TabIndex = 2
        Me.cbADCF2Unique.Text = "Unique to Property"
        Me.cbADCF2Unique.UseVisualStyleBackColor = True
        '
        'cbADCF2AD
        '
        Me.cbADCF2AD.AutoSize = True
        Me.cbADCF2AD.Location = New System.Drawing.Point(4, 45)
        Me.cbADCF2AD.Name = "cbADCF2AD"
        Me.cbADCF2AD.Size = New System.Drawing.Size(125, 17)
        Me.cbADCF2AD.TabIndex = 1
        Me.cbADCF2AD.Text = "Automatically Display"
        Me.cbADCF2AD.UseVisualStyleBackColor = True
        '
        'gbCF1
        '
        Me.gbCF1.Controls.Add(Me.cbADCF1Unique)
        Me.gbCF1.Controls.Add(Me.cbADCF1AD)
        Me.gbCF1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCF1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.gbCF1.Location = New System.Drawing.Point(6, 19)
        Me.gbCF1.Name = "gbCF1"
        Me.gbCF1.Size = New System.Drawing.Size(135, 113)
        Me.gbCF1.TabIndex = 0
        Me.gbCF1.TabStop = False
        '
        'cbADCF1Unique
        '
        Me.cbADCF1Unique.AutoSize = True
        Me.cbADCF1Unique.Location = New System.Drawing.Point(7, 73)
        Me.cbADCF1Unique.Name = "cbADCF1Unique"
        Me.cbADCF1Unique.Size = New System.Drawing.Size(114, 17)
        Me.cbADCF1Unique.TabIndex = 1
        Me.cbADCF1Unique.Text = "Unique to Property"
        Me.cbADCF1Unique.UseVisualStyleBackColor = True
        '
        'cbADCF1AD
        '
        Me.cbADCF1AD.AutoSize = True
        Me.cbADCF1AD.Location = New System.Drawing.Point(7, 45)
        Me.cbADCF1AD.Name = "cbADCF1AD"
        Me.cbADCF1AD.Size = New System.Drawing.Size(125, 17)
        Me.cbADCF1AD.TabIndex = 0
        Me.cbADCF1AD.Text = "Automatically Display"
        Me.cbADCF1AD.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btDelete)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cbCustomFields)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(283, 121)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.Text = "Select Custom Field"
        '
        'btDelete
        '
        Me.btDelete.Location = New System.Drawing.Point(55, 82)
        Me.btDelete.Name = "btDelete"
        Me.btDelete.Size = New System.Drawing.Size(169, 23)
        Me.btDelete.TabIndex = 3
        Me.btDelete.Text = "Delete Selected Field"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btAddCustomField)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.cbIsUnique)
        Me.GroupBox2.Controls.Add(Me.tbNewName)
        Me.GroupBox2.Controls.Add(Me.cbDisplay)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 140)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(283, 181)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.Text = "New Custom Field"
        '
        'btAddCustomField
        '
        Me.btAddCustomField.Location = New System.Drawing.Point(108, 143)
        Me.btAddCustomField.Name = "btAddCustomField"
        Me.btAddCustomField.Size = New System.Drawing.Size(75, 23)
        Me.btAddCustomField.TabIndex = 6
        Me.btAddCustomField.Text = "Save"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GroupBox4)
        Me.GroupBox3.Controls.Add(Me.btUpdateCustomField)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.tbModifiyCFName)
        Me.GroupBox3.Controls.Add(Me.cbModifiyUnique)
        Me.GroupBox3.Controls.Add(Me.cbModifyAuto)
        Me.GroupBox3.Location = New System.Drawing.Point(299, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(437, 309)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.Text = "Modify Custom Field"
        '
        'btUpdateCustomField
        '
        Me.btUpdateCustomField.Location = New System.Drawing.Point(151, 83)
        Me.btUpdateCustomField.Name = "btUpdateCustomField"
        Me.btUpdateCustomField.Size = New System.Drawing.Size(125, 26)
        Me.btUpdateCustomField.TabIndex = 11
        Me.btUpdateCustomField.Text = "Save Custom Field"
        '
        'btSaveAuto
        '
        Me.btSaveAuto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btSaveAuto.Location = New System.Drawing.Point(104, 138)
        Me.btSaveAuto.Name = "btSaveAuto"
        Me.btSaveAuto.Size = New System.Drawing.Size(205, 25)
        Me.btSaveAuto.TabIndex = 11
        Me.btSaveAuto.Text = "Save Automatically Displayed"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btSaveAuto)
        Me.GroupBox4.Controls.Add(Me.gbCF1)
        Me.GroupBox4.Controls.Add(Me.gbCF3)
        Me.GroupBox4.Controls.Add(Me.gbCF2)
        Me.GroupBox4.Location = New System.Drawing.Point(10, 128)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(421, 174)
        Me.GroupBox4.TabIndex = 12
        Me.GroupBox4.Text = "Automatically Displayed Custom Fields (max of 3)"
        '
        'frmCustomFields
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(748, 346)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCustomFields"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Modify Custom Fields"
        Me.gbCF3.ResumeLayout(False)
        Me.gbCF3.PerformLayout()
        Me.gbCF2.ResumeLayout(False)
        Me.gbCF2.PerformLayout()
        Me.gbCF1.ResumeLayout(False)
        Me.gbCF1.PerformLayout()
        CType(Me.GroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.GroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.GroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.GroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cbCustomFields As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbDisplay As System.Windows.Forms.CheckBox
    Friend WithEvents tbNewName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbIsUnique As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbModifiyCFName As System.Windows.Forms.TextBox
    Friend WithEvents cbModifyAuto As System.Windows.Forms.CheckBox
    Friend WithEvents cbModifiyUnique As System.Windows.Forms.CheckBox
    Friend WithEvents gbCF3 As System.Windows.Forms.GroupBox
    Friend WithEvents gbCF2 As System.Windows.Forms.GroupBox
    Friend WithEvents gbCF1 As System.Windows.Forms.GroupBox
    Friend WithEvents cbADCF3AD As System.Windows.Forms.CheckBox
    Friend WithEvents cbADCF2AD As System.Windows.Forms.CheckBox
    Friend WithEvents cbADCF1AD As System.Windows.Forms.CheckBox
    Friend WithEvents cbADCF3Unique As System.Windows.Forms.CheckBox
    Friend WithEvents cbADCF2Unique As System.Windows.Forms.CheckBox
    Friend WithEvents cbADCF1Unique As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents GroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents btDelete As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btAddCustomField As Infragistics.Win.Misc.UltraButton
    Friend WithEvents GroupBox3 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents btUpdateCustomField As Infragistics.Win.Misc.UltraButton
    Friend WithEvents GroupBox4 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents btSaveAuto As Infragistics.Win.Misc.UltraButton
End Class
