<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShowProgress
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmShowProgress))
        Me.pbShowPercentage = New Infragistics.Win.UltraWinProgressBar.UltraProgressBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.messagePanel = New System.Windows.Forms.Panel()
        Me.messagePanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'pbShowPercentage
        '
        Me.pbShowPercentage.Location = New System.Drawing.Point(7, 9)
        Me.pbShowPercentage.Name = "pbShowPercentage"
        Me.pbShowPercentage.Size = New System.Drawing.Size(191, 23)
        Me.pbShowPercentage.TabIndex = 0
        Me.pbShowPercentage.Text = "[Formatted]"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(191, 25)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Please Wait"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'messagePanel
        '
        Me.messagePanel.Controls.Add(Me.Label1)
        Me.messagePanel.Location = New System.Drawing.Point(7, 33)
        Me.messagePanel.Name = "messagePanel"
        Me.messagePanel.Size = New System.Drawing.Size(191, 25)
        Me.messagePanel.TabIndex = 3
        '
        'frmShowProgress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(206, 62)
        Me.ControlBox = False
        Me.Controls.Add(Me.messagePanel)
        Me.Controls.Add(Me.pbShowPercentage)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmShowProgress"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmShowProgress"
        Me.TopMost = True
        Me.messagePanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pbShowPercentage As Infragistics.Win.UltraWinProgressBar.UltraProgressBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents messagePanel As System.Windows.Forms.Panel
End Class
