<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucExportView
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim Export_Assessment As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Export Assessment")
        Dim Assessment_Date As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Assessment Date")
        Dim Percent_Damaged As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Percent Damaged", 0)
        Dim Inspector_Name As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Inspector Name", 1, Nothing, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Descending, False)
        Dim AssessmentID As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AssessmentID", 2)
        Dim APropertyID As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("APropertyID", 3)
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraToolTipInfo1 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("", Infragistics.Win.ToolTipImage.None, Nothing, Infragistics.Win.DefaultableBoolean.[True])
        Dim UltraToolTipInfo2 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("", Infragistics.Win.ToolTipImage.None, Nothing, Infragistics.Win.DefaultableBoolean.[True])
        Dim UltraToolTipInfo4 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("", Infragistics.Win.ToolTipImage.None, Nothing, Infragistics.Win.DefaultableBoolean.[True])
        Me.lblCounty = New Infragistics.Win.Misc.UltraLabel
        Me.lblCity = New Infragistics.Win.Misc.UltraLabel
        Me.cbExportProperty = New System.Windows.Forms.CheckBox
        Me.btnExpandCollapse = New Infragistics.Win.Misc.UltraButton
        Me.lblPropertyAddress = New Infragistics.Win.Misc.UltraLabel
        Me.lblStructureType = New Infragistics.Win.Misc.UltraLabel
        Me.UltraGrid1 = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.lblOwnersName = New Infragistics.Win.Misc.UltraLabel
        Me.ToolTip = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        Me.pbStructureType = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.ToolTipStructureType = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblCounty
        '
        Me.lblCounty.Location = New System.Drawing.Point(919, 7)
        Me.lblCounty.Name = "lblCounty"
        Me.lblCounty.Size = New System.Drawing.Size(65, 18)
        Me.lblCounty.TabIndex = 14
        Me.lblCounty.Text = "County"
        '
        'lblCity
        '
        Me.lblCity.Location = New System.Drawing.Point(762, 7)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.Size = New System.Drawing.Size(123, 18)
        Me.lblCity.TabIndex = 13
        Me.lblCity.Text = "City"
        '
        'cbExportProperty
        '
        Me.cbExportProperty.AutoSize = True
        Me.cbExportProperty.Location = New System.Drawing.Point(78, 7)
        Me.cbExportProperty.Name = "cbExportProperty"
        Me.cbExportProperty.Size = New System.Drawing.Size(15, 14)
        Me.cbExportProperty.TabIndex = 11
        UltraToolTipInfo1.Enabled = Infragistics.Win.DefaultableBoolean.[True]
        Me.ToolTip.SetUltraToolTip(Me.cbExportProperty, UltraToolTipInfo1)
        Me.cbExportProperty.UseVisualStyleBackColor = True
        '
        'btnExpandCollapse
        '
        Me.btnExpandCollapse.Location = New System.Drawing.Point(3, 3)
        Me.btnExpandCollapse.Name = "btnExpandCollapse"
        Me.btnExpandCollapse.ShowFocusRect = False
        Me.btnExpandCollapse.ShowOutline = False
        Me.btnExpandCollapse.Size = New System.Drawing.Size(20, 23)
        Me.btnExpandCollapse.TabIndex = 10
        Me.btnExpandCollapse.Text = "-"
        Me.btnExpandCollapse.UseAppStyling = False
        '
        'lblPropertyAddress
        '
        Me.lblPropertyAddress.Location = New System.Drawing.Point(429, 7)
        Me.lblPropertyAddress.Name = "lblPropertyAddress"
        Me.lblPropertyAddress.Size = New System.Drawing.Size(327, 18)
        Me.lblPropertyAddress.TabIndex = 9
        Me.lblPropertyAddress.Text = "Property Address"
        '
        'lblStructureType
        '
        Me.lblStructureType.Location = New System.Drawing.Point(149, 7)
        Me.lblStructureType.Name = "lblStructureType"
        Me.lblStructureType.Size = New System.Drawing.Size(18, 18)
        Me.lblStructureType.TabIndex = 15
        Me.lblStructureType.Text = "Structure Type"
        Me.lblStructureType.Visible = False
        '
        'UltraGrid1
        '
        Me.UltraGrid1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Appearance1.BackColor = System.Drawing.SystemColors.Window
        Appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.UltraGrid1.DisplayLayout.Appearance = Appearance1
        Me.UltraGrid1.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn
        UltraGridBand1.Columns.AddRange(New Object() {Export_Assessment, Assessment_Date, Percent_Damaged, Inspector_Name, AssessmentID, APropertyID})
        Export_Assessment.Header.VisiblePosition = 0
        Export_Assessment.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox
        Export_Assessment.Width = 138
        Assessment_Date.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        Assessment_Date.Header.VisiblePosition = 1
        Assessment_Date.Width = 139
        Percent_Damaged.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        Percent_Damaged.Header.VisiblePosition = 2
        Percent_Damaged.Width = 152
        Inspector_Name.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        Inspector_Name.Header.VisiblePosition = 3
        AssessmentID.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        AssessmentID.Header.VisiblePosition = 4
        AssessmentID.Hidden = True
        APropertyID.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        APropertyID.Header.VisiblePosition = 5
        APropertyID.Hidden = True
        Me.UltraGrid1.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.UltraGrid1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGrid1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance2.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance2.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance2.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.GroupByBox.Appearance = Appearance2
        Appearance3.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid1.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance3
        Me.UltraGrid1.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGrid1.DisplayLayout.GroupByBox.Hidden = True
        Appearance4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance4.BackColor2 = System.Drawing.SystemColors.Control
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Elliptical
        Appearance4.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid1.DisplayLayout.GroupByBox.PromptAppearance = Appearance4
        Me.UltraGrid1.DisplayLayout.MaxColScrollRegions = 1
        Me.UltraGrid1.DisplayLayout.MaxRowScrollRegions = 1
        Appearance5.BackColor = System.Drawing.SystemColors.Window
        Appearance5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraGrid1.DisplayLayout.Override.ActiveCellAppearance = Appearance5
        Appearance6.BackColor = System.Drawing.Color.White
        Appearance6.ForeColor = System.Drawing.Color.Black
        Me.UltraGrid1.DisplayLayout.Override.ActiveRowAppearance = Appearance6
        Me.UltraGrid1.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UltraGrid1.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance7.BackColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.Override.CardAreaAppearance = Appearance7
        Appearance8.BorderColor = System.Drawing.Color.Silver
        Appearance8.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UltraGrid1.DisplayLayout.Override.CellAppearance = Appearance8
        Me.UltraGrid1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.UltraGrid1.DisplayLayout.Override.CellPadding = 0
        Appearance9.BackColor = System.Drawing.SystemColors.Control
        Appearance9.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance9.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Elliptical
        Appearance9.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.Override.GroupByRowAppearance = Appearance9
        Appearance11.TextHAlignAsString = "Left"
        Me.UltraGrid1.DisplayLayout.Override.HeaderAppearance = Appearance11
        Me.UltraGrid1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UltraGrid1.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance10.BackColor = System.Drawing.SystemColors.Window
        Appearance10.BorderColor = System.Drawing.Color.Silver
        Me.UltraGrid1.DisplayLayout.Override.RowAppearance = Appearance10
        Me.UltraGrid1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance12.BackColor = System.Drawing.SystemColors.ControlLight
        Me.UltraGrid1.DisplayLayout.Override.TemplateAddRowAppearance = Appearance12
        Me.UltraGrid1.DisplayLayout.Scrollbars = Infragistics.Win.UltraWinGrid.Scrollbars.None
        Me.UltraGrid1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UltraGrid1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UltraGrid1.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.UltraGrid1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraGrid1.Location = New System.Drawing.Point(30, 33)
        Me.UltraGrid1.Name = "UltraGrid1"
        Me.UltraGrid1.Size = New System.Drawing.Size(977, 0)
        Me.UltraGrid1.TabIndex = 16
        Me.UltraGrid1.Text = "UltraGrid1"
        UltraToolTipInfo2.Enabled = Infragistics.Win.DefaultableBoolean.[True]
        Me.ToolTip.SetUltraToolTip(Me.UltraGrid1, UltraToolTipInfo2)
        Me.UltraGrid1.UseAppStyling = False
        '
        'lblOwnersName
        '
        Me.lblOwnersName.Location = New System.Drawing.Point(252, 7)
        Me.lblOwnersName.Name = "lblOwnersName"
        Me.lblOwnersName.Size = New System.Drawing.Size(163, 18)
        Me.lblOwnersName.TabIndex = 17
        Me.lblOwnersName.Text = "Owner's Name"
        '
        'ToolTip
        '
        Me.ToolTip.ContainingControl = Me
        '
        'pbStructureType
        '
        Me.pbStructureType.BorderShadowColor = System.Drawing.Color.Empty
        Me.pbStructureType.Location = New System.Drawing.Point(169, 3)
        Me.pbStructureType.Name = "pbStructureType"
        Me.pbStructureType.Size = New System.Drawing.Size(23, 25)
        Me.pbStructureType.TabIndex = 28
        UltraToolTipInfo4.Enabled = Infragistics.Win.DefaultableBoolean.[True]
        Me.ToolTipStructureType.SetUltraToolTip(Me.pbStructureType, UltraToolTipInfo4)
        '
        'ToolTipStructureType
        '
        Me.ToolTipStructureType.ContainingControl = Me
        '
        'LineShape1
        '
        Me.LineShape1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 3
        Me.LineShape1.X2 = 1018
        Me.LineShape1.Y1 = 0
        Me.LineShape1.Y2 = 0
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(1021, 29)
        Me.ShapeContainer1.TabIndex = 29
        Me.ShapeContainer1.TabStop = False
        '
        'ucExportView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.Controls.Add(Me.pbStructureType)
        Me.Controls.Add(Me.lblOwnersName)
        Me.Controls.Add(Me.UltraGrid1)
        Me.Controls.Add(Me.lblStructureType)
        Me.Controls.Add(Me.lblCounty)
        Me.Controls.Add(Me.lblCity)
        Me.Controls.Add(Me.cbExportProperty)
        Me.Controls.Add(Me.btnExpandCollapse)
        Me.Controls.Add(Me.lblPropertyAddress)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Name = "ucExportView"
        Me.Size = New System.Drawing.Size(1021, 29)
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCounty As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblCity As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cbExportProperty As System.Windows.Forms.CheckBox
    Friend WithEvents btnExpandCollapse As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblPropertyAddress As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblStructureType As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraGrid1 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents lblOwnersName As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ToolTip As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
    Friend WithEvents pbStructureType As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents ToolTipStructureType As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape

End Class
