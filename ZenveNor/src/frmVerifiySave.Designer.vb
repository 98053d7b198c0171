<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVerifiySave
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
        Me.lbMessage = New System.Windows.Forms.Label()
        Me.btYes = New System.Windows.Forms.Button()
        Me.btNo = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbMessage
        '
        Me.lbMessage.Font = New System.Drawing.Font("Segoe UI", 10.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMessage.Location = New System.Drawing.Point(12, 12)
        Me.lbMessage.Name = "lbMessage"
        Me.lbMessage.Size = New System.Drawing.Size(372, 60)
        Me.lbMessage.TabIndex = 0
        Me.lbMessage.Text = "This assessment has changes that have not been saved. Do you want to save them?"
        '
        'btYes
        '
        Me.btYes.Location = New System.Drawing.Point(12, 82)
        Me.btYes.Name = "btYes"
        Me.btYes.Size = New System.Drawing.Size(117, 23)
        Me.btYes.TabIndex = 1
        Me.btYes.Text = "Save"
        '
        'btNo
        '
        Me.btNo.Location = New System.Drawing.Point(267, 82)
        Me.btNo.Name = "btNo"
        Me.btNo.Size = New System.Drawing.Size(117, 23)
        Me.btNo.TabIndex = 2
        Me.btNo.Text = "Close without Save"
        '
        'frmVerifiySave
        '
        Me.AcceptButton = Me.btYes
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btNo
        Me.ClientSize = New System.Drawing.Size(396, 117)
        Me.Controls.Add(Me.btNo)
        Me.Controls.Add(Me.btYes)
        Me.Controls.Add(Me.lbMessage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVerifiySave"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Save Changes?"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbMessage As System.Windows.Forms.Label
    Friend WithEvents btYes As System.Windows.Forms.Button
    Friend WithEvents btNo As System.Windows.Forms.Button
End Class
