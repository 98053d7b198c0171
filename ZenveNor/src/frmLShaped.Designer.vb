<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLShaped
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLShaped))
        Me.tbDescriptionB = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.tbDescriptionA = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btSave = New Infragistics.Win.Misc.UltraButton
        Me.btClose = New Infragistics.Win.Misc.UltraButton
        Me.tbWidthA = New System.Windows.Forms.TextBox
        Me.tbTotalLength = New System.Windows.Forms.TextBox
        Me.tbLengthA = New System.Windows.Forms.TextBox
        Me.lbTotalSqFt = New System.Windows.Forms.Label
        Me.tbStoriesA = New System.Windows.Forms.TextBox
        Me.lbSqFt = New System.Windows.Forms.Label
        Me.tbWidthB = New System.Windows.Forms.TextBox
        Me.tbLengthB = New System.Windows.Forms.TextBox
        Me.tbStoriesB = New System.Windows.Forms.TextBox
        Me.tbTotalWidth = New System.Windows.Forms.TextBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbDescriptionB
        '
        Me.tbDescriptionB.Location = New System.Drawing.Point(446, 165)
        Me.tbDescriptionB.Multiline = True
        Me.tbDescriptionB.Name = "tbDescriptionB"
        Me.tbDescriptionB.Size = New System.Drawing.Size(256, 95)
        Me.tbDescriptionB.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(444, 147)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(162, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Description for the right element :"
        '
        'tbDescriptionA
        '
        Me.tbDescriptionA.Location = New System.Drawing.Point(447, 28)
        Me.tbDescriptionA.Multiline = True
        Me.tbDescriptionA.Name = "tbDescriptionA"
        Me.tbDescriptionA.Size = New System.Drawing.Size(256, 95)
        Me.tbDescriptionA.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(444, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(156, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Description for the left element :"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btSave)
        Me.Panel1.Controls.Add(Me.btClose)
        Me.Panel1.Controls.Add(Me.tbDescriptionB)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.tbDescriptionA)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.tbWidthA)
        Me.Panel1.Controls.Add(Me.tbTotalLength)
        Me.Panel1.Controls.Add(Me.tbLengthA)
        Me.Panel1.Controls.Add(Me.lbTotalSqFt)
        Me.Panel1.Controls.Add(Me.tbStoriesA)
        Me.Panel1.Controls.Add(Me.lbSqFt)
        Me.Panel1.Controls.Add(Me.tbWidthB)
        Me.Panel1.Controls.Add(Me.tbLengthB)
        Me.Panel1.Controls.Add(Me.tbStoriesB)
        Me.Panel1.Controls.Add(Me.tbTotalWidth)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(715, 384)
        Me.Panel1.TabIndex = 15
        '
        'btSave
        '
        Me.btSave.Location = New System.Drawing.Point(464, 348)
        Me.btSave.Name = "btSave"
        Me.btSave.Size = New System.Drawing.Size(105, 23)
        Me.btSave.TabIndex = 9
        Me.btSave.Text = "Save"
        '
        'btClose
        '
        Me.btClose.Location = New System.Drawing.Point(575, 348)
        Me.btClose.Name = "btClose"
        Me.btClose.Size = New System.Drawing.Size(105, 23)
        Me.btClose.TabIndex = 10
        Me.btClose.Text = "Close (No Save)"
        '
        'tbWidthA
        '
        Me.tbWidthA.Location = New System.Drawing.Point(147, 35)
        Me.tbWidthA.Name = "tbWidthA"
        Me.tbWidthA.Size = New System.Drawing.Size(29, 20)
        Me.tbWidthA.TabIndex = 1
        '
        'tbTotalLength
        '
        Me.tbTotalLength.Location = New System.Drawing.Point(87, 165)
        Me.tbTotalLength.Name = "tbTotalLength"
        Me.tbTotalLength.ReadOnly = True
        Me.tbTotalLength.Size = New System.Drawing.Size(29, 20)
        Me.tbTotalLength.TabIndex = 99
        '
        'tbLengthA
        '
        Me.tbLengthA.Location = New System.Drawing.Point(207, 119)
        Me.tbLengthA.Name = "tbLengthA"
        Me.tbLengthA.Size = New System.Drawing.Size(29, 20)
        Me.tbLengthA.TabIndex = 3
        '
        'lbTotalSqFt
        '
        Me.lbTotalSqFt.Font = New System.Drawing.Font("Segoe UI", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTotalSqFt.Location = New System.Drawing.Point(487, 303)
        Me.lbTotalSqFt.Name = "lbTotalSqFt"
        Me.lbTotalSqFt.Size = New System.Drawing.Size(168, 30)
        Me.lbTotalSqFt.TabIndex = 10
        Me.lbTotalSqFt.Text = "0"
        Me.lbTotalSqFt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbStoriesA
        '
        Me.tbStoriesA.Location = New System.Drawing.Point(147, 107)
        Me.tbStoriesA.Name = "tbStoriesA"
        Me.tbStoriesA.Size = New System.Drawing.Size(29, 20)
        Me.tbStoriesA.TabIndex = 5
        '
        'lbSqFt
        '
        Me.lbSqFt.AutoSize = True
        Me.lbSqFt.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSqFt.Location = New System.Drawing.Point(483, 273)
        Me.lbSqFt.Name = "lbSqFt"
        Me.lbSqFt.Size = New System.Drawing.Size(172, 21)
        Me.lbSqFt.TabIndex = 9
        Me.lbSqFt.Text = "Total Square Footage"
        '
        'tbWidthB
        '
        Me.tbWidthB.Location = New System.Drawing.Point(257, 177)
        Me.tbWidthB.Name = "tbWidthB"
        Me.tbWidthB.Size = New System.Drawing.Size(29, 20)
        Me.tbWidthB.TabIndex = 2
        '
        'tbLengthB
        '
        Me.tbLengthB.Location = New System.Drawing.Point(332, 239)
        Me.tbLengthB.Name = "tbLengthB"
        Me.tbLengthB.Size = New System.Drawing.Size(29, 20)
        Me.tbLengthB.TabIndex = 4
        '
        'tbStoriesB
        '
        Me.tbStoriesB.Location = New System.Drawing.Point(251, 213)
        Me.tbStoriesB.Name = "tbStoriesB"
        Me.tbStoriesB.Size = New System.Drawing.Size(29, 20)
        Me.tbStoriesB.TabIndex = 6
        '
        'tbTotalWidth
        '
        Me.tbTotalWidth.Location = New System.Drawing.Point(213, 303)
        Me.tbTotalWidth.Name = "tbTotalWidth"
        Me.tbTotalWidth.ReadOnly = True
        Me.tbTotalWidth.Size = New System.Drawing.Size(29, 20)
        Me.tbTotalWidth.TabIndex = 100
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.ZenveNor.My.Resources.Resources.lShape
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(426, 359)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'frmLShaped
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(715, 385)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmLShaped"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "LShaped"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tbDescriptionB As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbDescriptionA As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tbWidthA As System.Windows.Forms.TextBox
    Friend WithEvents tbTotalLength As System.Windows.Forms.TextBox
    Friend WithEvents tbLengthA As System.Windows.Forms.TextBox
    Friend WithEvents lbTotalSqFt As System.Windows.Forms.Label
    Friend WithEvents tbStoriesA As System.Windows.Forms.TextBox
    Friend WithEvents lbSqFt As System.Windows.Forms.Label
    Friend WithEvents tbWidthB As System.Windows.Forms.TextBox
    Friend WithEvents tbLengthB As System.Windows.Forms.TextBox
    Friend WithEvents tbStoriesB As System.Windows.Forms.TextBox
    Friend WithEvents tbTotalWidth As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btClose As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btSave As Infragistics.Win.Misc.UltraButton
End Class
