<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNoShape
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNoShape))
        Me.lbSqFt = New System.Windows.Forms.Label()
        Me.tbTotalSquareFootage = New System.Windows.Forms.TextBox()
        Me.tbToatlSqFt = New System.Windows.Forms.TextBox()
        Me.btSave = New Infragistics.Win.Misc.UltraButton()
        Me.btClose = New Infragistics.Win.Misc.UltraButton()
        Me.SuspendLayout()
        '
        'lbSqFt
        '
        Me.lbSqFt.AutoSize = True
        Me.lbSqFt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSqFt.Location = New System.Drawing.Point(52, 34)
        Me.lbSqFt.Name = "lbSqFt"
        Me.lbSqFt.Size = New System.Drawing.Size(141, 13)
        Me.lbSqFt.TabIndex = 10
        Me.lbSqFt.Text = "Enter Total Square Footage:"
        '
        'tbTotalSquareFootage
        '
        Me.tbTotalSquareFootage.Location = New System.Drawing.Point(54, 50)
        Me.tbTotalSquareFootage.Name = "tbTotalSquareFootage"
        Me.tbTotalSquareFootage.Size = New System.Drawing.Size(148, 20)
        Me.tbTotalSquareFootage.TabIndex = 11
        '
        'tbToatlSqFt
        '
        Me.tbToatlSqFt.Location = New System.Drawing.Point(58, 104)
        Me.tbToatlSqFt.Name = "tbToatlSqFt"
        Me.tbToatlSqFt.Size = New System.Drawing.Size(165, 20)
        Me.tbToatlSqFt.TabIndex = 11
        '
        'btSave
        '
        Me.btSave.Location = New System.Drawing.Point(54, 76)
        Me.btSave.Name = "btSave"
        Me.btSave.Size = New System.Drawing.Size(48, 23)
        Me.btSave.TabIndex = 14
        Me.btSave.Text = "Save"
        '
        'btClose
        '
        Me.btClose.Location = New System.Drawing.Point(108, 76)
        Me.btClose.Name = "btClose"
        Me.btClose.Size = New System.Drawing.Size(93, 23)
        Me.btClose.TabIndex = 15
        Me.btClose.Text = "Close (No Save)"
        '
        'frmNoShape
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(256, 139)
        Me.Controls.Add(Me.btClose)
        Me.Controls.Add(Me.btSave)
        Me.Controls.Add(Me.tbTotalSquareFootage)
        Me.Controls.Add(Me.lbSqFt)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmNoShape"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Enter Total Square Footage"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbSqFt As System.Windows.Forms.Label
    Friend WithEvents tbTotalSquareFootage As System.Windows.Forms.TextBox
    Friend WithEvents tbToatlSqFt As System.Windows.Forms.TextBox
    Friend WithEvents btSave As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btClose As Infragistics.Win.Misc.UltraButton
End Class
