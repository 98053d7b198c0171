<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearchResults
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
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ScrollBarLook1 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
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
        Dim ValueListItem21 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem22 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem23 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem24 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem25 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem26 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem27 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem28 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem29 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem30 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem31 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem32 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem33 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem34 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem35 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem36 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem37 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem38 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem39 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem40 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem41 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem42 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem43 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem44 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem45 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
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
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSearchResults))
        Me.lblExportHeader = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblMessage = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraGrid1 = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.UltraButton1 = New Infragistics.Win.Misc.UltraButton()
        Me.btExpandCollapse = New Infragistics.Win.Misc.UltraButton()
        Me.bcgWorker = New System.ComponentModel.BackgroundWorker()
        Me.UltraPanel1 = New Infragistics.Win.Misc.UltraPanel()
        Me.cbAssessmentDateTo = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor()
        Me.lnkNext = New System.Windows.Forms.LinkLabel()
        Me.lnkPrev = New System.Windows.Forms.LinkLabel()
        Me.lblPageNum = New Infragistics.Win.Misc.UltraLabel()
        Me.btnClearAllFilters = New Infragistics.Win.Misc.UltraButton()
        Me.btnFilter = New Infragistics.Win.Misc.UltraButton()
        Me.SortPanel = New Infragistics.Win.Misc.UltraPanel()
        Me.UltraLabel14 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel13 = New Infragistics.Win.Misc.UltraLabel()
        Me.rbDescending = New System.Windows.Forms.RadioButton()
        Me.cbSortBy = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.rbAscending = New System.Windows.Forms.RadioButton()
        Me.UltraLabel10 = New Infragistics.Win.Misc.UltraLabel()
        Me.cbTheCustomFields = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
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
        Me.UltraLabel17 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel16 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel15 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel18 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel19 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraPanel2 = New Infragistics.Win.Misc.UltraPanel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.UltraLabel12 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblTotalNumofPropertyRecords = New Infragistics.Win.Misc.UltraLabel()
        Me.lblTotalNumofAssessmentRecords = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel11 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraPanel3 = New Infragistics.Win.Misc.UltraPanel()
        Me.UltraPanel4 = New Infragistics.Win.Misc.UltraPanel()
        Me.GroupBox1.SuspendLayout()
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraPanel1.ClientArea.SuspendLayout()
        Me.UltraPanel1.SuspendLayout()
        CType(Me.cbAssessmentDateTo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SortPanel.ClientArea.SuspendLayout()
        Me.SortPanel.SuspendLayout()
        CType(Me.cbSortBy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbTheCustomFields, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbSearchItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbAssessmentDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbSearchCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbStructureType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbMaxDamaged, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbMinDamaged, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraPanel2.ClientArea.SuspendLayout()
        Me.UltraPanel2.SuspendLayout()
        Me.UltraPanel3.ClientArea.SuspendLayout()
        Me.UltraPanel3.SuspendLayout()
        Me.UltraPanel4.ClientArea.SuspendLayout()
        Me.UltraPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblExportHeader
        '
        Me.lblExportHeader.AutoSize = True
        Me.lblExportHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExportHeader.ForeColor = System.Drawing.Color.Black
        Me.lblExportHeader.Location = New System.Drawing.Point(12, 3)
        Me.lblExportHeader.Name = "lblExportHeader"
        Me.lblExportHeader.Size = New System.Drawing.Size(180, 24)
        Me.lblExportHeader.TabIndex = 3
        Me.lblExportHeader.Text = "Viewing All Records"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.GroupBox1.Controls.Add(Me.lblMessage)
        Me.GroupBox1.Controls.Add(Me.UltraGrid1)
        Me.GroupBox1.Location = New System.Drawing.Point(1046, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(28, 21)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        '
        'lblMessage
        '
        Me.lblMessage.Location = New System.Drawing.Point(180, 20)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(383, 23)
        Me.lblMessage.TabIndex = 7
        Me.lblMessage.Text = "Note: To access an existing record double click on the corresponding row"
        '
        'UltraGrid1
        '
        UltraGridBand1.HeaderVisible = True
        Me.UltraGrid1.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.UltraGrid1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Inset
        Me.UltraGrid1.DisplayLayout.BorderStyleCaption = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGrid1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGrid1.DisplayLayout.ColumnChooserEnabled = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraGrid1.DisplayLayout.GroupByBox.ShowBandLabels = Infragistics.Win.UltraWinGrid.ShowBandLabels.None
        Me.UltraGrid1.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.WithinGroup
        Me.UltraGrid1.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraGrid1.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGrid1.DisplayLayout.Override.ColumnSizingArea = Infragistics.Win.UltraWinGrid.ColumnSizingArea.CellsOnly
        Me.UltraGrid1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Me.UltraGrid1.DisplayLayout.Override.RowSelectorHeaderStyle = Infragistics.Win.UltraWinGrid.RowSelectorHeaderStyle.None
        Me.UltraGrid1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance1.BackColor = System.Drawing.Color.Silver
        Me.UltraGrid1.DisplayLayout.Override.SelectedRowAppearance = Appearance1
        Me.UltraGrid1.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UltraGrid1.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.[Single]
        Me.UltraGrid1.DisplayLayout.Override.WrapHeaderText = Infragistics.Win.DefaultableBoolean.[True]
        Appearance10.BackColor = System.Drawing.SystemColors.ButtonFace
        ScrollBarLook1.ButtonAppearance = Appearance10
        Me.UltraGrid1.DisplayLayout.ScrollBarLook = ScrollBarLook1
        Me.UltraGrid1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Deferred
        Me.UltraGrid1.DisplayLayout.UseFixedHeaders = True
        Me.UltraGrid1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraGrid1.Location = New System.Drawing.Point(10, 49)
        Me.UltraGrid1.Name = "UltraGrid1"
        Me.UltraGrid1.Size = New System.Drawing.Size(738, 396)
        Me.UltraGrid1.TabIndex = 0
        Me.UltraGrid1.Text = "UltraGrid1"
        Me.UltraGrid1.UseAppStyling = False
        '
        'UltraButton1
        '
        Me.UltraButton1.Location = New System.Drawing.Point(1019, 1)
        Me.UltraButton1.Name = "UltraButton1"
        Me.UltraButton1.Size = New System.Drawing.Size(21, 23)
        Me.UltraButton1.TabIndex = 19
        Me.UltraButton1.Text = "Delete Selected Record"
        '
        'btExpandCollapse
        '
        Me.btExpandCollapse.Location = New System.Drawing.Point(756, 77)
        Me.btExpandCollapse.Name = "btExpandCollapse"
        Me.btExpandCollapse.Size = New System.Drawing.Size(180, 23)
        Me.btExpandCollapse.TabIndex = 8
        Me.btExpandCollapse.Text = "Expand / Collapse All"
        '
        'UltraPanel1
        '
        Me.UltraPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance19.BackColor = System.Drawing.Color.Gainsboro
        Me.UltraPanel1.Appearance = Appearance19
        Me.UltraPanel1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Dotted
        '
        'UltraPanel1.ClientArea
        '
        Me.UltraPanel1.ClientArea.Controls.Add(Me.cbAssessmentDateTo)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.lnkNext)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.lnkPrev)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.lblPageNum)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.btnClearAllFilters)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.btnFilter)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.SortPanel)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.UltraLabel10)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.cbTheCustomFields)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.btExpandCollapse)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.cbSearchItems)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.UltraLabel9)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.cbAssessmentDate)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.UltraLabel8)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.tbSearchCriteria)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.cbStructureType)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.cbMaxDamaged)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.cbMinDamaged)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.UltraLabel7)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.UltraLabel3)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.UltraLabel6)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.UltraLabel5)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.UltraLabel2)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.UltraLabel1)
        Me.UltraPanel1.Location = New System.Drawing.Point(14, 30)
        Me.UltraPanel1.Name = "UltraPanel1"
        Me.UltraPanel1.Size = New System.Drawing.Size(1026, 142)
        Me.UltraPanel1.TabIndex = 6
        '
        'cbAssessmentDateTo
        '
        Me.cbAssessmentDateTo.DateTime = New Date(1753, 1, 2, 0, 0, 0, 0)
        Me.cbAssessmentDateTo.Location = New System.Drawing.Point(278, 42)
        Me.cbAssessmentDateTo.MaskInput = "{LOC}mm/dd/yyyy"
        Me.cbAssessmentDateTo.MaxDate = New Date(9998, 12, 30, 0, 0, 0, 0)
        Me.cbAssessmentDateTo.MinDate = New Date(1753, 1, 2, 0, 0, 0, 0)
        Me.cbAssessmentDateTo.Name = "cbAssessmentDateTo"
        Me.cbAssessmentDateTo.Size = New System.Drawing.Size(82, 21)
        Me.cbAssessmentDateTo.TabIndex = 31
        Me.cbAssessmentDateTo.Value = Nothing
        '
        'lnkNext
        '
        Me.lnkNext.AutoSize = True
        Me.lnkNext.Location = New System.Drawing.Point(907, 111)
        Me.lnkNext.Name = "lnkNext"
        Me.lnkNext.Size = New System.Drawing.Size(29, 13)
        Me.lnkNext.TabIndex = 30
        Me.lnkNext.TabStop = True
        Me.lnkNext.Text = "Next"
        '
        'lnkPrev
        '
        Me.lnkPrev.AutoSize = True
        Me.lnkPrev.Location = New System.Drawing.Point(872, 111)
        Me.lnkPrev.Name = "lnkPrev"
        Me.lnkPrev.Size = New System.Drawing.Size(29, 13)
        Me.lnkPrev.TabIndex = 29
        Me.lnkPrev.TabStop = True
        Me.lnkPrev.Text = "Prev"
        '
        'lblPageNum
        '
        Me.lblPageNum.Location = New System.Drawing.Point(756, 111)
        Me.lblPageNum.Name = "lblPageNum"
        Me.lblPageNum.Size = New System.Drawing.Size(92, 18)
        Me.lblPageNum.TabIndex = 28
        Me.lblPageNum.Text = "Page 1 of 1"
        '
        'btnClearAllFilters
        '
        Me.btnClearAllFilters.Location = New System.Drawing.Point(756, 43)
        Me.btnClearAllFilters.Name = "btnClearAllFilters"
        Me.btnClearAllFilters.Size = New System.Drawing.Size(180, 23)
        Me.btnClearAllFilters.TabIndex = 27
        Me.btnClearAllFilters.Text = "Clear Filters"
        '
        'btnFilter
        '
        Me.btnFilter.Location = New System.Drawing.Point(756, 10)
        Me.btnFilter.Name = "btnFilter"
        Me.btnFilter.Size = New System.Drawing.Size(180, 23)
        Me.btnFilter.TabIndex = 26
        Me.btnFilter.Text = "Filter Results"
        '
        'SortPanel
        '
        Appearance8.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SortPanel.Appearance = Appearance8
        '
        'SortPanel.ClientArea
        '
        Me.SortPanel.ClientArea.Controls.Add(Me.UltraLabel14)
        Me.SortPanel.ClientArea.Controls.Add(Me.UltraLabel13)
        Me.SortPanel.ClientArea.Controls.Add(Me.rbDescending)
        Me.SortPanel.ClientArea.Controls.Add(Me.cbSortBy)
        Me.SortPanel.ClientArea.Controls.Add(Me.rbAscending)
        Me.SortPanel.Location = New System.Drawing.Point(77, 102)
        Me.SortPanel.Name = "SortPanel"
        Me.SortPanel.Size = New System.Drawing.Size(659, 33)
        Me.SortPanel.TabIndex = 25
        '
        'UltraLabel14
        '
        Me.UltraLabel14.Location = New System.Drawing.Point(352, 9)
        Me.UltraLabel14.Name = "UltraLabel14"
        Me.UltraLabel14.Size = New System.Drawing.Size(81, 23)
        Me.UltraLabel14.TabIndex = 22
        Me.UltraLabel14.Text = "Sort By Order:"
        '
        'UltraLabel13
        '
        Me.UltraLabel13.Location = New System.Drawing.Point(19, 9)
        Me.UltraLabel13.Name = "UltraLabel13"
        Me.UltraLabel13.Size = New System.Drawing.Size(81, 23)
        Me.UltraLabel13.TabIndex = 19
        Me.UltraLabel13.Text = "Sort By Value:"
        '
        'rbDescending
        '
        Me.rbDescending.AutoSize = True
        Me.rbDescending.Location = New System.Drawing.Point(520, 7)
        Me.rbDescending.Name = "rbDescending"
        Me.rbDescending.Size = New System.Drawing.Size(82, 17)
        Me.rbDescending.TabIndex = 21
        Me.rbDescending.TabStop = True
        Me.rbDescending.Text = "Descending"
        Me.rbDescending.UseVisualStyleBackColor = True
        '
        'cbSortBy
        '
        Me.cbSortBy.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        ValueListItem13.DataValue = "0"
        ValueListItem13.DisplayText = "Structure Type"
        ValueListItem36.DataValue = "1"
        ValueListItem36.DisplayText = "NFIP Community ID"
        ValueListItem37.DataValue = "2"
        ValueListItem37.DisplayText = "Firm Panel"
        ValueListItem38.DataValue = "3"
        ValueListItem38.DisplayText = "Owners Name"
        ValueListItem39.DataValue = "4"
        ValueListItem39.DisplayText = "Address"
        ValueListItem40.DataValue = "5"
        ValueListItem40.DisplayText = "City"
        ValueListItem41.DataValue = "6"
        ValueListItem41.DisplayText = "County"
        ValueListItem42.DataValue = "7"
        ValueListItem42.DisplayText = "Zip"
        Me.cbSortBy.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem13, ValueListItem36, ValueListItem37, ValueListItem38, ValueListItem39, ValueListItem40, ValueListItem41, ValueListItem42})
        Me.cbSortBy.Location = New System.Drawing.Point(103, 6)
        Me.cbSortBy.Name = "cbSortBy"
        Me.cbSortBy.Size = New System.Drawing.Size(180, 21)
        Me.cbSortBy.TabIndex = 18
        '
        'rbAscending
        '
        Me.rbAscending.AutoSize = True
        Me.rbAscending.Location = New System.Drawing.Point(439, 7)
        Me.rbAscending.Name = "rbAscending"
        Me.rbAscending.Size = New System.Drawing.Size(75, 17)
        Me.rbAscending.TabIndex = 20
        Me.rbAscending.TabStop = True
        Me.rbAscending.Text = "Ascending"
        Me.rbAscending.UseVisualStyleBackColor = True
        '
        'UltraLabel10
        '
        Appearance24.TextHAlignAsString = "Right"
        Me.UltraLabel10.Appearance = Appearance24
        Me.UltraLabel10.Location = New System.Drawing.Point(397, 79)
        Me.UltraLabel10.Name = "UltraLabel10"
        Me.UltraLabel10.Size = New System.Drawing.Size(113, 23)
        Me.UltraLabel10.TabIndex = 17
        Me.UltraLabel10.Text = "Select Custom Field:"
        '
        'cbTheCustomFields
        '
        Me.cbTheCustomFields.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.cbTheCustomFields.Location = New System.Drawing.Point(515, 75)
        Me.cbTheCustomFields.Name = "cbTheCustomFields"
        Me.cbTheCustomFields.Size = New System.Drawing.Size(221, 21)
        Me.cbTheCustomFields.TabIndex = 7
        '
        'cbSearchItems
        '
        Me.cbSearchItems.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.cbSearchItems.Location = New System.Drawing.Point(515, 42)
        Me.cbSearchItems.Name = "cbSearchItems"
        Me.cbSearchItems.Size = New System.Drawing.Size(221, 21)
        Me.cbSearchItems.TabIndex = 6
        '
        'UltraLabel9
        '
        Appearance23.TextHAlignAsString = "Right"
        Me.UltraLabel9.Appearance = Appearance23
        Me.UltraLabel9.Location = New System.Drawing.Point(441, 47)
        Me.UltraLabel9.Name = "UltraLabel9"
        Me.UltraLabel9.Size = New System.Drawing.Size(69, 23)
        Me.UltraLabel9.TabIndex = 14
        Me.UltraLabel9.Text = "Select Field:"
        '
        'cbAssessmentDate
        '
        Me.cbAssessmentDate.DateTime = New Date(1753, 1, 2, 0, 0, 0, 0)
        Me.cbAssessmentDate.Location = New System.Drawing.Point(180, 42)
        Me.cbAssessmentDate.MaskInput = "{LOC}mm/dd/yyyy"
        Me.cbAssessmentDate.MaxDate = New Date(9998, 12, 30, 0, 0, 0, 0)
        Me.cbAssessmentDate.MinDate = New Date(1753, 1, 2, 0, 0, 0, 0)
        Me.cbAssessmentDate.Name = "cbAssessmentDate"
        Me.cbAssessmentDate.Size = New System.Drawing.Size(82, 21)
        Me.cbAssessmentDate.TabIndex = 2
        Me.cbAssessmentDate.Value = Nothing
        '
        'UltraLabel8
        '
        Appearance15.TextHAlignAsString = "Right"
        Me.UltraLabel8.Appearance = Appearance15
        Me.UltraLabel8.Location = New System.Drawing.Point(77, 47)
        Me.UltraLabel8.Name = "UltraLabel8"
        Me.UltraLabel8.Size = New System.Drawing.Size(100, 23)
        Me.UltraLabel8.TabIndex = 12
        Me.UltraLabel8.Text = "Inspection Date:"
        '
        'tbSearchCriteria
        '
        Me.tbSearchCriteria.Location = New System.Drawing.Point(515, 11)
        Me.tbSearchCriteria.Name = "tbSearchCriteria"
        Me.tbSearchCriteria.Size = New System.Drawing.Size(221, 21)
        Me.tbSearchCriteria.TabIndex = 5
        '
        'cbStructureType
        '
        Me.cbStructureType.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        ValueListItem1.DataValue = "SelectOne"
        ValueListItem1.DisplayText = "Select One..."
        ValueListItem2.DataValue = "Residential"
        ValueListItem2.DisplayText = "Residential"
        ValueListItem3.DataValue = "Non-Residential"
        ValueListItem3.DisplayText = "Non-Residential"
        ValueListItem5.DataValue = "Both"
        ValueListItem5.DisplayText = "Both"
        Me.cbStructureType.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2, ValueListItem3, ValueListItem5})
        Me.cbStructureType.Location = New System.Drawing.Point(180, 11)
        Me.cbStructureType.Name = "cbStructureType"
        Me.cbStructureType.Size = New System.Drawing.Size(180, 21)
        Me.cbStructureType.TabIndex = 1
        '
        'cbMaxDamaged
        '
        ValueListItem6.DataValue = "ValueListItem0"
        ValueListItem6.DisplayText = "0 %"
        ValueListItem7.DataValue = "ValueListItem1"
        ValueListItem7.DisplayText = "5 %"
        ValueListItem8.DataValue = "ValueListItem2"
        ValueListItem8.DisplayText = "10 %"
        ValueListItem9.DataValue = "ValueListItem3"
        ValueListItem9.DisplayText = "15 %"
        ValueListItem10.DataValue = "ValueListItem4"
        ValueListItem10.DisplayText = "20 %"
        ValueListItem11.DataValue = "ValueListItem5"
        ValueListItem11.DisplayText = "25 %"
        ValueListItem12.DataValue = "ValueListItem6"
        ValueListItem12.DisplayText = "30 %"
        ValueListItem14.DataValue = "ValueListItem7"
        ValueListItem14.DisplayText = "35 %"
        ValueListItem15.DataValue = "ValueListItem8"
        ValueListItem15.DisplayText = "40 %"
        ValueListItem16.DataValue = "ValueListItem9"
        ValueListItem16.DisplayText = "45 %"
        ValueListItem17.DataValue = "ValueListItem10"
        ValueListItem17.DisplayText = "50 %"
        ValueListItem18.DataValue = "ValueListItem11"
        ValueListItem18.DisplayText = "55 %"
        ValueListItem19.DataValue = "ValueListItem12"
        ValueListItem19.DisplayText = "60 %"
        ValueListItem20.DataValue = "ValueListItem13"
        ValueListItem20.DisplayText = "65 %"
        ValueListItem21.DataValue = "ValueListItem14"
        ValueListItem21.DisplayText = "70 %"
        ValueListItem22.DataValue = "ValueListItem15"
        ValueListItem22.DisplayText = "75 %"
        ValueListItem23.DataValue = "ValueListItem16"
        ValueListItem23.DisplayText = "80 %"
        ValueListItem24.DataValue = "ValueListItem17"
        ValueListItem24.DisplayText = "85 %"
        ValueListItem25.DataValue = "ValueListItem18"
        ValueListItem25.DisplayText = "90 %"
        ValueListItem26.DataValue = "ValueListItem19"
        ValueListItem26.DisplayText = "95 %"
        ValueListItem27.CheckState = System.Windows.Forms.CheckState.Checked
        ValueListItem27.DataValue = "ValueListItem20"
        ValueListItem27.DisplayText = "100 %"
        Me.cbMaxDamaged.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem6, ValueListItem7, ValueListItem8, ValueListItem9, ValueListItem10, ValueListItem11, ValueListItem12, ValueListItem14, ValueListItem15, ValueListItem16, ValueListItem17, ValueListItem18, ValueListItem19, ValueListItem20, ValueListItem21, ValueListItem22, ValueListItem23, ValueListItem24, ValueListItem25, ValueListItem26, ValueListItem27})
        Me.cbMaxDamaged.Location = New System.Drawing.Point(307, 75)
        Me.cbMaxDamaged.Name = "cbMaxDamaged"
        Me.cbMaxDamaged.Size = New System.Drawing.Size(53, 21)
        Me.cbMaxDamaged.TabIndex = 4
        '
        'cbMinDamaged
        '
        ValueListItem28.CheckState = System.Windows.Forms.CheckState.Checked
        ValueListItem28.DataValue = "ValueListItem0"
        ValueListItem28.DisplayText = "0 %"
        ValueListItem29.DataValue = "ValueListItem1"
        ValueListItem29.DisplayText = "5 %"
        ValueListItem30.DataValue = "ValueListItem2"
        ValueListItem30.DisplayText = "10 %"
        ValueListItem31.DataValue = "ValueListItem3"
        ValueListItem31.DisplayText = "15 %"
        ValueListItem32.DataValue = "ValueListItem4"
        ValueListItem32.DisplayText = "20 %"
        ValueListItem33.DataValue = "ValueListItem5"
        ValueListItem33.DisplayText = "25 %"
        ValueListItem34.DataValue = "ValueListItem6"
        ValueListItem34.DisplayText = "30 %"
        ValueListItem35.DataValue = "ValueListItem7"
        ValueListItem35.DisplayText = "35 %"
        ValueListItem43.DataValue = "ValueListItem8"
        ValueListItem43.DisplayText = "40 %"
        ValueListItem44.DataValue = "ValueListItem9"
        ValueListItem44.DisplayText = "45 %"
        ValueListItem45.DataValue = "ValueListItem10"
        ValueListItem45.DisplayText = "50 %"
        ValueListItem46.DataValue = "ValueListItem11"
        ValueListItem46.DisplayText = "55 %"
        ValueListItem47.DataValue = "ValueListItem12"
        ValueListItem47.DisplayText = "60 %"
        ValueListItem48.DataValue = "ValueListItem13"
        ValueListItem48.DisplayText = "65 %"
        ValueListItem49.DataValue = "ValueListItem14"
        ValueListItem49.DisplayText = "70 %"
        ValueListItem50.DataValue = "ValueListItem15"
        ValueListItem50.DisplayText = "75 %"
        ValueListItem51.DataValue = "ValueListItem16"
        ValueListItem51.DisplayText = "80 %"
        ValueListItem52.DataValue = "ValueListItem17"
        ValueListItem52.DisplayText = "85 %"
        ValueListItem53.DataValue = "ValueListItem18"
        ValueListItem53.DisplayText = "90 %"
        ValueListItem54.DataValue = "ValueListItem19"
        ValueListItem54.DisplayText = "95 %"
        ValueListItem55.DataValue = "ValueListItem20"
        ValueListItem55.DisplayText = "100 %"
        Me.cbMinDamaged.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem28, ValueListItem29, ValueListItem30, ValueListItem31, ValueListItem32, ValueListItem33, ValueListItem34, ValueListItem35, ValueListItem43, ValueListItem44, ValueListItem45, ValueListItem46, ValueListItem47, ValueListItem48, ValueListItem49, ValueListItem50, ValueListItem51, ValueListItem52, ValueListItem53, ValueListItem54, ValueListItem55})
        Me.cbMinDamaged.Location = New System.Drawing.Point(209, 75)
        Me.cbMinDamaged.Name = "cbMinDamaged"
        Me.cbMinDamaged.Size = New System.Drawing.Size(53, 21)
        Me.cbMinDamaged.TabIndex = 3
        '
        'UltraLabel7
        '
        Me.UltraLabel7.Location = New System.Drawing.Point(279, 79)
        Me.UltraLabel7.Name = "UltraLabel7"
        Me.UltraLabel7.Size = New System.Drawing.Size(30, 17)
        Me.UltraLabel7.TabIndex = 6
        Me.UltraLabel7.Text = "Max:"
        '
        'UltraLabel3
        '
        Appearance17.TextHAlignAsString = "Right"
        Me.UltraLabel3.Appearance = Appearance17
        Me.UltraLabel3.Location = New System.Drawing.Point(441, 15)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(69, 23)
        Me.UltraLabel3.TabIndex = 2
        Me.UltraLabel3.Text = "Search For:"
        '
        'UltraLabel6
        '
        Me.UltraLabel6.Location = New System.Drawing.Point(183, 79)
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.Size = New System.Drawing.Size(29, 17)
        Me.UltraLabel6.TabIndex = 5
        Me.UltraLabel6.Text = "Min:"
        '
        'UltraLabel5
        '
        Appearance16.TextHAlignAsString = "Right"
        Me.UltraLabel5.Appearance = Appearance16
        Me.UltraLabel5.Location = New System.Drawing.Point(77, 79)
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.Size = New System.Drawing.Size(100, 23)
        Me.UltraLabel5.TabIndex = 4
        Me.UltraLabel5.Text = "Percent Damaged: "
        '
        'UltraLabel2
        '
        Appearance18.TextHAlignAsString = "Right"
        Me.UltraLabel2.Appearance = Appearance18
        Me.UltraLabel2.Location = New System.Drawing.Point(89, 15)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(88, 23)
        Me.UltraLabel2.TabIndex = 1
        Me.UltraLabel2.Text = "Structure Type:"
        '
        'UltraLabel1
        '
        Me.UltraLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(14, 15)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(56, 23)
        Me.UltraLabel1.TabIndex = 0
        Me.UltraLabel1.Text = "Filter by:"
        '
        'UltraLabel17
        '
        Appearance3.ForeColor = System.Drawing.Color.White
        Appearance3.TextVAlignAsString = "Middle"
        Me.UltraLabel17.Appearance = Appearance3
        Me.UltraLabel17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel17.Location = New System.Drawing.Point(128, 11)
        Me.UltraLabel17.Name = "UltraLabel17"
        Me.UltraLabel17.Size = New System.Drawing.Size(147, 24)
        Me.UltraLabel17.TabIndex = 0
        Me.UltraLabel17.Text = "Community"
        '
        'UltraLabel16
        '
        Appearance13.ForeColor = System.Drawing.Color.White
        Appearance13.TextVAlignAsString = "Middle"
        Me.UltraLabel16.Appearance = Appearance13
        Me.UltraLabel16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel16.Location = New System.Drawing.Point(30, 8)
        Me.UltraLabel16.Name = "UltraLabel16"
        Me.UltraLabel16.Size = New System.Drawing.Size(83, 30)
        Me.UltraLabel16.TabIndex = 2
        Me.UltraLabel16.Text = "Structure Type"
        '
        'UltraLabel15
        '
        Appearance2.FontData.BoldAsString = "True"
        Appearance2.ForeColor = System.Drawing.Color.White
        Me.UltraLabel15.Appearance = Appearance2
        Me.UltraLabel15.Location = New System.Drawing.Point(519, 16)
        Me.UltraLabel15.Name = "UltraLabel15"
        Me.UltraLabel15.Size = New System.Drawing.Size(197, 16)
        Me.UltraLabel15.TabIndex = 15
        Me.UltraLabel15.Text = "Address"
        '
        'UltraLabel18
        '
        Appearance12.ForeColor = System.Drawing.Color.White
        Me.UltraLabel18.Appearance = Appearance12
        Me.UltraLabel18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel18.Location = New System.Drawing.Point(281, 16)
        Me.UltraLabel18.Name = "UltraLabel18"
        Me.UltraLabel18.Size = New System.Drawing.Size(67, 17)
        Me.UltraLabel18.TabIndex = 16
        Me.UltraLabel18.Text = "FIRM Panel"
        '
        'UltraLabel19
        '
        Appearance4.ForeColor = System.Drawing.Color.White
        Me.UltraLabel19.Appearance = Appearance4
        Me.UltraLabel19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel19.Location = New System.Drawing.Point(354, 16)
        Me.UltraLabel19.Name = "UltraLabel19"
        Me.UltraLabel19.Size = New System.Drawing.Size(167, 17)
        Me.UltraLabel19.TabIndex = 17
        Me.UltraLabel19.Text = "Owner's Name"
        '
        'UltraLabel4
        '
        Appearance7.ForeColor = System.Drawing.Color.White
        Me.UltraLabel4.Appearance = Appearance7
        Me.UltraLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel4.Location = New System.Drawing.Point(895, 16)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(80, 17)
        Me.UltraLabel4.TabIndex = 18
        Me.UltraLabel4.Text = "Assessments"
        '
        'UltraPanel2
        '
        Me.UltraPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance22.BackColor = System.Drawing.Color.FromArgb(CType(CType(23, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.UltraPanel2.Appearance = Appearance22
        '
        'UltraPanel2.ClientArea
        '
        Me.UltraPanel2.ClientArea.Controls.Add(Me.UltraLabel4)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.UltraLabel19)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.UltraLabel18)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.UltraLabel15)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.UltraLabel16)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.UltraLabel17)
        Me.UltraPanel2.Location = New System.Drawing.Point(14, 174)
        Me.UltraPanel2.Name = "UltraPanel2"
        Me.UltraPanel2.Size = New System.Drawing.Size(1026, 43)
        Me.UltraPanel2.TabIndex = 22
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoScroll = True
        Me.FlowLayoutPanel1.BackColor = System.Drawing.Color.Gainsboro
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(1026, 472)
        Me.FlowLayoutPanel1.TabIndex = 23
        '
        'UltraLabel12
        '
        Me.UltraLabel12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UltraLabel12.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel12.Location = New System.Drawing.Point(672, 12)
        Me.UltraLabel12.Name = "UltraLabel12"
        Me.UltraLabel12.Size = New System.Drawing.Size(250, 23)
        Me.UltraLabel12.TabIndex = 22
        Me.UltraLabel12.Text = "Total Number of Assessment Records:"
        '
        'lblTotalNumofPropertyRecords
        '
        Me.lblTotalNumofPropertyRecords.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotalNumofPropertyRecords.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalNumofPropertyRecords.Location = New System.Drawing.Point(588, 12)
        Me.lblTotalNumofPropertyRecords.Name = "lblTotalNumofPropertyRecords"
        Me.lblTotalNumofPropertyRecords.Size = New System.Drawing.Size(78, 23)
        Me.lblTotalNumofPropertyRecords.TabIndex = 21
        Me.lblTotalNumofPropertyRecords.Text = "0"
        '
        'lblTotalNumofAssessmentRecords
        '
        Me.lblTotalNumofAssessmentRecords.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotalNumofAssessmentRecords.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalNumofAssessmentRecords.Location = New System.Drawing.Point(928, 12)
        Me.lblTotalNumofAssessmentRecords.Name = "lblTotalNumofAssessmentRecords"
        Me.lblTotalNumofAssessmentRecords.Size = New System.Drawing.Size(78, 23)
        Me.lblTotalNumofAssessmentRecords.TabIndex = 23
        Me.lblTotalNumofAssessmentRecords.Text = "0"
        '
        'UltraLabel11
        '
        Me.UltraLabel11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UltraLabel11.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel11.Location = New System.Drawing.Point(346, 12)
        Me.UltraLabel11.Name = "UltraLabel11"
        Me.UltraLabel11.Size = New System.Drawing.Size(236, 23)
        Me.UltraLabel11.TabIndex = 20
        Me.UltraLabel11.Text = "Total Number of Property Records:"
        '
        'UltraPanel3
        '
        Appearance11.BackColor = System.Drawing.Color.White
        Me.UltraPanel3.Appearance = Appearance11
        '
        'UltraPanel3.ClientArea
        '
        Me.UltraPanel3.ClientArea.Controls.Add(Me.UltraLabel11)
        Me.UltraPanel3.ClientArea.Controls.Add(Me.lblTotalNumofAssessmentRecords)
        Me.UltraPanel3.ClientArea.Controls.Add(Me.lblTotalNumofPropertyRecords)
        Me.UltraPanel3.ClientArea.Controls.Add(Me.UltraLabel12)
        Me.UltraPanel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.UltraPanel3.Location = New System.Drawing.Point(0, 472)
        Me.UltraPanel3.Name = "UltraPanel3"
        Me.UltraPanel3.Size = New System.Drawing.Size(1026, 43)
        Me.UltraPanel3.TabIndex = 24
        '
        'UltraPanel4
        '
        Me.UltraPanel4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'UltraPanel4.ClientArea
        '
        Me.UltraPanel4.ClientArea.Controls.Add(Me.FlowLayoutPanel1)
        Me.UltraPanel4.ClientArea.Controls.Add(Me.UltraPanel3)
        Me.UltraPanel4.Location = New System.Drawing.Point(14, 220)
        Me.UltraPanel4.Name = "UltraPanel4"
        Me.UltraPanel4.Size = New System.Drawing.Size(1026, 515)
        Me.UltraPanel4.TabIndex = 25
        '
        'frmSearchResults
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1086, 740)
        Me.Controls.Add(Me.UltraPanel4)
        Me.Controls.Add(Me.UltraButton1)
        Me.Controls.Add(Me.UltraPanel2)
        Me.Controls.Add(Me.UltraPanel1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblExportHeader)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1102, 38)
        Me.Name = "frmSearchResults"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Search Results"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraPanel1.ClientArea.ResumeLayout(False)
        Me.UltraPanel1.ClientArea.PerformLayout()
        Me.UltraPanel1.ResumeLayout(False)
        CType(Me.cbAssessmentDateTo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SortPanel.ClientArea.ResumeLayout(False)
        Me.SortPanel.ClientArea.PerformLayout()
        Me.SortPanel.ResumeLayout(False)
        CType(Me.cbSortBy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbTheCustomFields, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbSearchItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbAssessmentDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbSearchCriteria, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbStructureType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbMaxDamaged, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbMinDamaged, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraPanel2.ClientArea.ResumeLayout(False)
        Me.UltraPanel2.ResumeLayout(False)
        Me.UltraPanel3.ClientArea.ResumeLayout(False)
        Me.UltraPanel3.ResumeLayout(False)
        Me.UltraPanel4.ClientArea.ResumeLayout(False)
        Me.UltraPanel4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblExportHeader As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents UltraGrid1 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents bcgWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents UltraPanel1 As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents UltraLabel7 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cbMaxDamaged As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cbMinDamaged As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cbStructureType As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents tbSearchCriteria As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents cbAssessmentDate As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents UltraLabel8 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel9 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cbSearchItems As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents btExpandCollapse As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraLabel10 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cbTheCustomFields As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UltraButton1 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblMessage As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cbSortBy As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UltraLabel17 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel16 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel15 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel18 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel19 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraPanel2 As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents UltraLabel12 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblTotalNumofPropertyRecords As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblTotalNumofAssessmentRecords As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel11 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraPanel3 As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents UltraLabel14 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents rbDescending As System.Windows.Forms.RadioButton
    Friend WithEvents rbAscending As System.Windows.Forms.RadioButton
    Friend WithEvents UltraLabel13 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents SortPanel As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents UltraPanel4 As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents btnClearAllFilters As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnFilter As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lnkNext As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkPrev As System.Windows.Forms.LinkLabel
    Friend WithEvents lblPageNum As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cbAssessmentDateTo As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor

End Class
