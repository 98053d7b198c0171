Partial Class frmExcelExport
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem6 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem7 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem8 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem9 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem10 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem11 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem12 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem13 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem14 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem15 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem16 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem17 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem18 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem19 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem20 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem38 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem39 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem40 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem41 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem42 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem43 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem44 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem45 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem46 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem47 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem48 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem49 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem50 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem51 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem52 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem53 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem54 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem55 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem56 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem57 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem58 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem59 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem60 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem61 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem62 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem63 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Me.bcgWorker1 = New System.ComponentModel.BackgroundWorker
        Me.bcgWorker2 = New System.ComponentModel.BackgroundWorker
        Me.ugRecords = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraGridExcelExporter1 = New Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter(Me.components)
        Me.UltraPanel2 = New Infragistics.Win.Misc.UltraPanel
        Me.btnClearAllFilters = New Infragistics.Win.Misc.UltraButton
        Me.btnExport = New Infragistics.Win.Misc.UltraButton
        Me.btnFilter = New Infragistics.Win.Misc.UltraButton
        Me.cbSearchItems = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UltraLabel9 = New Infragistics.Win.Misc.UltraLabel
        Me.cbAssessmentDate = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.UltraLabel8 = New Infragistics.Win.Misc.UltraLabel
        Me.tbSearchCriteria = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.cbStructureType = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.cbMaxDamaged = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.cbMinDamaged = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraPanel1 = New Infragistics.Win.Misc.UltraPanel
        Me.UltraPanel3 = New Infragistics.Win.Misc.UltraPanel
        Me.lblBulkEditorHeader = New System.Windows.Forms.Label
        CType(Me.ugRecords, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraPanel2.ClientArea.SuspendLayout()
        Me.UltraPanel2.SuspendLayout()
        CType(Me.cbSearchItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbAssessmentDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbSearchCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbStructureType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbMaxDamaged, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbMinDamaged, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraPanel1.ClientArea.SuspendLayout()
        Me.UltraPanel1.SuspendLayout()
        Me.UltraPanel3.ClientArea.SuspendLayout()
        Me.UltraPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'bcgWorker1
        '
        '
        'bcgWorker2
        '
        '
        'ugRecords
        '
        Appearance1.BackColor = System.Drawing.SystemColors.Window
        Appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ugRecords.DisplayLayout.Appearance = Appearance1
        Me.ugRecords.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugRecords.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance5.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance5.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance5.BorderColor = System.Drawing.SystemColors.Window
        Me.ugRecords.DisplayLayout.GroupByBox.Appearance = Appearance5
        Appearance15.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugRecords.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance15
        Me.ugRecords.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance2.BackColor2 = System.Drawing.SystemColors.Control
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Elliptical
        Appearance2.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugRecords.DisplayLayout.GroupByBox.PromptAppearance = Appearance2
        Me.ugRecords.DisplayLayout.MaxColScrollRegions = 1
        Me.ugRecords.DisplayLayout.MaxRowScrollRegions = 1
        Appearance3.BackColor = System.Drawing.SystemColors.Window
        Appearance3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugRecords.DisplayLayout.Override.ActiveCellAppearance = Appearance3
        Appearance18.BackColor = System.Drawing.SystemColors.Highlight
        Appearance18.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ugRecords.DisplayLayout.Override.ActiveRowAppearance = Appearance18
        Me.ugRecords.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        Me.ugRecords.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ugRecords.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance4.BackColor = System.Drawing.SystemColors.Window
        Me.ugRecords.DisplayLayout.Override.CardAreaAppearance = Appearance4
        Appearance12.BorderColor = System.Drawing.Color.Silver
        Appearance12.TextTrimming = Infragistics.Win.TextTrimming.Word
        Me.ugRecords.DisplayLayout.Override.CellAppearance = Appearance12
        Me.ugRecords.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ugRecords.DisplayLayout.Override.CellPadding = 0
        Appearance8.BackColor = System.Drawing.SystemColors.Control
        Appearance8.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance8.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.Elliptical
        Appearance8.BorderColor = System.Drawing.SystemColors.Window
        Me.ugRecords.DisplayLayout.Override.GroupByRowAppearance = Appearance8
        Appearance9.TextHAlignAsString = "Left"
        Me.ugRecords.DisplayLayout.Override.HeaderAppearance = Appearance9
        Me.ugRecords.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ugRecords.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance10.BackColor = System.Drawing.SystemColors.Window
        Appearance10.BorderColor = System.Drawing.Color.Silver
        Me.ugRecords.DisplayLayout.Override.RowAppearance = Appearance10
        Me.ugRecords.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance11.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugRecords.DisplayLayout.Override.TemplateAddRowAppearance = Appearance11
        Me.ugRecords.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugRecords.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugRecords.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugRecords.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugRecords.Location = New System.Drawing.Point(0, 0)
        Me.ugRecords.Name = "ugRecords"
        Me.ugRecords.Size = New System.Drawing.Size(806, 402)
        Me.ugRecords.TabIndex = 13
        Me.ugRecords.Text = "Export to Excel"
        '
        'UltraPanel2
        '
        Appearance19.BackColor = System.Drawing.Color.Gainsboro
        Me.UltraPanel2.Appearance = Appearance19
        '
        'UltraPanel2.ClientArea
        '
        Me.UltraPanel2.ClientArea.Controls.Add(Me.btnClearAllFilters)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.btnExport)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.btnFilter)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.cbSearchItems)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.UltraLabel9)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.cbAssessmentDate)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.UltraLabel8)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.tbSearchCriteria)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.cbStructureType)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.cbMaxDamaged)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.cbMinDamaged)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.UltraLabel7)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.UltraLabel3)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.UltraLabel6)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.UltraLabel5)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.UltraLabel2)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.UltraLabel1)
        Me.UltraPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraPanel2.Location = New System.Drawing.Point(0, 0)
        Me.UltraPanel2.Name = "UltraPanel2"
        Me.UltraPanel2.Size = New System.Drawing.Size(804, 131)
        Me.UltraPanel2.TabIndex = 17
        '
        'btnClearAllFilters
        '
        Me.btnClearAllFilters.Location = New System.Drawing.Point(534, 87)
        Me.btnClearAllFilters.Name = "btnClearAllFilters"
        Me.btnClearAllFilters.Size = New System.Drawing.Size(93, 23)
        Me.btnClearAllFilters.TabIndex = 16
        Me.btnClearAllFilters.Text = "Clear Filters"
        '
        'btnExport
        '
        Me.btnExport.Location = New System.Drawing.Point(641, 88)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(93, 23)
        Me.btnExport.TabIndex = 8
        Me.btnExport.Text = "Export Data"
        '
        'btnFilter
        '
        Me.btnFilter.Location = New System.Drawing.Point(426, 87)
        Me.btnFilter.Name = "btnFilter"
        Me.btnFilter.Size = New System.Drawing.Size(93, 23)
        Me.btnFilter.TabIndex = 7
        Me.btnFilter.Text = "Filter Results"
        '
        'cbSearchItems
        '
        Me.cbSearchItems.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.cbSearchItems.Location = New System.Drawing.Point(513, 55)
        Me.cbSearchItems.Name = "cbSearchItems"
        Me.cbSearchItems.Size = New System.Drawing.Size(221, 21)
        Me.cbSearchItems.TabIndex = 6
        '
        'UltraLabel9
        '
        Me.UltraLabel9.Location = New System.Drawing.Point(426, 60)
        Me.UltraLabel9.Name = "UltraLabel9"
        Me.UltraLabel9.Size = New System.Drawing.Size(69, 23)
        Me.UltraLabel9.TabIndex = 14
        Me.UltraLabel9.Text = "Select Field:"
        '
        'cbAssessmentDate
        '
        Me.cbAssessmentDate.DateTime = New Date(1753, 1, 2, 0, 0, 0, 0)
        Me.cbAssessmentDate.Location = New System.Drawing.Point(180, 55)
        Me.cbAssessmentDate.MaskInput = "{LOC}mm/dd/yyyy"
        Me.cbAssessmentDate.MaxDate = New Date(9998, 12, 30, 0, 0, 0, 0)
        Me.cbAssessmentDate.MinDate = New Date(1753, 1, 2, 0, 0, 0, 0)
        Me.cbAssessmentDate.Name = "cbAssessmentDate"
        Me.cbAssessmentDate.Size = New System.Drawing.Size(186, 21)
        Me.cbAssessmentDate.TabIndex = 2
        Me.cbAssessmentDate.Value = Nothing
        '
        'UltraLabel8
        '
        Me.UltraLabel8.Location = New System.Drawing.Point(77, 60)
        Me.UltraLabel8.Name = "UltraLabel8"
        Me.UltraLabel8.Size = New System.Drawing.Size(100, 23)
        Me.UltraLabel8.TabIndex = 12
        Me.UltraLabel8.Text = "Inspection Date:"
        '
        'tbSearchCriteria
        '
        Me.tbSearchCriteria.Location = New System.Drawing.Point(513, 24)
        Me.tbSearchCriteria.Name = "tbSearchCriteria"
        Me.tbSearchCriteria.Size = New System.Drawing.Size(221, 21)
        Me.tbSearchCriteria.TabIndex = 5
        '
        'cbStructureType
        '
        Me.cbStructureType.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        ValueListItem1.DataValue = "SelectOne"
        ValueListItem1.DisplayText = "Select One..."
        ValueListItem2.DataValue = "Residential"
        ValueListItem2.DisplayText = "Residential"
        ValueListItem3.DataValue = "Non-Residential"
        ValueListItem3.DisplayText = "Non-Residential"
        ValueListItem4.DataValue = "Both"
        ValueListItem4.DisplayText = "Both"
        Me.cbStructureType.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2, ValueListItem3, ValueListItem4})
        Me.cbStructureType.Location = New System.Drawing.Point(180, 24)
        Me.cbStructureType.Name = "cbStructureType"
        Me.cbStructureType.Size = New System.Drawing.Size(186, 21)
        Me.cbStructureType.TabIndex = 1
        '
        'cbMaxDamaged
        '
        ValueListItem5.DataValue = "ValueListItem0"
        ValueListItem5.DisplayText = "0 %"
        ValueListItem6.DataValue = "ValueListItem1"
        ValueListItem6.DisplayText = "5 %"
        ValueListItem7.DataValue = "ValueListItem2"
        ValueListItem7.DisplayText = "10 %"
        ValueListItem8.DataValue = "ValueListItem3"
        ValueListItem8.DisplayText = "15 %"
        ValueListItem9.DataValue = "ValueListItem4"
        ValueListItem9.DisplayText = "20 %"
        ValueListItem10.DataValue = "ValueListItem5"
        ValueListItem10.DisplayText = "25 %"
        ValueListItem11.DataValue = "ValueListItem6"
        ValueListItem11.DisplayText = "30 %"
        ValueListItem12.DataValue = "ValueListItem7"
        ValueListItem12.DisplayText = "35 %"
        ValueListItem13.DataValue = "ValueListItem8"
        ValueListItem13.DisplayText = "40 %"
        ValueListItem14.DataValue = "ValueListItem9"
        ValueListItem14.DisplayText = "45 %"
        ValueListItem15.DataValue = "ValueListItem10"
        ValueListItem15.DisplayText = "50 %"
        ValueListItem16.DataValue = "ValueListItem11"
        ValueListItem16.DisplayText = "55 %"
        ValueListItem17.DataValue = "ValueListItem12"
        ValueListItem17.DisplayText = "60 %"
        ValueListItem18.DataValue = "ValueListItem13"
        ValueListItem18.DisplayText = "65 %"
        ValueListItem19.DataValue = "ValueListItem14"
        ValueListItem19.DisplayText = "70 %"
        ValueListItem20.DataValue = "ValueListItem15"
        ValueListItem20.DisplayText = "75 %"
        ValueListItem38.DataValue = "ValueListItem16"
        ValueListItem38.DisplayText = "80 %"
        ValueListItem39.DataValue = "ValueListItem17"
        ValueListItem39.DisplayText = "85 %"
        ValueListItem40.DataValue = "ValueListItem18"
        ValueListItem40.DisplayText = "90 %"
        ValueListItem41.DataValue = "ValueListItem19"
        ValueListItem41.DisplayText = "95 %"
        ValueListItem42.CheckState = System.Windows.Forms.CheckState.Checked
        ValueListItem42.DataValue = "ValueListItem20"
        ValueListItem42.DisplayText = "100 %"
        Me.cbMaxDamaged.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem5, ValueListItem6, ValueListItem7, ValueListItem8, ValueListItem9, ValueListItem10, ValueListItem11, ValueListItem12, ValueListItem13, ValueListItem14, ValueListItem15, ValueListItem16, ValueListItem17, ValueListItem18, ValueListItem19, ValueListItem20, ValueListItem38, ValueListItem39, ValueListItem40, ValueListItem41, ValueListItem42})
        Me.cbMaxDamaged.Location = New System.Drawing.Point(307, 88)
        Me.cbMaxDamaged.Name = "cbMaxDamaged"
        Me.cbMaxDamaged.Size = New System.Drawing.Size(59, 21)
        Me.cbMaxDamaged.TabIndex = 4
        '
        'cbMinDamaged
        '
        ValueListItem43.CheckState = System.Windows.Forms.CheckState.Checked
        ValueListItem43.DataValue = "ValueListItem0"
        ValueListItem43.DisplayText = "0 %"
        ValueListItem44.DataValue = "ValueListItem1"
        ValueListItem44.DisplayText = "5 %"
        ValueListItem45.DataValue = "ValueListItem2"
        ValueListItem45.DisplayText = "10 %"
        ValueListItem46.DataValue = "ValueListItem3"
        ValueListItem46.DisplayText = "15 %"
        ValueListItem47.DataValue = "ValueListItem4"
        ValueListItem47.DisplayText = "20 %"
        ValueListItem48.DataValue = "ValueListItem5"
        ValueListItem48.DisplayText = "25 %"
        ValueListItem49.DataValue = "ValueListItem6"
        ValueListItem49.DisplayText = "30 %"
        ValueListItem50.DataValue = "ValueListItem7"
        ValueListItem50.DisplayText = "35 %"
        ValueListItem51.DataValue = "ValueListItem8"
        ValueListItem51.DisplayText = "40 %"
        ValueListItem52.DataValue = "ValueListItem9"
        ValueListItem52.DisplayText = "45 %"
        ValueListItem53.DataValue = "ValueListItem10"
        ValueListItem53.DisplayText = "50 %"
        ValueListItem54.DataValue = "ValueListItem11"
        ValueListItem54.DisplayText = "55 %"
        ValueListItem55.DataValue = "ValueListItem12"
        ValueListItem55.DisplayText = "60 %"
        ValueListItem56.DataValue = "ValueListItem13"
        ValueListItem56.DisplayText = "65 %"
        ValueListItem57.DataValue = "ValueListItem14"
        ValueListItem57.DisplayText = "70 %"
        ValueListItem58.DataValue = "ValueListItem15"
        ValueListItem58.DisplayText = "75 %"
        ValueListItem59.DataValue = "ValueListItem16"
        ValueListItem59.DisplayText = "80 %"
        ValueListItem60.DataValue = "ValueListItem17"
        ValueListItem60.DisplayText = "85 %"
        ValueListItem61.DataValue = "ValueListItem18"
        ValueListItem61.DisplayText = "90 %"
        ValueListItem62.DataValue = "ValueListItem19"
        ValueListItem62.DisplayText = "95 %"
        ValueListItem63.DataValue = "ValueListItem20"
        ValueListItem63.DisplayText = "100 %"
        Me.cbMinDamaged.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem43, ValueListItem44, ValueListItem45, ValueListItem46, ValueListItem47, ValueListItem48, ValueListItem49, ValueListItem50, ValueListItem51, ValueListItem52, ValueListItem53, ValueListItem54, ValueListItem55, ValueListItem56, ValueListItem57, ValueListItem58, ValueListItem59, ValueListItem60, ValueListItem61, ValueListItem62, ValueListItem63})
        Me.cbMinDamaged.Location = New System.Drawing.Point(209, 88)
        Me.cbMinDamaged.Name = "cbMinDamaged"
        Me.cbMinDamaged.Size = New System.Drawing.Size(59, 21)
        Me.cbMinDamaged.TabIndex = 3
        '
        'UltraLabel7
        '
        Me.UltraLabel7.Location = New System.Drawing.Point(279, 92)
        Me.UltraLabel7.Name = "UltraLabel7"
        Me.UltraLabel7.Size = New System.Drawing.Size(30, 17)
        Me.UltraLabel7.TabIndex = 6
        Me.UltraLabel7.Text = "Max:"
        '
        'UltraLabel3
        '
        Me.UltraLabel3.Location = New System.Drawing.Point(429, 28)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(69, 23)
        Me.UltraLabel3.TabIndex = 2
        Me.UltraLabel3.Text = "Search For:"
        '
        'UltraLabel6
        '
        Me.UltraLabel6.Location = New System.Drawing.Point(183, 92)
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.Size = New System.Drawing.Size(29, 17)
        Me.UltraLabel6.TabIndex = 5
        Me.UltraLabel6.Text = "Min:"
        '
        'UltraLabel5
        '
        Me.UltraLabel5.Location = New System.Drawing.Point(77, 92)
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.Size = New System.Drawing.Size(100, 23)
        Me.UltraLabel5.TabIndex = 4
        Me.UltraLabel5.Text = "Percent Damaged: "
        '
        'UltraLabel2
        '
        Me.UltraLabel2.Location = New System.Drawing.Point(86, 28)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(88, 23)
        Me.UltraLabel2.TabIndex = 1
        Me.UltraLabel2.Text = "Structure Type:"
        '
        'UltraLabel1
        '
        Me.UltraLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(14, 28)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(56, 23)
        Me.UltraLabel1.TabIndex = 0
        Me.UltraLabel1.Text = "Filter by:"
        '
        'UltraPanel1
        '
        Me.UltraPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'UltraPanel1.ClientArea
        '
        Me.UltraPanel1.ClientArea.Controls.Add(Me.ugRecords)
        Me.UltraPanel1.Location = New System.Drawing.Point(10, 173)
        Me.UltraPanel1.Name = "UltraPanel1"
        Me.UltraPanel1.Size = New System.Drawing.Size(806, 402)
        Me.UltraPanel1.TabIndex = 19
        '
        'UltraPanel3
        '
        Me.UltraPanel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'UltraPanel3.ClientArea
        '
        Me.UltraPanel3.ClientArea.Controls.Add(Me.UltraPanel2)
        Me.UltraPanel3.Location = New System.Drawing.Point(12, 36)
        Me.UltraPanel3.Name = "UltraPanel3"
        Me.UltraPanel3.Size = New System.Drawing.Size(804, 131)
        Me.UltraPanel3.TabIndex = 21
        '
        'lblBulkEditorHeader
        '
        Me.lblBulkEditorHeader.AutoSize = True
        Me.lblBulkEditorHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBulkEditorHeader.ForeColor = System.Drawing.Color.Black
        Me.lblBulkEditorHeader.Location = New System.Drawing.Point(8, 7)
        Me.lblBulkEditorHeader.Name = "lblBulkEditorHeader"
        Me.lblBulkEditorHeader.Size = New System.Drawing.Size(281, 24)
        Me.lblBulkEditorHeader.TabIndex = 20
        Me.lblBulkEditorHeader.Text = "View Records to Export to Excel"
        '
        'frmExcelExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(844, 585)
        Me.Controls.Add(Me.UltraPanel1)
        Me.Controls.Add(Me.UltraPanel3)
        Me.Controls.Add(Me.lblBulkEditorHeader)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        resources = New System.ComponentModel.ComponentResourceManager(GetType(frmExcelExport))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmExcelExport"
        Me.Text = "Export Data to Excel"
        CType(Me.ugRecords, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraPanel2.ClientArea.ResumeLayout(False)
        Me.UltraPanel2.ClientArea.PerformLayout()
        Me.UltraPanel2.ResumeLayout(False)
        CType(Me.cbSearchItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbAssessmentDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbSearchCriteria, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbStructureType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbMaxDamaged, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbMinDamaged, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraPanel1.ClientArea.ResumeLayout(False)
        Me.UltraPanel1.ResumeLayout(False)
        Me.UltraPanel3.ClientArea.ResumeLayout(False)
        Me.UltraPanel3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
