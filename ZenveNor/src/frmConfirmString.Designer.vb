<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfirmString
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfirmString))
        Me.lbQuestion = New System.Windows.Forms.TextBox()
        Me.lbMessage = New System.Windows.Forms.TextBox()
        Me.UltraPanel1 = New Infragistics.Win.Misc.UltraPanel()
        Me.btNo = New Infragistics.Win.Misc.UltraButton()
        Me.btNull = New Infragistics.Win.Misc.UltraButton()
        Me.btYes = New Infragistics.Win.Misc.UltraButton()
        Me.UltraPanel1.ClientArea.SuspendLayout()
        Me.UltraPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbQuestion
        '
        Me.lbQuestion.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbQuestion.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbQuestion.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lbQuestion.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.lbQuestion.Location = New System.Drawing.Point(0, 105)
        Me.lbQuestion.Multiline = True
        Me.lbQuestion.Name = "lbQuestion"
        Me.lbQuestion.ReadOnly = True
        Me.lbQuestion.Size = New System.Drawing.Size(439, 69)
        Me.lbQuestion.TabIndex = 10
        '
        'lbMessage
        '
        Me.lbMessage.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbMessage.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbMessage.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbMessage.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.lbMessage.Location = New System.Drawing.Point(0, 0)
        Me.lbMessage.Multiline = True
        Me.lbMessage.Name = "lbMessage"
        Me.lbMessage.ReadOnly = True
        Me.lbMessage.Size = New System.Drawing.Size(439, 69)
        Me.lbMessage.TabIndex = 9
        '
        'UltraPanel1
        '
        Me.UltraPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.UltraPanel1.Appearance = Appearance1
        Me.UltraPanel1.ClientArea.Controls.Add(Me.btNo)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.lbMessage)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.lbQuestion)
        Me.UltraPanel1.Location = New System.Drawing.Point(12, 12)
        Me.UltraPanel1.Name = "UltraPanel1"
        Me.UltraPanel1.Size = New System.Drawing.Size(439, 174)
        Me.UltraPanel1.TabIndex = 12
        '
        'btNo
        '
        Me.btNo.Location = New System.Drawing.Point(256, 76)
        Me.btNo.Name = "btNo"
        Me.btNo.Size = New System.Drawing.Size(183, 23)
        Me.btNo.TabIndex = 0
        '
        'btNull
        '
        Me.btNull.Location = New System.Drawing.Point(83, 192)
        Me.btNull.Name = "btNull"
        Me.btNull.Size = New System.Drawing.Size(183, 23)
        Me.btNull.TabIndex = 1
        '
        'btYes
        '
        Me.btYes.Location = New System.Drawing.Point(268, 192)
        Me.btYes.Name = "btYes"
        Me.btYes.Size = New System.Drawing.Size(183, 23)
        Me.btYes.TabIndex = 2
        '
        'frmConfirmString
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(459, 222)
        Me.Controls.Add(Me.btYes)
        Me.Controls.Add(Me.btNull)
        Me.Controls.Add(Me.UltraPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConfirmString"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.UltraPanel1.ClientArea.ResumeLayout(False)
        Me.UltraPanel1.ClientArea.PerformLayout()
        Me.UltraPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbQuestion As System.Windows.Forms.TextBox
    Friend WithEvents lbMessage As System.Windows.Forms.TextBox
    Friend WithEvents UltraPanel1 As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents btNo As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btNull As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btYes As Infragistics.Win.Misc.UltraButton
End Class
