<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProcessing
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
        Me.lblBanner = New System.Windows.Forms.Label()
        Me.pbBusy = New System.Windows.Forms.ProgressBar()
        Me.SuspendLayout()
        '
        'lblBanner
        '
        Me.lblBanner.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBanner.Location = New System.Drawing.Point(12, 9)
        Me.lblBanner.Name = "lblBanner"
        Me.lblBanner.Size = New System.Drawing.Size(276, 30)
        Me.lblBanner.TabIndex = 0
        Me.lblBanner.Text = "Please Wait"
        Me.lblBanner.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbBusy
        '
        Me.pbBusy.Location = New System.Drawing.Point(12, 45)
        Me.pbBusy.MarqueeAnimationSpeed = 30
        Me.pbBusy.Name = "pbBusy"
        Me.pbBusy.Size = New System.Drawing.Size(276, 20)
        Me.pbBusy.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.pbBusy.TabIndex = 1
        '
        'frmProcessing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(300, 77)
        Me.ControlBox = False
        Me.Controls.Add(Me.pbBusy)
        Me.Controls.Add(Me.lblBanner)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProcessing"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Please Wait"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblBanner As System.Windows.Forms.Label
    Friend WithEvents pbBusy As System.Windows.Forms.ProgressBar
End Class
