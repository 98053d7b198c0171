Partial Class frmMasterQC
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Appearance104 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance79 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance103 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance80 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance81 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance82 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance83 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance88 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem6 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem7 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem8 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem9 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem10 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem11 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem12 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem13 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem14 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem15 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem16 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem17 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem18 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem19 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem20 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem21 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem22 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem23 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem24 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem25 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem26 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem27 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem28 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem29 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem30 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem31 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem32 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem33 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem34 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem35 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem36 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem37 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem38 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem39 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem40 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem41 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem42 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem43 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem44 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem45 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem46 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMasterQC))
        Me.UltraGridExcelExporter1 = New Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter(Me.components)
        Me.bcgWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.bcgWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.ugRecords1 = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.UltraPanel1 = New Infragistics.Win.Misc.UltraPanel()
        Me.ugRecords = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.UltraPanel2 = New Infragistics.Win.Misc.UltraPanel()
        Me.lblRecordCount = New Infragistics.Win.Misc.UltraLabel()
        Me.btnExport = New Infragistics.Win.Misc.UltraButton()
        Me.btnClearAllFilters = New Infragistics.Win.Misc.UltraButton()
        Me.btnFilter = New Infragistics.Win.Misc.UltraButton()
        Me.cbSearchItems = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.UltraLabel9 = New Infragistics.Win.Misc.UltraLabel()
        Me.cbAssessmentDate = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor()
        Me.UltraLabel8 = New Infragistics.Win.Misc.UltraLabel()
        Me.tbSearchCriteria = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.cbStructureType = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.cbMaxDamaged = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.cbMinDamaged = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblBulkEditorHeader = New System.Windows.Forms.Label()
        Me.UltraPanel3 = New Infragistics.Win.Misc.UltraPanel()
        Me.lblNote = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraPanel4 = New Infragistics.Win.Misc.UltraPanel()
        CType(Me.ugRecords1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraPanel1.ClientArea.SuspendLayout()
        Me.UltraPanel1.SuspendLayout()
        CType(Me.ugRecords, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraPanel2.ClientArea.SuspendLayout()
        Me.UltraPanel2.SuspendLayout()
        CType(Me.cbSearchItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbAssessmentDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbSearchCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbStructureType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbMaxDamaged, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbMinDamaged, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraPanel3.ClientArea.SuspendLayout()
        Me.UltraPanel3.SuspendLayout()
        Me.UltraPanel4.ClientArea.SuspendLayout()
        Me.UltraPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraGridExcelExporter1
        '
        '
        'bcgWorker1
        '
        Me.bcgWorker1.WorkerReportsProgress = True
        Me.bcgWorker1.WorkerSupportsCancellation = True
        '
        'bcgWorker2
        '
        Me.bcgWorker2.WorkerReportsProgress = True
        Me.bcgWorker2.WorkerSupportsCancellation = True
        '
        'ugRecords1
        '
        Appearance104.BackColor = System.Drawing.SystemColors.Window
        Appearance104.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ugRecords1.DisplayLayout.Appearance = Appearance104
        Me.ugRecords1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugRecords1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance25.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance25.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance25.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance25.BorderColor = System.Drawing.SystemColors.Window
        Me.ugRecords1.DisplayLayout.GroupByBox.Appearance = Appearance25
        Appearance26.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugRecords1.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance26
        Me.ugRecords1.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance27.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance27.BackColor2 = System.Drawing.SystemColors.Control
        Appearance27.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance27.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugRecords1.DisplayLayout.GroupByBox.PromptAppearance = Appearance27
        Me.ugRecords1.DisplayLayout.MaxColScrollRegions = 1
        Me.ugRecords1.DisplayLayout.MaxRowScrollRegions = 1
        Appearance28.BackColor = System.Drawing.SystemColors.Window
        Appearance28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugRecords1.DisplayLayout.Override.ActiveCellAppearance = Appearance28
        Appearance29.BackColor = System.Drawing.SystemColors.Highlight
        Appearance29.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ugRecords1.DisplayLayout.Override.ActiveRowAppearance = Appearance29
        Me.ugRecords1.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        Me.ugRecords1.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ugRecords1.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance30.BackColor = System.Drawing.SystemColors.Window
        Me.ugRecords1.DisplayLayout.Override.CardAreaAppearance = Appearance30
        Appearance31.BorderColor = System.Drawing.Color.Silver
        Appearance31.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ugRecords1.DisplayLayout.Override.CellAppearance = Appearance31
        Me.ugRecords1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ugRecords1.DisplayLayout.Override.CellPadding = 0
        Appearance32.BackColor = System.Drawing.SystemColors.Control
        Appearance32.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance32.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance32.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance32.BorderColor = System.Drawing.SystemColors.Window
        Me.ugRecords1.DisplayLayout.Override.GroupByRowAppearance = Appearance32
        Appearance33.TextHAlignAsString = "Left"
        Me.ugRecords1.DisplayLayout.Override.HeaderAppearance = Appearance33
        Me.ugRecords1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Me.ugRecords1.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance34.BackColor = System.Drawing.SystemColors.Window
        Appearance34.BorderColor = System.Drawing.Color.Silver
        Me.ugRecords1.DisplayLayout.Override.RowAppearance = Appearance34
        Me.ugRecords1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance35.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugRecords1.DisplayLayout.Override.TemplateAddRowAppearance = Appearance35
        Me.ugRecords1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugRecords1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugRecords1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugRecords1.Location = New System.Drawing.Point(759, 75)
        Me.ugRecords1.Name = "ugRecords1"
        Me.ugRecords1.Size = New System.Drawing.Size(42, 53)
        Me.ugRecords1.TabIndex = 14
        Me.ugRecords1.Text = "Bulk Editor"
        Me.ugRecords1.UseAppStyling = False
        Me.ugRecords1.Visible = False
        '
        'UltraPanel1
        '
        Me.UltraPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        '
        'UltraPanel1.ClientArea
        '
        Me.UltraPanel1.ClientArea.Controls.Add(Me.ugRecords)
        Me.UltraPanel1.Location = New System.Drawing.Point(16, 204)
        Me.UltraPanel1.Name = "UltraPanel1"
        Me.UltraPanel1.Size = New System.Drawing.Size(801, 379)
        Me.UltraPanel1.TabIndex = 15
        '
        'ugRecords
        '
        Appearance79.BackColor = System.Drawing.Color.White
        Appearance79.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(61, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance79.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Me.ugRecords.DisplayLayout.Appearance = Appearance79
        Me.ugRecords.DisplayLayout.InterBandSpacing = 10
        Appearance103.BackColor = System.Drawing.Color.Transparent
        Me.ugRecords.DisplayLayout.Override.CardAreaAppearance = Appearance103
        Appearance80.BackColor = System.Drawing.Color.FromArgb(CType(CType(61, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance80.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(208, Byte), Integer))
        Appearance80.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance80.ForeColor = System.Drawing.Color.White
        Appearance80.TextHAlignAsString = "Left"
        Appearance80.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ugRecords.DisplayLayout.Override.HeaderAppearance = Appearance80
        Me.ugRecords.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Appearance81.BorderColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.ugRecords.DisplayLayout.Override.RowAppearance = Appearance81
        Appearance82.BackColor = System.Drawing.Color.FromArgb(CType(CType(61, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance82.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(208, Byte), Integer))
        Appearance82.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugRecords.DisplayLayout.Override.RowSelectorAppearance = Appearance82
        Me.ugRecords.DisplayLayout.Override.RowSelectorWidth = 12
        Me.ugRecords.DisplayLayout.Override.RowSpacingBefore = 2
        Appearance83.BackColor = System.Drawing.Color.FromArgb(CType(CType(129, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(226, Byte), Integer))
        Appearance83.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(254, Byte), Integer))
        Appearance83.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance83.ForeColor = System.Drawing.Color.Black
        Me.ugRecords.DisplayLayout.Override.SelectedRowAppearance = Appearance83
        Me.ugRecords.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.ugRecords.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugRecords.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugRecords.Location = New System.Drawing.Point(0, 0)
        Me.ugRecords.Name = "ugRecords"
        Me.ugRecords.Size = New System.Drawing.Size(801, 379)
        Me.ugRecords.TabIndex = 0
        Me.ugRecords.Text = "Bulk Editor"
        '
        'UltraPanel2
        '
        Appearance88.BackColor = System.Drawing.Color.Gainsboro
        Me.UltraPanel2.Appearance = Appearance88
        '
        'UltraPanel2.ClientArea
        '
        Me.UltraPanel2.ClientArea.Controls.Add(Me.lblRecordCount)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.btnExport)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.btnClearAllFilters)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.btnFilter)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.ugRecords1)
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
        Me.UltraPanel2.Size = New System.Drawing.Size(801, 136)
        Me.UltraPanel2.TabIndex = 17
        '
        'lblRecordCount
        '
        Me.lblRecordCount.Location = New System.Drawing.Point(14, 118)
        Me.lblRecordCount.Name = "lblRecordCount"
        Me.lblRecordCount.Size = New System.Drawing.Size(346, 15)
        Me.lblRecordCount.TabIndex = 17
        Me.lblRecordCount.Text = "Total Displayed Records: 0"
        '
        'btnExport
        '
        Me.btnExport.Location = New System.Drawing.Point(641, 93)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(93, 23)
        Me.btnExport.TabIndex = 16
        Me.btnExport.Text = "Export Data"
        '
        'btnClearAllFilters
        '
        Me.btnClearAllFilters.Location = New System.Drawing.Point(531, 93)
        Me.btnClearAllFilters.Name = "btnClearAllFilters"
        Me.btnClearAllFilters.Size = New System.Drawing.Size(93, 23)
        Me.btnClearAllFilters.TabIndex = 15
        Me.btnClearAllFilters.Text = "Clear Filters"
        '
        'btnFilter
        '
        Me.btnFilter.Location = New System.Drawing.Point(422, 93)
        Me.btnFilter.Name = "btnFilter"
        Me.btnFilter.Size = New System.Drawing.Size(93, 23)
        Me.btnFilter.TabIndex = 7
        Me.btnFilter.Text = "Filter Results"
        '
        'cbSearchItems
        '
        Me.cbSearchItems.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.cbSearchItems.Location = New System.Drawing.Point(513, 56)
        Me.cbSearchItems.Name = "cbSearchItems"
        Me.cbSearchItems.Size = New System.Drawing.Size(221, 21)
        Me.cbSearchItems.TabIndex = 6
        '
        'UltraLabel9
        '
        Me.UltraLabel9.Location = New System.Drawing.Point(422, 61)
        Me.UltraLabel9.Name = "UltraLabel9"
        Me.UltraLabel9.Size = New System.Drawing.Size(69, 23)
        Me.UltraLabel9.TabIndex = 14
        Me.UltraLabel9.Text = "Select Field:"
        '
        'cbAssessmentDate
        '
        Me.cbAssessmentDate.DateTime = New Date(1753, 1, 2, 0, 0, 0, 0)
        Me.cbAssessmentDate.Location = New System.Drawing.Point(180, 56)
        Me.cbAssessmentDate.MaskInput = "{LOC}mm/dd/yyyy"
        Me.cbAssessmentDate.MaxDate = New Date(9998, 12, 30, 0, 0, 0, 0)
        Me.cbAssessmentDate.MinDate = New Date(1753, 1, 2, 0, 0, 0, 0)
        Me.cbAssessmentDate.Name = "cbAssessmentDate"
        Me.cbAssessmentDate.Size = New System.Drawing.Size(180, 21)
        Me.cbAssessmentDate.TabIndex = 2
        Me.cbAssessmentDate.Value = Nothing
        '
        'UltraLabel8
        '
        Me.UltraLabel8.Location = New System.Drawing.Point(77, 61)
        Me.UltraLabel8.Name = "UltraLabel8"
        Me.UltraLabel8.Size = New System.Drawing.Size(100, 23)
        Me.UltraLabel8.TabIndex = 12
        Me.UltraLabel8.Text = "Assessment Date:"
        '
        'tbSearchCriteria
        '
        Me.tbSearchCriteria.Location = New System.Drawing.Point(513, 25)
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
        Me.cbStructureType.Location = New System.Drawing.Point(180, 25)
        Me.cbStructureType.Name = "cbStructureType"
        Me.cbStructureType.Size = New System.Drawing.Size(180, 21)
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
        ValueListItem21.DataValue = "ValueListItem16"
        ValueListItem21.DisplayText = "80 %"
        ValueListItem22.DataValue = "ValueListItem17"
        ValueListItem22.DisplayText = "85 %"
        ValueListItem23.DataValue = "ValueListItem18"
        ValueListItem23.DisplayText = "90 %"
        ValueListItem24.DataValue = "ValueListItem19"
        ValueListItem24.DisplayText = "95 %"
        ValueListItem25.CheckState = System.Windows.Forms.CheckState.Checked
        ValueListItem25.DataValue = "ValueListItem20"
        ValueListItem25.DisplayText = "100 %"
        Me.cbMaxDamaged.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem5, ValueListItem6, ValueListItem7, ValueListItem8, ValueListItem9, ValueListItem10, ValueListItem11, ValueListItem12, ValueListItem13, ValueListItem14, ValueListItem15, ValueListItem16, ValueListItem17, ValueListItem18, ValueListItem19, ValueListItem20, ValueListItem21, ValueListItem22, ValueListItem23, ValueListItem24, ValueListItem25})
        Me.cbMaxDamaged.Location = New System.Drawing.Point(307, 89)
        Me.cbMaxDamaged.Name = "cbMaxDamaged"
        Me.cbMaxDamaged.Size = New System.Drawing.Size(53, 21)
        Me.cbMaxDamaged.TabIndex = 4
        '
        'cbMinDamaged
        '
        Me.cbMinDamaged.CausesValidation = False
        ValueListItem26.CheckState = System.Windows.Forms.CheckState.Checked
        ValueListItem26.DataValue = "ValueListItem0"
        ValueListItem26.DisplayText = "0 %"
        ValueListItem27.DataValue = "ValueListItem1"
        ValueListItem27.DisplayText = "5 %"
        ValueListItem28.DataValue = "ValueListItem2"
        ValueListItem28.DisplayText = "10 %"
        ValueListItem29.DataValue = "ValueListItem3"
        ValueListItem29.DisplayText = "15 %"
        ValueListItem30.DataValue = "ValueListItem4"
        ValueListItem30.DisplayText = "20 %"
        ValueListItem31.DataValue = "ValueListItem5"
        ValueListItem31.DisplayText = "25 %"
        ValueListItem32.DataValue = "ValueListItem6"
        ValueListItem32.DisplayText = "30 %"
        ValueListItem33.DataValue = "ValueListItem7"
        ValueListItem33.DisplayText = "35 %"
        ValueListItem34.DataValue = "ValueListItem8"
        ValueListItem34.DisplayText = "40 %"
        ValueListItem35.DataValue = "ValueListItem9"
        ValueListItem35.DisplayText = "45 %"
        ValueListItem36.DataValue = "ValueListItem10"
        ValueListItem36.DisplayText = "50 %"
        ValueListItem37.DataValue = "ValueListItem11"
        ValueListItem37.DisplayText = "55 %"
        ValueListItem38.DataValue = "ValueListItem12"
        ValueListItem38.DisplayText = "60 %"
        ValueListItem39.DataValue = "ValueListItem13"
        ValueListItem39.DisplayText = "65 %"
        ValueListItem40.DataValue = "ValueListItem14"
        ValueListItem40.DisplayText = "70 %"
        ValueListItem41.DataValue = "ValueListItem15"
        ValueListItem41.DisplayText = "75 %"
        ValueListItem42.DataValue = "ValueListItem16"
        ValueListItem42.DisplayText = "80 %"
        ValueListItem43.DataValue = "ValueListItem17"
        ValueListItem43.DisplayText = "85 %"
        ValueListItem44.DataValue = "ValueListItem18"
        ValueListItem44.DisplayText = "90 %"
        ValueListItem45.DataValue = "ValueListItem19"
        ValueListItem45.DisplayText = "95 %"
        ValueListItem46.DataValue = "ValueListItem20"
        ValueListItem46.DisplayText = "100 %"
        Me.cbMinDamaged.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem26, ValueListItem27, ValueListItem28, ValueListItem29, ValueListItem30, ValueListItem31, ValueListItem32, ValueListItem33, ValueListItem34, ValueListItem35, ValueListItem36, ValueListItem37, ValueListItem38, ValueListItem39, ValueListItem40, ValueListItem41, ValueListItem42, ValueListItem43, ValueListItem44, ValueListItem45, ValueListItem46})
        Me.cbMinDamaged.Location = New System.Drawing.Point(209, 89)
        Me.cbMinDamaged.Name = "cbMinDamaged"
        Me.cbMinDamaged.Size = New System.Drawing.Size(53, 21)
        Me.cbMinDamaged.TabIndex = 3
        '
        'UltraLabel7
        '
        Me.UltraLabel7.Location = New System.Drawing.Point(279, 93)
        Me.UltraLabel7.Name = "UltraLabel7"
        Me.UltraLabel7.Size = New System.Drawing.Size(30, 17)
        Me.UltraLabel7.TabIndex = 6
        Me.UltraLabel7.Text = "Max:"
        '
        'UltraLabel3
        '
        Me.UltraLabel3.Location = New System.Drawing.Point(422, 29)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(69, 23)
        Me.UltraLabel3.TabIndex = 2
        Me.UltraLabel3.Text = "Search For:"
        '
        'UltraLabel6
        '
        Me.UltraLabel6.Location = New System.Drawing.Point(183, 93)
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.Size = New System.Drawing.Size(29, 17)
        Me.UltraLabel6.TabIndex = 5
        Me.UltraLabel6.Text = "Min:"
        '
        'UltraLabel5
        '
        Me.UltraLabel5.Location = New System.Drawing.Point(77, 93)
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.Size = New System.Drawing.Size(100, 23)
        Me.UltraLabel5.TabIndex = 4
        Me.UltraLabel5.Text = "Percent Damaged: "
        '
        'UltraLabel2
        '
        Me.UltraLabel2.Location = New System.Drawing.Point(86, 29)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(88, 23)
        Me.UltraLabel2.TabIndex = 1
        Me.UltraLabel2.Text = "Structure Type:"
        '
        'UltraLabel1
        '
        Me.UltraLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(14, 29)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(56, 23)
        Me.UltraLabel1.TabIndex = 0
        Me.UltraLabel1.Text = "Filter by:"
        '
        'lblBulkEditorHeader
        '
        Me.lblBulkEditorHeader.AutoSize = True
        Me.lblBulkEditorHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBulkEditorHeader.ForeColor = System.Drawing.Color.Black
        Me.lblBulkEditorHeader.Location = New System.Drawing.Point(12, 9)
        Me.lblBulkEditorHeader.Name = "lblBulkEditorHeader"
        Me.lblBulkEditorHeader.Size = New System.Drawing.Size(228, 24)
        Me.lblBulkEditorHeader.TabIndex = 16
        Me.lblBulkEditorHeader.Text = "Bulk Editor for All Records"
        '
        'UltraPanel3
        '
        '
        'UltraPanel3.ClientArea
        '
        Me.UltraPanel3.ClientArea.Controls.Add(Me.UltraPanel2)
        Me.UltraPanel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.UltraPanel3.Location = New System.Drawing.Point(0, 30)
        Me.UltraPanel3.Name = "UltraPanel3"
        Me.UltraPanel3.Size = New System.Drawing.Size(801, 136)
        Me.UltraPanel3.TabIndex = 18
        '
        'lblNote
        '
        Me.lblNote.AutoSize = True
        Me.lblNote.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblNote.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNote.Location = New System.Drawing.Point(0, 0)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(801, 27)
        Me.lblNote.TabIndex = 35
        Me.lblNote.Text = resources.GetString("lblNote.Text")
        '
        'UltraPanel4
        '
        Me.UltraPanel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'UltraPanel4.ClientArea
        '
        Me.UltraPanel4.ClientArea.Controls.Add(Me.UltraPanel3)
        Me.UltraPanel4.ClientArea.Controls.Add(Me.lblNote)
        Me.UltraPanel4.Location = New System.Drawing.Point(16, 36)
        Me.UltraPanel4.Name = "UltraPanel4"
        Me.UltraPanel4.Size = New System.Drawing.Size(801, 166)
        Me.UltraPanel4.TabIndex = 0
        '
        'frmMasterQC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(838, 589)
        Me.Controls.Add(Me.UltraPanel4)
        Me.Controls.Add(Me.lblBulkEditorHeader)
        Me.Controls.Add(Me.UltraPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMasterQC"
        Me.Text = "Bulk Editor"
        CType(Me.ugRecords1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraPanel1.ClientArea.ResumeLayout(False)
        Me.UltraPanel1.ResumeLayout(False)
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
        Me.UltraPanel3.ClientArea.ResumeLayout(False)
        Me.UltraPanel3.ResumeLayout(False)
        Me.UltraPanel4.ClientArea.ResumeLayout(False)
        Me.UltraPanel4.ClientArea.PerformLayout()
        Me.UltraPanel4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
