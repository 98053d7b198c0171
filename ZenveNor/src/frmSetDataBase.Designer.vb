<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetDataBase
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetDataBase))
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.ddDataBaseType = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.tbName = New System.Windows.Forms.TextBox
        Me.btSave = New Infragistics.Win.Misc.UltraButton
        Me.btExit = New Infragistics.Win.Misc.UltraButton
        Me.SuspendLayout()
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(12, 12)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(331, 116)
        Me.TextBox2.TabIndex = 29
        Me.TextBox2.Text = resources.GetString("TextBox2.Text")
        '
        'ddDataBaseType
        '
        Me.ddDataBaseType.FormattingEnabled = True
        Me.ddDataBaseType.Items.AddRange(New Object() {"Select One", "Server", "Client", "Stand Alone"})
        Me.ddDataBaseType.Location = New System.Drawing.Point(150, 146)
        Me.ddDataBaseType.Name = "ddDataBaseType"
        Me.ddDataBaseType.Size = New System.Drawing.Size(173, 21)
        Me.ddDataBaseType.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(31, 149)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(113, 13)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "Select Database Type"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(31, 182)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 13)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "Enter Database Name"
        '
        'tbName
        '
        Me.tbName.Location = New System.Drawing.Point(150, 179)
        Me.tbName.Name = "tbName"
        Me.tbName.Size = New System.Drawing.Size(173, 20)
        Me.tbName.TabIndex = 2
        '
        'btSave
        '
        Me.btSave.Location = New System.Drawing.Point(85, 236)
        Me.btSave.Name = "btSave"
        Me.btSave.Size = New System.Drawing.Size(97, 23)
        Me.btSave.TabIndex = 3
        Me.btSave.Text = "Save"
        '
        'btExit
        '
        Me.btExit.Location = New System.Drawing.Point(188, 236)
        Me.btExit.Name = "btExit"
        Me.btExit.Size = New System.Drawing.Size(97, 23)
        Me.btExit.TabIndex = 4
        Me.btExit.Text = "Exit Application"
        '
        'frmSetDataBase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(355, 285)
        Me.Controls.Add(Me.btExit)
        Me.Controls.Add(Me.btSave)
        Me.Controls.Add(Me.tbName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.ddDataBaseType)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSetDataBase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Database Information"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents ddDataBaseType As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbName As System.Windows.Forms.TextBox
    Friend WithEvents btSave As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btExit As Infragistics.Win.Misc.UltraButton
End Class
