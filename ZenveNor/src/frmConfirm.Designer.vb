Imports Infragistics.Win.Misc
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfirm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfirm))
        Me.lbMessage1 = New System.Windows.Forms.TextBox()
        Me.lbQuestion = New System.Windows.Forms.TextBox()
        Me.btYes = New Infragistics.Win.Misc.UltraButton()
        Me.btNo = New Infragistics.Win.Misc.UltraButton()
        Me.btNull = New Infragistics.Win.Misc.UltraButton()
        Me.lbMessage = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraPanel1 = New Infragistics.Win.Misc.UltraPanel()
        Me.UltraPanel1.ClientArea.SuspendLayout()
        Me.UltraPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbMessage1
        '
        Me.lbMessage1.BackColor = System.Drawing.SystemColors.Control
        Me.lbMessage1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbMessage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMessage1.Location = New System.Drawing.Point(2, 1)
        Me.lbMessage1.Multiline = True
        Me.lbMessage1.Name = "lbMessage1"
        Me.lbMessage1.ReadOnly = True
        Me.lbMessage1.Size = New System.Drawing.Size(19, 23)
        Me.lbMessage1.TabIndex = 4
        Me.lbMessage1.Visible = False
        '
        'lbQuestion
        '
        Me.lbQuestion.BackColor = System.Drawing.SystemColors.Control
        Me.lbQuestion.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbQuestion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbQuestion.Location = New System.Drawing.Point(441, 1)
        Me.lbQuestion.Multiline = True
        Me.lbQuestion.Name = "lbQuestion"
        Me.lbQuestion.ReadOnly = True
        Me.lbQuestion.Size = New System.Drawing.Size(21, 25)
        Me.lbQuestion.TabIndex = 5
        '
        'btYes
        '
        Me.btYes.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btYes.Location = New System.Drawing.Point(13, 188)
        Me.btYes.Name = "btYes"
        Me.btYes.Size = New System.Drawing.Size(117, 23)
        Me.btYes.TabIndex = 7
        Me.btYes.Text = "Yes"
        '
        'btNo
        '
        Me.btNo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btNo.Location = New System.Drawing.Point(259, 188)
        Me.btNo.Name = "btNo"
        Me.btNo.Size = New System.Drawing.Size(117, 23)
        Me.btNo.TabIndex = 8
        Me.btNo.Text = "No"
        '
        'btNull
        '
        Me.btNull.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btNull.Location = New System.Drawing.Point(136, 188)
        Me.btNull.Name = "btNull"
        Me.btNull.Size = New System.Drawing.Size(117, 23)
        Me.btNull.TabIndex = 9
        Me.btNull.Text = "Null"
        '
        'lbMessage
        '
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbMessage.Appearance = Appearance1
        Me.lbMessage.AutoSize = True
        Me.lbMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbMessage.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.lbMessage.Location = New System.Drawing.Point(0, 0)
        Me.lbMessage.Name = "lbMessage"
        Me.lbMessage.Size = New System.Drawing.Size(367, 169)
        Me.lbMessage.TabIndex = 99
        Me.lbMessage.Text = "UltraLabel1"
        '
        'UltraPanel1
        '
        Me.UltraPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.lbMessage)
        Me.UltraPanel1.Location = New System.Drawing.Point(12, 12)
        Me.UltraPanel1.Name = "UltraPanel1"
        Me.UltraPanel1.Size = New System.Drawing.Size(367, 169)
        Me.UltraPanel1.TabIndex = 100
        '
        'frmConfirm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(396, 217)
        Me.Controls.Add(Me.UltraPanel1)
        Me.Controls.Add(Me.btNull)
        Me.Controls.Add(Me.btNo)
        Me.Controls.Add(Me.btYes)
        Me.Controls.Add(Me.lbQuestion)
        Me.Controls.Add(Me.lbMessage1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(16, 38)
        Me.Name = "frmConfirm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.TopMost = True
        Me.UltraPanel1.ClientArea.ResumeLayout(False)
        Me.UltraPanel1.ClientArea.PerformLayout()
        Me.UltraPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbMessage1 As System.Windows.Forms.TextBox
    Friend WithEvents lbQuestion As System.Windows.Forms.TextBox
    Friend WithEvents btYes As UltraButton
    Friend WithEvents btNo As UltraButton
    Friend WithEvents btNull As UltraButton
    Friend WithEvents lbMessage As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraPanel1 As Infragistics.Win.Misc.UltraPanel
End Class
