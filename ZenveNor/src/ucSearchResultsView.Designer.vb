<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucSearchResultsView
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
        Dim appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ultraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Assessment Date", -1, Nothing, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Ascending, False)
        Dim appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn8 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Percent Damaged")
        Dim UltraGridColumn11 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Inspector Name", 0)
        Dim UltraGridColumn12 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AssessmentID", 1)
        Dim UltraGridColumn13 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("APropertyID", 2)
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Edit", 3)
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Delete", 4)
        Dim UltraToolTipInfo1 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("", Infragistics.Win.ToolTipImage.Default, Nothing, Infragistics.Win.DefaultableBoolean.True)
        Dim UltraToolTipInfo3 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("", Infragistics.Win.ToolTipImage.Default, Nothing, Infragistics.Win.DefaultableBoolean.False)
        Dim UltraToolTipInfo4 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("", Infragistics.Win.ToolTipImage.Default, Nothing, Infragistics.Win.DefaultableBoolean.True)
        Dim UltraToolTipInfo2 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("", Infragistics.Win.ToolTipImage.Default, Nothing, Infragistics.Win.DefaultableBoolean.False)
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucSearchResultsView))
        Dim UltraToolTipInfo5 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("", Infragistics.Win.ToolTipImage.Default, Nothing, Infragistics.Win.DefaultableBoolean.True)
        Dim UltraToolTipInfo7 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("", Infragistics.Win.ToolTipImage.Default, Nothing, Infragistics.Win.DefaultableBoolean.False)
        Dim UltraToolTipInfo8 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("", Infragistics.Win.ToolTipImage.Default, Nothing, Infragistics.Win.DefaultableBoolean.False)
        Dim UltraToolTipInfo9 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("", Infragistics.Win.ToolTipImage.Default, Nothing, Infragistics.Win.DefaultableBoolean.False)
        Dim UltraToolTipInfo6 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("", Infragistics.Win.ToolTipImage.Default, Nothing, Infragistics.Win.DefaultableBoolean.False)
        Dim UltraToolTipInfo10 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("", Infragistics.Win.ToolTipImage.Default, Nothing, Infragistics.Win.DefaultableBoolean.True)
        Me.btnExpandCollapse = New Infragistics.Win.Misc.UltraButton
        Me.UltraGrid1 = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.lblStructureType = New Infragistics.Win.Misc.UltraLabel
        Me.lblCommunity = New Infragistics.Win.Misc.UltraLabel
        Me.lblFirmPanelNumber = New Infragistics.Win.Misc.UltraLabel
        Me.lblOwnerName = New Infragistics.Win.Misc.UltraLabel
        Me.lblPropertyAddress = New Infragistics.Win.Misc.UltraLabel
        Me.lblNumberOfAssessmentsForProperty = New Infragistics.Win.Misc.UltraLabel
        Me.pbStructureType = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.ToolTipEdit = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        Me.pbEdit = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.pbDeleteProperty = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.ToolTipStructureType = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        Me.ToolTipDelete = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        Me.ToolTip = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        Me.bcgWorker1 = New System.ComponentModel.BackgroundWorker
        Me.bcgWorker2 = New System.ComponentModel.BackgroundWorker
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnExpandCollapse
        '
        Me.btnExpandCollapse.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Me.btnExpandCollapse.Location = New System.Drawing.Point(3, 3)
        Me.btnExpandCollapse.Name = "btnExpandCollapse"
        Me.btnExpandCollapse.ShowFocusRect = False
        Me.btnExpandCollapse.ShowOutline = False
        Me.btnExpandCollapse.Size = New System.Drawing.Size(20, 23)
        Me.btnExpandCollapse.TabIndex = 11
        Me.btnExpandCollapse.Text = "-"
        Me.btnExpandCollapse.UseAppStyling = False
        '
        'UltraGrid1
        '
        Me.UltraGrid1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        appearance1.BackColor = System.Drawing.Color.WhiteSmoke
        appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.UltraGrid1.DisplayLayout.Appearance = appearance1
        Me.UltraGrid1.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn
        UltraGridColumn7.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        appearance31.Image = Global.ZenveNor.My.Resources.Resources.edit
        appearance31.ImageBackground = Global.ZenveNor.My.Resources.Resources.edit
        appearance31.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        appearance31.ImageHAlign = Infragistics.Win.HAlign.Center
        appearance31.ImageVAlign = Infragistics.Win.VAlign.Middle
        UltraGridColumn7.CellButtonAppearance = appearance31
        UltraGridColumn7.Header.VisiblePosition = 0
        UltraGridColumn7.Width = 138
        UltraGridColumn8.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        UltraGridColumn8.Header.VisiblePosition = 1
        UltraGridColumn8.Width = 139
        UltraGridColumn11.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        UltraGridColumn11.Header.VisiblePosition = 2
        UltraGridColumn11.Width = 613
        UltraGridColumn12.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        UltraGridColumn12.Header.VisiblePosition = 3
        UltraGridColumn12.Hidden = True
        UltraGridColumn13.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        UltraGridColumn13.Header.VisiblePosition = 4
        UltraGridColumn13.Hidden = True
        UltraGridColumn1.DataType = GetType(System.Drawing.Bitmap)
        UltraGridColumn1.Header.VisiblePosition = 5
        UltraGridColumn1.Style = CType(27, Infragistics.Win.UltraWinGrid.ColumnStyle)
        UltraGridColumn1.Width = 42
        UltraGridColumn5.DataType = GetType(System.Drawing.Bitmap)
        UltraGridColumn5.Header.VisiblePosition = 6
        UltraGridColumn5.Style = CType(27, Infragistics.Win.UltraWinGrid.ColumnStyle)
        UltraGridColumn5.Width = 23
        ultraGridBand1.Columns.AddRange(New Object() {UltraGridColumn7, UltraGridColumn8, UltraGridColumn11, UltraGridColumn12, UltraGridColumn13, UltraGridColumn1, UltraGridColumn5})
        Me.UltraGrid1.DisplayLayout.BandsSerializer.Add(ultraGridBand1)
        Me.UltraGrid1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGrid1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False
        Me.UltraGrid1.DisplayLayout.DefaultSelectedBackColor = System.Drawing.Color.WhiteSmoke
        appearance2.BackColor = System.Drawing.SystemColors.ActiveBorder
        appearance2.BackColor2 = System.Drawing.SystemColors.ControlDark
        appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        appearance2.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.GroupByBox.Appearance = appearance2
        appearance3.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid1.DisplayLayout.GroupByBox.BandLabelAppearance = appearance3
        Me.UltraGrid1.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGrid1.DisplayLayout.GroupByBox.Hidden = True
        appearance4.BackColor = System.Drawing.SystemColors.ControlLightLight
        appearance4.BackColor2 = System.Drawing.SystemColors.Control
        appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        appearance4.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid1.DisplayLayout.GroupByBox.PromptAppearance = appearance4
        Me.UltraGrid1.DisplayLayout.MaxColScrollRegions = 1
        Me.UltraGrid1.DisplayLayout.MaxRowScrollRegions = 1
        appearance5.BackColor = System.Drawing.SystemColors.Window
        appearance5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraGrid1.DisplayLayout.Override.ActiveCellAppearance = appearance5
        appearance6.BackColor = System.Drawing.Color.White
        appearance6.ForeColor = System.Drawing.Color.Black
        Me.UltraGrid1.DisplayLayout.Override.ActiveRowAppearance = appearance6
        Me.UltraGrid1.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UltraGrid1.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        appearance7.BackColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.Override.CardAreaAppearance = appearance7
        appearance8.BorderColor = System.Drawing.Color.Silver
        appearance8.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UltraGrid1.DisplayLayout.Override.CellAppearance = appearance8
        Me.UltraGrid1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.UltraGrid1.DisplayLayout.Override.CellPadding = 0
        appearance9.BackColor = System.Drawing.SystemColors.Control
        appearance9.BackColor2 = System.Drawing.SystemColors.ControlDark
        appearance9.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        appearance9.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.Override.GroupByRowAppearance = appearance9
        appearance10.TextHAlignAsString = "Left"
        Me.UltraGrid1.DisplayLayout.Override.HeaderAppearance = appearance10
        Me.UltraGrid1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UltraGrid1.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        appearance11.BackColor = System.Drawing.Color.White
        appearance11.BorderColor = System.Drawing.Color.Silver
        Me.UltraGrid1.DisplayLayout.Override.RowAppearance = appearance11
        Me.UltraGrid1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False
        appearance12.BackColor = System.Drawing.SystemColors.ControlLight
        Me.UltraGrid1.DisplayLayout.Override.TemplateAddRowAppearance = appearance12
        Me.UltraGrid1.DisplayLayout.Scrollbars = Infragistics.Win.UltraWinGrid.Scrollbars.None
        Me.UltraGrid1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UltraGrid1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UltraGrid1.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.UltraGrid1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraGrid1.Location = New System.Drawing.Point(22, 41)
        Me.UltraGrid1.Name = "UltraGrid1"
        Me.UltraGrid1.Size = New System.Drawing.Size(977, 0)
        Me.UltraGrid1.TabIndex = 17
        Me.UltraGrid1.Text = "UltraGrid1"
        UltraToolTipInfo1.Enabled = Infragistics.Win.DefaultableBoolean.True
        Me.ToolTip.SetUltraToolTip(Me.UltraGrid1, UltraToolTipInfo1)
        Me.UltraGrid1.UseAppStyling = False
        Me.UltraGrid1.UseOsThemes = Infragistics.Win.DefaultableBoolean.False
        '
        'lblStructureType
        '
        Me.lblStructureType.Location = New System.Drawing.Point(29, 16)
        Me.lblStructureType.Name = "lblStructureType"
        Me.lblStructureType.Size = New System.Drawing.Size(11, 10)
        Me.lblStructureType.TabIndex = 18
        Me.lblStructureType.Text = "StructureType"
        '
        'lblCommunity
        '
        Me.lblCommunity.Location = New System.Drawing.Point(127, 8)
        Me.lblCommunity.Name = "lblCommunity"
        Me.lblCommunity.Size = New System.Drawing.Size(156, 18)
        Me.lblCommunity.TabIndex = 19
        Me.lblCommunity.Text = "Community"
        '
        'lblFirmPanelNumber
        '
        Me.lblFirmPanelNumber.Location = New System.Drawing.Point(279, 8)
        Me.lblFirmPanelNumber.Name = "lblFirmPanelNumber"
        Me.lblFirmPanelNumber.Size = New System.Drawing.Size(65, 18)
        Me.lblFirmPanelNumber.TabIndex = 21
        Me.lblFirmPanelNumber.Text = "FIRMPanel"
        '
        'lblOwnerName
        '
        Me.lblOwnerName.Location = New System.Drawing.Point(356, 8)
        Me.lblOwnerName.Name = "lblOwnerName"
        Me.lblOwnerName.Size = New System.Drawing.Size(151, 18)
        Me.lblOwnerName.TabIndex = 22
        Me.lblOwnerName.Text = "OwnerName"
        '
        'lblPropertyAddress
        '
        Me.lblPropertyAddress.AutoSize = True
        Me.lblPropertyAddress.Location = New System.Drawing.Point(519, 8)
        Me.lblPropertyAddress.MaximumSize = New System.Drawing.Size(372, 0)
        Me.lblPropertyAddress.Name = "lblPropertyAddress"
        Me.lblPropertyAddress.Size = New System.Drawing.Size(89, 14)
        Me.lblPropertyAddress.TabIndex = 23
        Me.lblPropertyAddress.Text = "PropertyAddress"
        '
        'lblNumberOfAssessmentsForProperty
        '
        Me.lblNumberOfAssessmentsForProperty.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNumberOfAssessmentsForProperty.Location = New System.Drawing.Point(917, 8)
        Me.lblNumberOfAssessmentsForProperty.Name = "lblNumberOfAssessmentsForProperty"
        Me.lblNumberOfAssessmentsForProperty.Size = New System.Drawing.Size(29, 14)
        Me.lblNumberOfAssessmentsForProperty.TabIndex = 24
        Me.lblNumberOfAssessmentsForProperty.Text = "0"
        '
        'pbStructureType
        '
        Me.pbStructureType.BorderShadowColor = System.Drawing.Color.Empty
        Me.pbStructureType.Location = New System.Drawing.Point(50, 3)
        Me.pbStructureType.Name = "pbStructureType"
        Me.pbStructureType.Size = New System.Drawing.Size(23, 25)
        Me.pbStructureType.TabIndex = 26
        UltraToolTipInfo3.Enabled = Infragistics.Win.DefaultableBoolean.False
        Me.ToolTipEdit.SetUltraToolTip(Me.pbStructureType, UltraToolTipInfo3)
        UltraToolTipInfo4.Enabled = Infragistics.Win.DefaultableBoolean.True
        Me.ToolTipStructureType.SetUltraToolTip(Me.pbStructureType, UltraToolTipInfo4)
        UltraToolTipInfo2.Enabled = Infragistics.Win.DefaultableBoolean.False
        Me.ToolTipDelete.SetUltraToolTip(Me.pbStructureType, UltraToolTipInfo2)
        '
        'ToolTipEdit
        '
        Me.ToolTipEdit.ContainingControl = Me
        Me.ToolTipEdit.ToolTipTitle = "Edit / View Property"
        '
        'pbEdit
        '
        Me.pbEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbEdit.BorderShadowColor = System.Drawing.Color.Empty
        Me.pbEdit.Image = CType(resources.GetObject("pbEdit.Image"), Object)
        Me.pbEdit.Location = New System.Drawing.Point(970, 5)
        Me.pbEdit.Name = "pbEdit"
        Me.pbEdit.Size = New System.Drawing.Size(18, 20)
        Me.pbEdit.TabIndex = 27
        UltraToolTipInfo5.Enabled = Infragistics.Win.DefaultableBoolean.True
        Me.ToolTipEdit.SetUltraToolTip(Me.pbEdit, UltraToolTipInfo5)
        UltraToolTipInfo7.Enabled = Infragistics.Win.DefaultableBoolean.False
        Me.ToolTipStructureType.SetUltraToolTip(Me.pbEdit, UltraToolTipInfo7)
        UltraToolTipInfo8.Enabled = Infragistics.Win.DefaultableBoolean.False
        Me.ToolTipDelete.SetUltraToolTip(Me.pbEdit, UltraToolTipInfo8)
        '
        'pbDeleteProperty
        '
        Me.pbDeleteProperty.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbDeleteProperty.BorderShadowColor = System.Drawing.Color.Empty
        Me.pbDeleteProperty.Image = CType(resources.GetObject("pbDeleteProperty.Image"), Object)
        Me.pbDeleteProperty.ImageTransparentColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pbDeleteProperty.Location = New System.Drawing.Point(999, 3)
        Me.pbDeleteProperty.Name = "pbDeleteProperty"
        Me.pbDeleteProperty.Size = New System.Drawing.Size(19, 23)
        Me.pbDeleteProperty.TabIndex = 25
        UltraToolTipInfo9.Enabled = Infragistics.Win.DefaultableBoolean.False
        Me.ToolTipEdit.SetUltraToolTip(Me.pbDeleteProperty, UltraToolTipInfo9)
        UltraToolTipInfo6.Enabled = Infragistics.Win.DefaultableBoolean.False
        Me.ToolTipStructureType.SetUltraToolTip(Me.pbDeleteProperty, UltraToolTipInfo6)
        UltraToolTipInfo10.Enabled = Infragistics.Win.DefaultableBoolean.True
        Me.ToolTipDelete.SetUltraToolTip(Me.pbDeleteProperty, UltraToolTipInfo10)
        '
        'ToolTipStructureType
        '
        Me.ToolTipStructureType.ContainingControl = Me
        '
        'ToolTipDelete
        '
        Me.ToolTipDelete.ContainingControl = Me
        Me.ToolTipDelete.ToolTipTitle = "Delete Property"
        '
        'ToolTip
        '
        Me.ToolTip.ContainingControl = Me
        '
        'bcgWorker1
        '
        Me.bcgWorker1.WorkerSupportsCancellation = True
        '
        'bcgWorker2
        '
        Me.bcgWorker2.WorkerSupportsCancellation = True
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(1021, 29)
        Me.ShapeContainer1.TabIndex = 28
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape1
        '
        Me.LineShape1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 0
        Me.LineShape1.X2 = 1015
        Me.LineShape1.Y1 = 0
        Me.LineShape1.Y2 = 0
        '
        'ucSearchResultsView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.Controls.Add(Me.pbEdit)
        Me.Controls.Add(Me.pbStructureType)
        Me.Controls.Add(Me.pbDeleteProperty)
        Me.Controls.Add(Me.lblNumberOfAssessmentsForProperty)
        Me.Controls.Add(Me.lblPropertyAddress)
        Me.Controls.Add(Me.lblOwnerName)
        Me.Controls.Add(Me.lblFirmPanelNumber)
        Me.Controls.Add(Me.lblCommunity)
        Me.Controls.Add(Me.lblStructureType)
        Me.Controls.Add(Me.UltraGrid1)
        Me.Controls.Add(Me.btnExpandCollapse)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Name = "ucSearchResultsView"
        Me.Size = New System.Drawing.Size(1021, 29)
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnExpandCollapse As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraGrid1 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents lblStructureType As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblCommunity As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblFirmPanelNumber As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblOwnerName As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblPropertyAddress As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblNumberOfAssessmentsForProperty As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents pbDeleteProperty As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents pbStructureType As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents pbEdit As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents ToolTipEdit As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
    Friend WithEvents ToolTipDelete As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
    Friend WithEvents ToolTipStructureType As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
    Friend WithEvents ToolTip As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
    Friend WithEvents bcgWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents bcgWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape

End Class
