<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHelp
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
        Me.lnkDocument = New System.Windows.Forms.LinkLabel()
        Me.lblNote = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lnkDocument
        '
        Me.lnkDocument.Location = New System.Drawing.Point(12, 12)
        Me.lnkDocument.Name = "lnkDocument"
        Me.lnkDocument.Size = New System.Drawing.Size(476, 40)
        Me.lnkDocument.TabIndex = 0
        '
        'lblNote
        '
        Me.lblNote.Location = New System.Drawing.Point(12, 58)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(476, 30)
        Me.lblNote.TabIndex = 1
        '
        'frmHelp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(500, 97)
        Me.Controls.Add(Me.lblNote)
        Me.Controls.Add(Me.lnkDocument)
        Me.Name = "frmHelp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "User's Manual"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lnkDocument As System.Windows.Forms.LinkLabel
    Friend WithEvents lblNote As System.Windows.Forms.Label
End Class
