<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSquareFootCalculator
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
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSquareFootCalculator))
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblExportHeader = New Infragistics.Win.Misc.UltraLabel
        Me.btSquareShape = New Infragistics.Win.Misc.UltraButton
        Me.btUShape = New Infragistics.Win.Misc.UltraButton
        Me.btTShape = New Infragistics.Win.Misc.UltraButton
        Me.btLShape = New Infragistics.Win.Misc.UltraButton
        Me.btnNoShape = New Infragistics.Win.Misc.UltraButton
        Me.UltraGrid1 = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.lbTotalSqFt = New System.Windows.Forms.Label
        Me.btSave = New Infragistics.Win.Misc.UltraButton
        Me.Panel1.SuspendLayout()
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(21, 485)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(310, 21)
        Me.Label2.TabIndex = 61
        Me.Label2.Text = "Total Square Footage of this Structure : "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(499, 13)
        Me.Label1.TabIndex = 56
        Me.Label1.Text = "Select the appropriate shape to add this shape to the structure or enter the tota" & _
            "l square footage manually"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblExportHeader)
        Me.Panel1.Controls.Add(Me.btSquareShape)
        Me.Panel1.Controls.Add(Me.btUShape)
        Me.Panel1.Controls.Add(Me.btTShape)
        Me.Panel1.Controls.Add(Me.btLShape)
        Me.Panel1.Controls.Add(Me.btnNoShape)
        Me.Panel1.Controls.Add(Me.UltraGrid1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(792, 482)
        Me.Panel1.TabIndex = 59
        '
        'lblExportHeader
        '
        Me.lblExportHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExportHeader.Location = New System.Drawing.Point(12, 16)
        Me.lblExportHeader.Name = "lblExportHeader"
        Me.lblExportHeader.Size = New System.Drawing.Size(226, 27)
        Me.lblExportHeader.TabIndex = 81
        Me.lblExportHeader.Text = "Square Foot Calculator"
        '
        'btSquareShape
        '
        Appearance15.Image = CType(resources.GetObject("Appearance15.Image"), Object)
        Appearance15.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Centered
        Appearance15.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance15.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.btSquareShape.Appearance = Appearance15
        Me.btSquareShape.ImageSize = New System.Drawing.Size(35, 35)
        Me.btSquareShape.Location = New System.Drawing.Point(352, 96)
        Me.btSquareShape.Name = "btSquareShape"
        Me.btSquareShape.Size = New System.Drawing.Size(75, 71)
        Me.btSquareShape.TabIndex = 3
        '
        'btUShape
        '
        Appearance16.Image = CType(resources.GetObject("Appearance16.Image"), Object)
        Appearance16.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Centered
        Appearance16.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance16.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.btUShape.Appearance = Appearance16
        Me.btUShape.ImageSize = New System.Drawing.Size(35, 35)
        Me.btUShape.Location = New System.Drawing.Point(460, 96)
        Me.btUShape.Name = "btUShape"
        Me.btUShape.Size = New System.Drawing.Size(75, 71)
        Me.btUShape.TabIndex = 4
        '
        'btTShape
        '
        Appearance14.Image = CType(resources.GetObject("Appearance14.Image"), Object)
        Appearance14.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Centered
        Appearance14.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance14.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.btTShape.Appearance = Appearance14
        Me.btTShape.ImageSize = New System.Drawing.Size(35, 35)
        Me.btTShape.Location = New System.Drawing.Point(236, 96)
        Me.btTShape.Name = "btTShape"
        Me.btTShape.Size = New System.Drawing.Size(75, 71)
        Me.btTShape.TabIndex = 2
        '
        'btLShape
        '
        Appearance13.Image = CType(resources.GetObject("Appearance13.Image"), Object)
        Appearance13.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Centered
        Appearance13.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance13.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.btLShape.Appearance = Appearance13
        Me.btLShape.ImageSize = New System.Drawing.Size(35, 35)
        Me.btLShape.ImageTransparentColor = System.Drawing.Color.Empty
        Me.btLShape.Location = New System.Drawing.Point(123, 96)
        Me.btLShape.Name = "btLShape"
        Me.btLShape.Size = New System.Drawing.Size(75, 71)
        Me.btLShape.TabIndex = 1
        '
        'btnNoShape
        '
        Me.btnNoShape.Location = New System.Drawing.Point(567, 96)
        Me.btnNoShape.Name = "btnNoShape"
        Me.btnNoShape.Size = New System.Drawing.Size(75, 71)
        Me.btnNoShape.TabIndex = 5
        Me.btnNoShape.Text = "Enter Total Square Footage Manually"
        '
        'UltraGrid1
        '
        Appearance1.BackColor = System.Drawing.SystemColors.Window
        Appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.UltraGrid1.DisplayLayout.Appearance = Appearance1
        Me.UltraGrid1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGrid1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance4.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance4.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance4.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.GroupByBox.Appearance = Appearance4
        Appearance2.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid1.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance2
        Me.UltraGrid1.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance5.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance5.BackColor2 = System.Drawing.SystemColors.Control
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance5.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid1.DisplayLayout.GroupByBox.PromptAppearance = Appearance5
        Me.UltraGrid1.DisplayLayout.MaxColScrollRegions = 1
        Me.UltraGrid1.DisplayLayout.MaxRowScrollRegions = 1
        Appearance7.BackColor = System.Drawing.SystemColors.Window
        Appearance7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraGrid1.DisplayLayout.Override.ActiveCellAppearance = Appearance7
        Appearance8.BackColor = System.Drawing.SystemColors.Highlight
        Appearance8.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.UltraGrid1.DisplayLayout.Override.ActiveRowAppearance = Appearance8
        Me.UltraGrid1.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UltraGrid1.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance3.BackColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.Override.CardAreaAppearance = Appearance3
        Appearance10.BorderColor = System.Drawing.Color.Silver
        Appearance10.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UltraGrid1.DisplayLayout.Override.CellAppearance = Appearance10
        Me.UltraGrid1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.UltraGrid1.DisplayLayout.Override.CellPadding = 0
        Appearance9.BackColor = System.Drawing.SystemColors.Control
        Appearance9.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance9.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance9.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.Override.GroupByRowAppearance = Appearance9
        Appearance6.TextHAlignAsString = "Left"
        Me.UltraGrid1.DisplayLayout.Override.HeaderAppearance = Appearance6
        Me.UltraGrid1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UltraGrid1.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance11.BackColor = System.Drawing.SystemColors.Window
        Appearance11.BorderColor = System.Drawing.Color.Silver
        Me.UltraGrid1.DisplayLayout.Override.RowAppearance = Appearance11
        Me.UltraGrid1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance12.BackColor = System.Drawing.SystemColors.ControlLight
        Me.UltraGrid1.DisplayLayout.Override.TemplateAddRowAppearance = Appearance12
        Me.UltraGrid1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UltraGrid1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UltraGrid1.Location = New System.Drawing.Point(25, 184)
        Me.UltraGrid1.Name = "UltraGrid1"
        Me.UltraGrid1.Size = New System.Drawing.Size(738, 280)
        Me.UltraGrid1.TabIndex = 6
        Me.UltraGrid1.Text = "The Individual Calculator/Calculators used in deriving the total square footage"
        '
        'lbTotalSqFt
        '
        Me.lbTotalSqFt.AutoSize = True
        Me.lbTotalSqFt.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lbTotalSqFt.Location = New System.Drawing.Point(348, 485)
        Me.lbTotalSqFt.Name = "lbTotalSqFt"
        Me.lbTotalSqFt.Size = New System.Drawing.Size(19, 21)
        Me.lbTotalSqFt.TabIndex = 62
        Me.lbTotalSqFt.Text = "0"
        '
        'btSave
        '
        Me.btSave.Location = New System.Drawing.Point(505, 488)
        Me.btSave.Name = "btSave"
        Me.btSave.Size = New System.Drawing.Size(258, 23)
        Me.btSave.TabIndex = 7
        Me.btSave.Text = "Save the Total Square Footage and Close Form"
        '
        'frmSquareFootCalculator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 528)
        Me.Controls.Add(Me.btSave)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lbTotalSqFt)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSquareFootCalculator"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Square Foot Calculator"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbTotalSqFt As System.Windows.Forms.Label
    Friend WithEvents UltraGrid1 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents btnNoShape As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btSave As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btLShape As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btSquareShape As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btUShape As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btTShape As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblExportHeader As Infragistics.Win.Misc.UltraLabel

End Class
