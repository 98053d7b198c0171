<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTShaped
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTShaped))
        Me.tbDescriptionC = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbDescriptionB = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbDescriptionA = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbLengthD = New System.Windows.Forms.TextBox()
        Me.tbLengthB = New System.Windows.Forms.TextBox()
        Me.tbWidthA = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btClose = New Infragistics.Win.Misc.UltraButton()
        Me.btSave = New Infragistics.Win.Misc.UltraButton()
        Me.lbTotalSqFt = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbLengthA = New System.Windows.Forms.TextBox()
        Me.tbWidthB = New System.Windows.Forms.TextBox()
        Me.tbLengthC = New System.Windows.Forms.TextBox()
        Me.tbWidthC = New System.Windows.Forms.TextBox()
        Me.tbStoriesC = New System.Windows.Forms.TextBox()
        Me.tbWidthD = New System.Windows.Forms.TextBox()
        Me.tbStoriesB = New System.Windows.Forms.TextBox()
        Me.tbStoriesA = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbDescriptionC
        '
        Me.tbDescriptionC.Location = New System.Drawing.Point(580, 278)
        Me.tbDescriptionC.Multiline = True
        Me.tbDescriptionC.Name = "tbDescriptionC"
        Me.tbDescriptionC.Size = New System.Drawing.Size(200, 82)
        Me.tbDescriptionC.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(577, 262)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(135, 13)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "Right Element Description :"
        '
        'tbDescriptionB
        '
        Me.tbDescriptionB.Location = New System.Drawing.Point(580, 152)
        Me.tbDescriptionB.Multiline = True
        Me.tbDescriptionB.Name = "tbDescriptionB"
        Me.tbDescriptionB.Size = New System.Drawing.Size(200, 82)
        Me.tbDescriptionB.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(577, 136)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(141, 13)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "Middle Element Description :"
        '
        'tbDescriptionA
        '
        Me.tbDescriptionA.Location = New System.Drawing.Point(580, 28)
        Me.tbDescriptionA.Multiline = True
        Me.tbDescriptionA.Name = "tbDescriptionA"
        Me.tbDescriptionA.Size = New System.Drawing.Size(200, 82)
        Me.tbDescriptionA.TabIndex = 10
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(577, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 13)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "Left Element Description :"
        '
        'tbLengthD
        '
        Me.tbLengthD.Location = New System.Drawing.Point(445, 135)
        Me.tbLengthD.Name = "tbLengthD"
        Me.tbLengthD.Size = New System.Drawing.Size(36, 20)
        Me.tbLengthD.TabIndex = 4
        Me.tbLengthD.Text = "0"
        '
        'tbLengthB
        '
        Me.tbLengthB.Location = New System.Drawing.Point(189, 226)
        Me.tbLengthB.Name = "tbLengthB"
        Me.tbLengthB.Size = New System.Drawing.Size(36, 20)
        Me.tbLengthB.TabIndex = 6
        Me.tbLengthB.Text = "0"
        '
        'tbWidthA
        '
        Me.tbWidthA.Location = New System.Drawing.Point(227, 40)
        Me.tbWidthA.Name = "tbWidthA"
        Me.tbWidthA.ReadOnly = True
        Me.tbWidthA.Size = New System.Drawing.Size(36, 20)
        Me.tbWidthA.TabIndex = 99
        Me.tbWidthA.Text = "0"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btClose)
        Me.Panel1.Controls.Add(Me.btSave)
        Me.Panel1.Controls.Add(Me.tbDescriptionC)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.tbDescriptionB)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.tbDescriptionA)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.tbLengthD)
        Me.Panel1.Controls.Add(Me.tbLengthB)
        Me.Panel1.Controls.Add(Me.tbWidthA)
        Me.Panel1.Controls.Add(Me.lbTotalSqFt)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.tbLengthA)
        Me.Panel1.Controls.Add(Me.tbWidthB)
        Me.Panel1.Controls.Add(Me.tbLengthC)
        Me.Panel1.Controls.Add(Me.tbWidthC)
        Me.Panel1.Controls.Add(Me.tbStoriesC)
        Me.Panel1.Controls.Add(Me.tbWidthD)
        Me.Panel1.Controls.Add(Me.tbStoriesB)
        Me.Panel1.Controls.Add(Me.tbStoriesA)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(792, 495)
        Me.Panel1.TabIndex = 0
        '
        'btClose
        '
        Me.btClose.Location = New System.Drawing.Point(681, 457)
        Me.btClose.Name = "btClose"
        Me.btClose.Size = New System.Drawing.Size(99, 23)
        Me.btClose.TabIndex = 14
        Me.btClose.Text = "Close (No Save)"
        '
        'btSave
        '
        Me.btSave.Location = New System.Drawing.Point(580, 457)
        Me.btSave.Name = "btSave"
        Me.btSave.Size = New System.Drawing.Size(95, 23)
        Me.btSave.TabIndex = 13
        Me.btSave.Text = "Save"
        '
        'lbTotalSqFt
        '
        Me.lbTotalSqFt.Font = New System.Drawing.Font("Segoe UI", 16.0!, System.Drawing.FontStyle.Bold)
        Me.lbTotalSqFt.Location = New System.Drawing.Point(593, 411)
        Me.lbTotalSqFt.Name = "lbTotalSqFt"
        Me.lbTotalSqFt.Size = New System.Drawing.Size(168, 30)
        Me.lbTotalSqFt.TabIndex = 15
        Me.lbTotalSqFt.Text = "0"
        Me.lbTotalSqFt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(589, 379)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(172, 21)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Total Square Footage"
        '
        'tbLengthA
        '
        Me.tbLengthA.Location = New System.Drawing.Point(26, 133)
        Me.tbLengthA.Name = "tbLengthA"
        Me.tbLengthA.Size = New System.Drawing.Size(36, 20)
        Me.tbLengthA.TabIndex = 0
        Me.tbLengthA.Text = "0"
        '
        'tbWidthB
        '
        Me.tbWidthB.Location = New System.Drawing.Point(110, 226)
        Me.tbWidthB.Name = "tbWidthB"
        Me.tbWidthB.Size = New System.Drawing.Size(36, 20)
        Me.tbWidthB.TabIndex = 1
        Me.tbWidthB.Text = "0"
        '
        'tbLengthC
        '
        Me.tbLengthC.Location = New System.Drawing.Point(275, 255)
        Me.tbLengthC.Name = "tbLengthC"
        Me.tbLengthC.Size = New System.Drawing.Size(36, 20)
        Me.tbLengthC.TabIndex = 5
        Me.tbLengthC.Text = "0"
        '
        'tbWidthC
        '
        Me.tbWidthC.Location = New System.Drawing.Point(230, 344)
        Me.tbWidthC.Name = "tbWidthC"
        Me.tbWidthC.Size = New System.Drawing.Size(36, 20)
        Me.tbWidthC.TabIndex = 2
        Me.tbWidthC.Text = "0"
        '
        'tbStoriesC
        '
        Me.tbStoriesC.Location = New System.Drawing.Point(349, 136)
        Me.tbStoriesC.Name = "tbStoriesC"
        Me.tbStoriesC.Size = New System.Drawing.Size(36, 20)
        Me.tbStoriesC.TabIndex = 9
        Me.tbStoriesC.Text = "0"
        '
        'tbWidthD
        '
        Me.tbWidthD.Location = New System.Drawing.Point(354, 228)
        Me.tbWidthD.Name = "tbWidthD"
        Me.tbWidthD.Size = New System.Drawing.Size(36, 20)
        Me.tbWidthD.TabIndex = 3
        Me.tbWidthD.Text = "0"
        '
        'tbStoriesB
        '
        Me.tbStoriesB.Location = New System.Drawing.Point(234, 136)
        Me.tbStoriesB.Name = "tbStoriesB"
        Me.tbStoriesB.Size = New System.Drawing.Size(36, 20)
        Me.tbStoriesB.TabIndex = 8
        Me.tbStoriesB.Text = "0"
        '
        'tbStoriesA
        '
        Me.tbStoriesA.Location = New System.Drawing.Point(106, 136)
        Me.tbStoriesA.Name = "tbStoriesA"
        Me.tbStoriesA.Size = New System.Drawing.Size(36, 20)
        Me.tbStoriesA.TabIndex = 7
        Me.tbStoriesA.Text = "0"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.tShape
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(559, 468)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'frmTShaped
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 496)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmTShaped"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Square Foot Calculator"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tbDescriptionC As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tbDescriptionB As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbDescriptionA As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbLengthD As System.Windows.Forms.TextBox
    Friend WithEvents tbLengthB As System.Windows.Forms.TextBox
    Friend WithEvents tbWidthA As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbTotalSqFt As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbLengthA As System.Windows.Forms.TextBox
    Friend WithEvents tbWidthB As System.Windows.Forms.TextBox
    Friend WithEvents tbLengthC As System.Windows.Forms.TextBox
    Friend WithEvents tbWidthC As System.Windows.Forms.TextBox
    Friend WithEvents tbStoriesC As System.Windows.Forms.TextBox
    Friend WithEvents tbWidthD As System.Windows.Forms.TextBox
    Friend WithEvents tbStoriesB As System.Windows.Forms.TextBox
    Friend WithEvents tbStoriesA As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btSave As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btClose As Infragistics.Win.Misc.UltraButton
End Class
