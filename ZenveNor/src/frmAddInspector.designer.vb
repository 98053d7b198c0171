<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddInspector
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddInspector))
        Me.tbPassword = New System.Windows.Forms.TextBox
        Me.tbPhoneNumber = New System.Windows.Forms.TextBox
        Me.tbInspectorName = New System.Windows.Forms.TextBox
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
        Me.cbActive = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.btSave = New Infragistics.Win.Misc.UltraButton
        CType(Me.cbActive, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbPassword
        '
        Me.tbPassword.Location = New System.Drawing.Point(12, 123)
        Me.tbPassword.Name = "tbPassword"
        Me.tbPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tbPassword.Size = New System.Drawing.Size(385, 20)
        Me.tbPassword.TabIndex = 22
        '
        'tbPhoneNumber
        '
        Me.tbPhoneNumber.Location = New System.Drawing.Point(12, 76)
        Me.tbPhoneNumber.Name = "tbPhoneNumber"
        Me.tbPhoneNumber.Size = New System.Drawing.Size(385, 20)
        Me.tbPhoneNumber.TabIndex = 20
        '
        'tbInspectorName
        '
        Me.tbInspectorName.Location = New System.Drawing.Point(12, 31)
        Me.tbInspectorName.Name = "tbInspectorName"
        Me.tbInspectorName.Size = New System.Drawing.Size(385, 20)
        Me.tbInspectorName.TabIndex = 18
        '
        'UltraLabel1
        '
        Me.UltraLabel1.Location = New System.Drawing.Point(12, 12)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(385, 13)
        Me.UltraLabel1.TabIndex = 25
        Me.UltraLabel1.Text = "Inspector Name  *"
        '
        'UltraLabel2
        '
        Me.UltraLabel2.Location = New System.Drawing.Point(12, 57)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(385, 13)
        Me.UltraLabel2.TabIndex = 26
        Me.UltraLabel2.Text = "Phone Number"
        '
        'UltraLabel3
        '
        Me.UltraLabel3.Location = New System.Drawing.Point(12, 104)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(385, 13)
        Me.UltraLabel3.TabIndex = 27
        Me.UltraLabel3.Text = "Password  *"
        '
        'cbActive
        '
        Me.cbActive.Location = New System.Drawing.Point(13, 150)
        Me.cbActive.Name = "cbActive"
        Me.cbActive.Size = New System.Drawing.Size(221, 20)
        Me.cbActive.TabIndex = 28
        Me.cbActive.Text = "Active User"
        '
        'btSave
        '
        Me.btSave.Location = New System.Drawing.Point(301, 148)
        Me.btSave.Name = "btSave"
        Me.btSave.Size = New System.Drawing.Size(96, 23)
        Me.btSave.TabIndex = 29
        Me.btSave.Text = "Save"
        '
        'frmAddInspector
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(411, 193)
        Me.Controls.Add(Me.btSave)
        Me.Controls.Add(Me.cbActive)
        Me.Controls.Add(Me.UltraLabel3)
        Me.Controls.Add(Me.UltraLabel2)
        Me.Controls.Add(Me.UltraLabel1)
        Me.Controls.Add(Me.tbPassword)
        Me.Controls.Add(Me.tbPhoneNumber)
        Me.Controls.Add(Me.tbInspectorName)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAddInspector"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add Inspector"
        CType(Me.cbActive, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbPassword As System.Windows.Forms.TextBox
    Friend WithEvents tbPhoneNumber As System.Windows.Forms.TextBox
    Friend WithEvents tbInspectorName As System.Windows.Forms.TextBox
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cbActive As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents btSave As Infragistics.Win.Misc.UltraButton
End Class
