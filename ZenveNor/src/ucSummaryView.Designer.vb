<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucSummaryView
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.pbMain = New System.Windows.Forms.PictureBox
        Me.tbHidden = New System.Windows.Forms.TextBox
        Me.tbPercentDamaged = New Infragistics.Win.Misc.UltraLabel
        Me.tbInspectionDate = New Infragistics.Win.Misc.UltraLabel
        Me.tbDamageDate = New Infragistics.Win.Misc.UltraLabel
        Me.tbState = New Infragistics.Win.Misc.UltraLabel
        Me.tbCity = New Infragistics.Win.Misc.UltraLabel
        Me.tbAddress = New Infragistics.Win.Misc.UltraLabel
        Me.tbOwnersName = New Infragistics.Win.Misc.UltraLabel
        CType(Me.pbMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(4, 462)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(93, 13)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "Percent Damaged"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(4, 407)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(82, 13)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "Inspection Date"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(4, 352)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 13)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Damage Date"
        '
        'pbMain
        '
        Me.pbMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.pbMain.Location = New System.Drawing.Point(0, 0)
        Me.pbMain.Name = "pbMain"
        Me.pbMain.Size = New System.Drawing.Size(198, 190)
        Me.pbMain.TabIndex = 15
        Me.pbMain.TabStop = False
        '
        'tbHidden
        '
        Me.tbHidden.Location = New System.Drawing.Point(4, 608)
        Me.tbHidden.Name = "tbHidden"
        Me.tbHidden.Size = New System.Drawing.Size(164, 20)
        Me.tbHidden.TabIndex = 30
        Me.tbHidden.Visible = False
        '
        'tbPercentDamaged
        '
        Appearance1.TextVAlignAsString = "Middle"
        Me.tbPercentDamaged.Appearance = Appearance1
        Me.tbPercentDamaged.AutoSize = True
        Me.tbPercentDamaged.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPercentDamaged.Location = New System.Drawing.Point(4, 482)
        Me.tbPercentDamaged.MaximumSize = New System.Drawing.Size(180, 0)
        Me.tbPercentDamaged.Name = "tbPercentDamaged"
        Me.tbPercentDamaged.Size = New System.Drawing.Size(167, 24)
        Me.tbPercentDamaged.TabIndex = 32
        Me.tbPercentDamaged.Text = "Percent Damaged"
        '
        'tbInspectionDate
        '
        Me.tbInspectionDate.AutoSize = True
        Me.tbInspectionDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbInspectionDate.Location = New System.Drawing.Point(4, 423)
        Me.tbInspectionDate.Name = "tbInspectionDate"
        Me.tbInspectionDate.Size = New System.Drawing.Size(140, 24)
        Me.tbInspectionDate.TabIndex = 33
        Me.tbInspectionDate.Text = "Inspection Date"
        '
        'tbDamageDate
        '
        Me.tbDamageDate.AutoSize = True
        Me.tbDamageDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDamageDate.Location = New System.Drawing.Point(4, 368)
        Me.tbDamageDate.Name = "tbDamageDate"
        Me.tbDamageDate.Size = New System.Drawing.Size(125, 24)
        Me.tbDamageDate.TabIndex = 34
        Me.tbDamageDate.Text = "Damage Date"
        '
        'tbState
        '
        Me.tbState.AutoSize = True
        Me.tbState.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbState.Location = New System.Drawing.Point(7, 311)
        Me.tbState.Name = "tbState"
        Me.tbState.Size = New System.Drawing.Size(44, 21)
        Me.tbState.TabIndex = 35
        Me.tbState.Text = "State"
        '
        'tbCity
        '
        Me.tbCity.AutoSize = True
        Me.tbCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCity.Location = New System.Drawing.Point(7, 284)
        Me.tbCity.Name = "tbCity"
        Me.tbCity.Size = New System.Drawing.Size(34, 21)
        Me.tbCity.TabIndex = 36
        Me.tbCity.Text = "City"
        '
        'tbAddress
        '
        Appearance2.TextVAlignAsString = "Middle"
        Me.tbAddress.Appearance = Appearance2
        Me.tbAddress.AutoSize = True
        Me.tbAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAddress.Location = New System.Drawing.Point(7, 236)
        Me.tbAddress.MaximumSize = New System.Drawing.Size(180, 0)
        Me.tbAddress.Name = "tbAddress"
        Me.tbAddress.Size = New System.Drawing.Size(66, 21)
        Me.tbAddress.TabIndex = 37
        Me.tbAddress.Text = "Address"
        '
        'tbOwnersName
        '
        Me.tbOwnersName.AutoSize = True
        Me.tbOwnersName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbOwnersName.Location = New System.Drawing.Point(7, 206)
        Me.tbOwnersName.Name = "tbOwnersName"
        Me.tbOwnersName.Size = New System.Drawing.Size(133, 24)
        Me.tbOwnersName.TabIndex = 38
        Me.tbOwnersName.Text = "Owner's Name"
        '
        'ucSummaryView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.tbOwnersName)
        Me.Controls.Add(Me.tbAddress)
        Me.Controls.Add(Me.tbCity)
        Me.Controls.Add(Me.tbState)
        Me.Controls.Add(Me.tbDamageDate)
        Me.Controls.Add(Me.tbInspectionDate)
        Me.Controls.Add(Me.tbPercentDamaged)
        Me.Controls.Add(Me.tbHidden)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.pbMain)
        Me.Name = "ucSummaryView"
        Me.Size = New System.Drawing.Size(198, 631)
        CType(Me.pbMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pbMain As System.Windows.Forms.PictureBox
    Friend WithEvents tbHidden As System.Windows.Forms.TextBox
    Friend WithEvents tbPercentDamaged As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents tbInspectionDate As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents tbDamageDate As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents tbState As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents tbCity As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents tbAddress As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents tbOwnersName As Infragistics.Win.Misc.UltraLabel

End Class
