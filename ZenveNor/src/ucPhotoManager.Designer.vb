<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPhotoManager
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.picTHMPanel = New System.Windows.Forms.Panel
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.txtDesc = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.picDetailer = New System.Windows.Forms.PictureBox
        Me.panelPic = New System.Windows.Forms.Panel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnSelectFile = New Infragistics.Win.Misc.UltraButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnUpdateDesc = New Infragistics.Win.Misc.UltraButton
        Me.GroupBox3.SuspendLayout()
        CType(Me.picDetailer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelPic.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'picTHMPanel
        '
        Me.picTHMPanel.AutoScroll = True
        Me.picTHMPanel.Location = New System.Drawing.Point(6, 9)
        Me.picTHMPanel.Name = "picTHMPanel"
        Me.picTHMPanel.Size = New System.Drawing.Size(518, 228)
        Me.picTHMPanel.TabIndex = 29
        '
        'txtDesc
        '
        Me.txtDesc.Location = New System.Drawing.Point(143, 575)
        Me.txtDesc.Multiline = True
        Me.txtDesc.Name = "txtDesc"
        Me.txtDesc.Size = New System.Drawing.Size(337, 25)
        Me.txtDesc.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(51, 583)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 13)
        Me.Label2.TabIndex = 43
        Me.Label2.Text = "Enter Description :"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.picTHMPanel)
        Me.GroupBox3.Location = New System.Drawing.Point(54, 630)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(530, 260)
        Me.GroupBox3.TabIndex = 41
        Me.GroupBox3.TabStop = False
        '
        'picDetailer
        '
        Me.picDetailer.Location = New System.Drawing.Point(0, 1)
        Me.picDetailer.Name = "picDetailer"
        Me.picDetailer.Size = New System.Drawing.Size(518, 395)
        Me.picDetailer.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picDetailer.TabIndex = 4
        Me.picDetailer.TabStop = False
        '
        'panelPic
        '
        Me.panelPic.AutoScroll = True
        Me.panelPic.Controls.Add(Me.picDetailer)
        Me.panelPic.Location = New System.Drawing.Point(6, 10)
        Me.panelPic.Name = "panelPic"
        Me.panelPic.Size = New System.Drawing.Size(518, 396)
        Me.panelPic.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.panelPic)
        Me.GroupBox2.Location = New System.Drawing.Point(48, 151)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(530, 412)
        Me.GroupBox2.TabIndex = 40
        Me.GroupBox2.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnSelectFile)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(46, 88)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(530, 57)
        Me.GroupBox1.TabIndex = 39
        Me.GroupBox1.TabStop = False
        '
        'btnSelectFile
        '
        Me.btnSelectFile.Location = New System.Drawing.Point(182, 13)
        Me.btnSelectFile.Name = "btnSelectFile"
        Me.btnSelectFile.Size = New System.Drawing.Size(172, 35)
        Me.btnSelectFile.TabIndex = 1
        Me.btnSelectFile.Text = "Select Photo/File"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(235, 614)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(165, 13)
        Me.Label4.TabIndex = 38
        Me.Label4.Text = "Click on a photo for more details "
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.UltraLabel7)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(681, 79)
        Me.Panel1.TabIndex = 75
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(448, 13)
        Me.Label3.TabIndex = 82
        Me.Label3.Text = "Please do not attach more than a combined 3 MBs of forms and/or photos to each as" & _
            "sessment"
        '
        'UltraLabel7
        '
        Me.UltraLabel7.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel7.Location = New System.Drawing.Point(3, 3)
        Me.UltraLabel7.Name = "UltraLabel7"
        Me.UltraLabel7.Size = New System.Drawing.Size(270, 27)
        Me.UltraLabel7.TabIndex = 81
        Me.UltraLabel7.Text = "Photo and Document Upload"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 33)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(488, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Depending on your display resolution, you may need to scroll down to access all d" & _
            "ata fields on this tab."
        '
        'btnUpdateDesc
        '
        Me.btnUpdateDesc.Location = New System.Drawing.Point(486, 573)
        Me.btnUpdateDesc.Name = "btnUpdateDesc"
        Me.btnUpdateDesc.Size = New System.Drawing.Size(86, 27)
        Me.btnUpdateDesc.TabIndex = 3
        Me.btnUpdateDesc.Text = "Save"
        '
        'ucPhotoManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnUpdateDesc)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.txtDesc)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label4)
        Me.Name = "ucPhotoManager"
        Me.Size = New System.Drawing.Size(687, 905)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.picDetailer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelPic.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picTHMPanel As System.Windows.Forms.Panel
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtDesc As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents picDetailer As System.Windows.Forms.PictureBox
    Friend WithEvents panelPic As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents UltraLabel7 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnSelectFile As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnUpdateDesc As Infragistics.Win.Misc.UltraButton

End Class
