<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportData
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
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
        Dim ValueListItem46 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.bcgWorker1 = New System.ComponentModel.BackgroundWorker
        Me.bcgWorker2 = New System.ComponentModel.BackgroundWorker
        Me.ugRecords = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.Label1 = New System.Windows.Forms.Label
        Me.UltraPanel1 = New Infragistics.Win.Misc.UltraPanel
        Me.UltraLabel15 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel10 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.UltraPanel2 = New Infragistics.Win.Misc.UltraPanel
        Me.cbAssessmentDateTo = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.btnClearAllFilters = New Infragistics.Win.Misc.UltraButton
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
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel11 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel12 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel13 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel14 = New Infragistics.Win.Misc.UltraLabel
        Me.btCheckAll = New Infragistics.Win.Misc.UltraButton
        Me.btUnCheckAll = New Infragistics.Win.Misc.UltraButton
        Me.btnExport = New Infragistics.Win.Misc.UltraButton
        Me.btExpandCollapse = New Infragistics.Win.Misc.UltraButton
        Me.lnkNext = New System.Windows.Forms.LinkLabel
        Me.lnkPrev = New System.Windows.Forms.LinkLabel
        Me.lblPageNum = New Infragistics.Win.Misc.UltraLabel
        Me.UltraPanel3 = New Infragistics.Win.Misc.UltraPanel
        Me.bcgWorker3 = New System.ComponentModel.BackgroundWorker
        Me.bcgWorker4 = New System.ComponentModel.BackgroundWorker
        Me.bcgWorker5 = New System.ComponentModel.BackgroundWorker
        Me.bcgWorker6 = New System.ComponentModel.BackgroundWorker
        Me.bcgWorker7 = New System.ComponentModel.BackgroundWorker
        CType(Me.ugRecords, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraPanel1.ClientArea.SuspendLayout()
        Me.UltraPanel1.SuspendLayout()
        Me.UltraPanel2.ClientArea.SuspendLayout()
        Me.UltraPanel2.SuspendLayout()
        CType(Me.cbAssessmentDateTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbSearchItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbAssessmentDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbSearchCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbStructureType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbMaxDamaged, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbMinDamaged, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Appearance6.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance6.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance6.BorderColor = System.Drawing.SystemColors.Window
        Me.ugRecords.DisplayLayout.GroupByBox.Appearance = Appearance6
        Appearance18.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugRecords.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance18
        Me.ugRecords.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance7.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance7.BackColor2 = System.Drawing.SystemColors.Control
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance7.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugRecords.DisplayLayout.GroupByBox.PromptAppearance = Appearance7
        Me.ugRecords.DisplayLayout.MaxColScrollRegions = 1
        Me.ugRecords.DisplayLayout.MaxRowScrollRegions = 1
        Appearance8.BackColor = System.Drawing.SystemColors.Window
        Appearance8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugRecords.DisplayLayout.Override.ActiveCellAppearance = Appearance8
        Appearance9.BackColor = System.Drawing.SystemColors.Highlight
        Appearance9.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ugRecords.DisplayLayout.Override.ActiveRowAppearance = Appearance9
        Me.ugRecords.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        Me.ugRecords.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ugRecords.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance10.BackColor = System.Drawing.SystemColors.Window
        Me.ugRecords.DisplayLayout.Override.CardAreaAppearance = Appearance10
        Appearance11.BorderColor = System.Drawing.Color.Silver
        Appearance11.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ugRecords.DisplayLayout.Override.CellAppearance = Appearance11
        Me.ugRecords.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ugRecords.DisplayLayout.Override.CellPadding = 0
        Appearance12.BackColor = System.Drawing.SystemColors.Control
        Appearance12.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance12.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance12.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance12.BorderColor = System.Drawing.SystemColors.Window
        Me.ugRecords.DisplayLayout.Override.GroupByRowAppearance = Appearance12
        Appearance13.TextHAlignAsString = "Left"
        Me.ugRecords.DisplayLayout.Override.HeaderAppearance = Appearance13
        Me.ugRecords.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ugRecords.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance14.BackColor = System.Drawing.SystemColors.Window
        Appearance14.BorderColor = System.Drawing.Color.Silver
        Me.ugRecords.DisplayLayout.Override.RowAppearance = Appearance14
        Me.ugRecords.DisplayLayout.Override.RowFilterAction = Infragistics.Win.UltraWinGrid.RowFilterAction.HideFilteredOutRows
        Me.ugRecords.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugRecords.DisplayLayout.Override.TemplateAddRowAppearance = Appearance2
        Me.ugRecords.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugRecords.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugRecords.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugRecords.Location = New System.Drawing.Point(1026, 9)
        Me.ugRecords.Name = "ugRecords"
        Me.ugRecords.Size = New System.Drawing.Size(10, 25)
        Me.ugRecords.TabIndex = 12
        Me.ugRecords.Text = "UltraGrid1"
        Me.ugRecords.UseAppStyling = False
        Me.ugRecords.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(473, 24)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Please select the Properties and Assessments to export"
        '
        'UltraPanel1
        '
        Me.UltraPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(23, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.UltraPanel1.Appearance = Appearance3
        '
        'UltraPanel1.ClientArea
        '
        Me.UltraPanel1.ClientArea.Controls.Add(Me.UltraLabel15)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.UltraLabel10)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.UltraLabel5)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.UltraLabel4)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.UltraLabel3)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.UltraLabel1)
        Me.UltraPanel1.Location = New System.Drawing.Point(11, 191)
        Me.UltraPanel1.Name = "UltraPanel1"
        Me.UltraPanel1.Size = New System.Drawing.Size(1024, 43)
        Me.UltraPanel1.TabIndex = 21
        '
        'UltraLabel15
        '
        Appearance4.FontData.BoldAsString = "True"
        Appearance4.ForeColor = System.Drawing.Color.White
        Me.UltraLabel15.Appearance = Appearance4
        Me.UltraLabel15.Location = New System.Drawing.Point(432, 16)
        Me.UltraLabel15.Name = "UltraLabel15"
        Me.UltraLabel15.Size = New System.Drawing.Size(100, 16)
        Me.UltraLabel15.TabIndex = 15
        Me.UltraLabel15.Text = "Street Address"
        '
        'UltraLabel10
        '
        Appearance5.FontData.BoldAsString = "True"
        Appearance5.ForeColor = System.Drawing.Color.White
        Me.UltraLabel10.Appearance = Appearance5
        Me.UltraLabel10.Location = New System.Drawing.Point(253, 16)
        Me.UltraLabel10.Name = "UltraLabel10"
        Me.UltraLabel10.Size = New System.Drawing.Size(100, 16)
        Me.UltraLabel10.TabIndex = 5
        Me.UltraLabel10.Text = "Owner's Name"
        '
        'UltraLabel5
        '
        Appearance15.ForeColor = System.Drawing.Color.White
        Appearance15.TextVAlignAsString = "Middle"
        Me.UltraLabel5.Appearance = Appearance15
        Me.UltraLabel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel5.Location = New System.Drawing.Point(923, 10)
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.Size = New System.Drawing.Size(46, 26)
        Me.UltraLabel5.TabIndex = 4
        Me.UltraLabel5.Text = "County"
        '
        'UltraLabel4
        '
        Appearance16.ForeColor = System.Drawing.Color.White
        Appearance16.TextVAlignAsString = "Middle"
        Me.UltraLabel4.Appearance = Appearance16
        Me.UltraLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel4.Location = New System.Drawing.Point(765, 11)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(113, 24)
        Me.UltraLabel4.TabIndex = 3
        Me.UltraLabel4.Text = "City"
        '
        'UltraLabel3
        '
        Appearance17.ForeColor = System.Drawing.Color.White
        Appearance17.TextVAlignAsString = "Middle"
        Me.UltraLabel3.Appearance = Appearance17
        Me.UltraLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel3.Location = New System.Drawing.Point(44, 8)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(93, 30)
        Me.UltraLabel3.TabIndex = 2
        Me.UltraLabel3.Text = "Export Property"
        '
        'UltraLabel1
        '
        Appearance19.ForeColor = System.Drawing.Color.White
        Appearance19.TextVAlignAsString = "Middle"
        Me.UltraLabel1.Appearance = Appearance19
        Me.UltraLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(151, 11)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(100, 24)
        Me.UltraLabel1.TabIndex = 0
        Me.UltraLabel1.Text = "StructureType"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.AutoScroll = True
        Me.FlowLayoutPanel1.BackColor = System.Drawing.Color.Gainsboro
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(11, 233)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(1025, 699)
        Me.FlowLayoutPanel1.TabIndex = 22
        '
        'UltraPanel2
        '
        Me.UltraPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance20.BackColor = System.Drawing.Color.Gainsboro
        Me.UltraPanel2.Appearance = Appearance20
        '
        'UltraPanel2.ClientArea
        '
        Me.UltraPanel2.ClientArea.Controls.Add(Me.cbAssessmentDateTo)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.btnClearAllFilters)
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
        Me.UltraPanel2.ClientArea.Controls.Add(Me.UltraLabel6)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.UltraLabel11)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.UltraLabel12)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.UltraLabel13)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.UltraLabel14)
        Me.UltraPanel2.Location = New System.Drawing.Point(12, 40)
        Me.UltraPanel2.Name = "UltraPanel2"
        Me.UltraPanel2.Size = New System.Drawing.Size(1024, 111)
        Me.UltraPanel2.TabIndex = 23
        '
        'cbAssessmentDateTo
        '
        Me.cbAssessmentDateTo.DateTime = New Date(1753, 1, 2, 0, 0, 0, 0)
        Me.cbAssessmentDateTo.Location = New System.Drawing.Point(280, 44)
        Me.cbAssessmentDateTo.MaskInput = "{LOC}mm/dd/yyyy"
        Me.cbAssessmentDateTo.MaxDate = New Date(9998, 12, 30, 0, 0, 0, 0)
        Me.cbAssessmentDateTo.MinDate = New Date(1753, 1, 2, 0, 0, 0, 0)
        Me.cbAssessmentDateTo.Name = "cbAssessmentDateTo"
        Me.cbAssessmentDateTo.Size = New System.Drawing.Size(94, 21)
        Me.cbAssessmentDateTo.TabIndex = 30
        Me.cbAssessmentDateTo.Value = Nothing
        '
        'btnClearAllFilters
        '
        Me.btnClearAllFilters.Location = New System.Drawing.Point(626, 77)
        Me.btnClearAllFilters.Name = "btnClearAllFilters"
        Me.btnClearAllFilters.Size = New System.Drawing.Size(108, 23)
        Me.btnClearAllFilters.TabIndex = 29
        Me.btnClearAllFilters.Text = "Clear Filters"
        '
        'btnFilter
        '
        Me.btnFilter.Location = New System.Drawing.Point(513, 77)
        Me.btnFilter.Name = "btnFilter"
        Me.btnFilter.Size = New System.Drawing.Size(108, 23)
        Me.btnFilter.TabIndex = 28
        Me.btnFilter.Text = "Filter Results"
        '
        'cbSearchItems
        '
        Me.cbSearchItems.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.cbSearchItems.Location = New System.Drawing.Point(513, 44)
        Me.cbSearchItems.Name = "cbSearchItems"
        Me.cbSearchItems.Size = New System.Drawing.Size(221, 21)
        Me.cbSearchItems.TabIndex = 6
        '
        'UltraLabel9
        '
        Me.UltraLabel9.Location = New System.Drawing.Point(438, 49)
        Me.UltraLabel9.Name = "UltraLabel9"
        Me.UltraLabel9.Size = New System.Drawing.Size(69, 23)
        Me.UltraLabel9.TabIndex = 14
        Me.UltraLabel9.Text = "Select Field:"
        '
        'cbAssessmentDate
        '
        Me.cbAssessmentDate.DateTime = New Date(1753, 1, 2, 0, 0, 0, 0)
        Me.cbAssessmentDate.Location = New System.Drawing.Point(180, 44)
        Me.cbAssessmentDate.MaskInput = "{LOC}mm/dd/yyyy"
        Me.cbAssessmentDate.MaxDate = New Date(9998, 12, 30, 0, 0, 0, 0)
        Me.cbAssessmentDate.MinDate = New Date(1753, 1, 2, 0, 0, 0, 0)
        Me.cbAssessmentDate.Name = "cbAssessmentDate"
        Me.cbAssessmentDate.Size = New System.Drawing.Size(94, 21)
        Me.cbAssessmentDate.TabIndex = 2
        Me.cbAssessmentDate.Value = Nothing
        '
        'UltraLabel8
        '
        Me.UltraLabel8.Location = New System.Drawing.Point(77, 49)
        Me.UltraLabel8.Name = "UltraLabel8"
        Me.UltraLabel8.Size = New System.Drawing.Size(100, 23)
        Me.UltraLabel8.TabIndex = 12
        Me.UltraLabel8.Text = "Inspection Date:"
        '
        'tbSearchCriteria
        '
        Me.tbSearchCriteria.Location = New System.Drawing.Point(513, 13)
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
        ValueListItem4.DataValue = "Both"
        ValueListItem4.DisplayText = "Both"
        Me.cbStructureType.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2, ValueListItem3, ValueListItem4})
        Me.cbStructureType.Location = New System.Drawing.Point(180, 13)
        Me.cbStructureType.Name = "cbStructureType"
        Me.cbStructureType.Size = New System.Drawing.Size(194, 21)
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
        Me.cbMaxDamaged.Location = New System.Drawing.Point(321, 77)
        Me.cbMaxDamaged.Name = "cbMaxDamaged"
        Me.cbMaxDamaged.Size = New System.Drawing.Size(53, 21)
        Me.cbMaxDamaged.TabIndex = 4
        '
        'cbMinDamaged
        '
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
        Me.cbMinDamaged.Location = New System.Drawing.Point(221, 77)
        Me.cbMinDamaged.Name = "cbMinDamaged"
        Me.cbMinDamaged.Size = New System.Drawing.Size(53, 21)
        Me.cbMinDamaged.TabIndex = 3
        '
        'UltraLabel7
        '
        Me.UltraLabel7.Location = New System.Drawing.Point(293, 81)
        Me.UltraLabel7.Name = "UltraLabel7"
        Me.UltraLabel7.Size = New System.Drawing.Size(30, 17)
        Me.UltraLabel7.TabIndex = 6
        Me.UltraLabel7.Text = "Max:"
        '
        'UltraLabel6
        '
        Me.UltraLabel6.Location = New System.Drawing.Point(441, 17)
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.Size = New System.Drawing.Size(69, 23)
        Me.UltraLabel6.TabIndex = 2
        Me.UltraLabel6.Text = "Search For:"
        '
        'UltraLabel11
        '
        Me.UltraLabel11.Location = New System.Drawing.Point(195, 81)
        Me.UltraLabel11.Name = "UltraLabel11"
        Me.UltraLabel11.Size = New System.Drawing.Size(29, 17)
        Me.UltraLabel11.TabIndex = 5
        Me.UltraLabel11.Text = "Min:"
        '
        'UltraLabel12
        '
        Me.UltraLabel12.Location = New System.Drawing.Point(77, 81)
        Me.UltraLabel12.Name = "UltraLabel12"
        Me.UltraLabel12.Size = New System.Drawing.Size(100, 23)
        Me.UltraLabel12.TabIndex = 4
        Me.UltraLabel12.Text = "Percent Damaged: "
        '
        'UltraLabel13
        '
        Me.UltraLabel13.Location = New System.Drawing.Point(89, 17)
        Me.UltraLabel13.Name = "UltraLabel13"
        Me.UltraLabel13.Size = New System.Drawing.Size(88, 23)
        Me.UltraLabel13.TabIndex = 1
        Me.UltraLabel13.Text = "Structure Type:"
        '
        'UltraLabel14
        '
        Me.UltraLabel14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel14.Location = New System.Drawing.Point(14, 17)
        Me.UltraLabel14.Name = "UltraLabel14"
        Me.UltraLabel14.Size = New System.Drawing.Size(56, 23)
        Me.UltraLabel14.TabIndex = 0
        Me.UltraLabel14.Text = "Filter by:"
        '
        'btCheckAll
        '
        Me.btCheckAll.Location = New System.Drawing.Point(15, 4)
        Me.btCheckAll.Name = "btCheckAll"
        Me.btCheckAll.Size = New System.Drawing.Size(100, 23)
        Me.btCheckAll.TabIndex = 7
        Me.btCheckAll.Text = "Check All"
        '
        'btUnCheckAll
        '
        Me.btUnCheckAll.Location = New System.Drawing.Point(121, 4)
        Me.btUnCheckAll.Name = "btUnCheckAll"
        Me.btUnCheckAll.Size = New System.Drawing.Size(100, 23)
        Me.btUnCheckAll.TabIndex = 8
        Me.btUnCheckAll.Text = "Uncheck All"
        '
        'btnExport
        '
        Me.btnExport.Location = New System.Drawing.Point(628, 4)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(110, 23)
        Me.btnExport.TabIndex = 10
        Me.btnExport.Text = "Export"
        '
        'btExpandCollapse
        '
        Me.btExpandCollapse.Location = New System.Drawing.Point(487, 4)
        Me.btExpandCollapse.Name = "btExpandCollapse"
        Me.btExpandCollapse.Size = New System.Drawing.Size(135, 23)
        Me.btExpandCollapse.TabIndex = 9
        Me.btExpandCollapse.Text = "Expand / Collapse All"
        '
        'lnkNext
        '
        Me.lnkNext.AutoSize = True
        Me.lnkNext.Location = New System.Drawing.Point(410, 9)
        Me.lnkNext.Name = "lnkNext"
        Me.lnkNext.Size = New System.Drawing.Size(29, 13)
        Me.lnkNext.TabIndex = 33
        Me.lnkNext.TabStop = True
        Me.lnkNext.Text = "Next"
        '
        'lnkPrev
        '
        Me.lnkPrev.AutoSize = True
        Me.lnkPrev.Location = New System.Drawing.Point(372, 9)
        Me.lnkPrev.Name = "lnkPrev"
        Me.lnkPrev.Size = New System.Drawing.Size(29, 13)
        Me.lnkPrev.TabIndex = 32
        Me.lnkPrev.TabStop = True
        Me.lnkPrev.Text = "Prev"
        '
        'lblPageNum
        '
        Me.lblPageNum.Location = New System.Drawing.Point(272, 9)
        Me.lblPageNum.Name = "lblPageNum"
        Me.lblPageNum.Size = New System.Drawing.Size(92, 18)
        Me.lblPageNum.TabIndex = 31
        Me.lblPageNum.Text = "Page 1 of 1"
        '
        'UltraPanel3
        '
        Me.UltraPanel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance21.BackColor = System.Drawing.Color.White
        Me.UltraPanel3.Appearance = Appearance21
        '
        'UltraPanel3.ClientArea
        '
        Me.UltraPanel3.ClientArea.Controls.Add(Me.lnkNext)
        Me.UltraPanel3.ClientArea.Controls.Add(Me.btCheckAll)
        Me.UltraPanel3.ClientArea.Controls.Add(Me.btUnCheckAll)
        Me.UltraPanel3.ClientArea.Controls.Add(Me.lnkPrev)
        Me.UltraPanel3.ClientArea.Controls.Add(Me.btnExport)
        Me.UltraPanel3.ClientArea.Controls.Add(Me.btExpandCollapse)
        Me.UltraPanel3.ClientArea.Controls.Add(Me.lblPageNum)
        Me.UltraPanel3.Location = New System.Drawing.Point(11, 155)
        Me.UltraPanel3.Name = "UltraPanel3"
        Me.UltraPanel3.Size = New System.Drawing.Size(1024, 32)
        Me.UltraPanel3.TabIndex = 24
        '
        'bcgWorker3
        '
        '
        'bcgWorker4
        '
        '
        'bcgWorker5
        '
        '
        'bcgWorker6
        '
        '
        'bcgWorker7
        '
        '
        'frmExportData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1052, 966)
        Me.Controls.Add(Me.UltraPanel3)
        Me.Controls.Add(Me.UltraPanel2)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.UltraPanel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ugRecords)
        Me.Name = "frmExportData"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Export SDE Data"
        CType(Me.ugRecords, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraPanel1.ClientArea.ResumeLayout(False)
        Me.UltraPanel1.ResumeLayout(False)
        Me.UltraPanel2.ClientArea.ResumeLayout(False)
        Me.UltraPanel2.ClientArea.PerformLayout()
        Me.UltraPanel2.ResumeLayout(False)
        CType(Me.cbAssessmentDateTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbSearchItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbAssessmentDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbSearchCriteria, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbStructureType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbMaxDamaged, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbMinDamaged, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraPanel3.ClientArea.ResumeLayout(False)
        Me.UltraPanel3.ClientArea.PerformLayout()
        Me.UltraPanel3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents bcgWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents bcgWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ugRecords As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents UltraPanel1 As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents UltraPanel2 As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents cbSearchItems As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UltraLabel9 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cbAssessmentDate As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents UltraLabel8 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents tbSearchCriteria As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents cbStructureType As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cbMaxDamaged As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cbMinDamaged As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UltraLabel7 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel11 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel12 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel13 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel14 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel15 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel10 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btCheckAll As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btUnCheckAll As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnExport As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btExpandCollapse As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnClearAllFilters As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnFilter As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lnkNext As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkPrev As System.Windows.Forms.LinkLabel
    Friend WithEvents lblPageNum As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraPanel3 As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents bcgWorker3 As System.ComponentModel.BackgroundWorker
    Friend WithEvents bcgWorker4 As System.ComponentModel.BackgroundWorker
    Friend WithEvents bcgWorker5 As System.ComponentModel.BackgroundWorker
    Friend WithEvents bcgWorker6 As System.ComponentModel.BackgroundWorker
    Friend WithEvents bcgWorker7 As System.ComponentModel.BackgroundWorker
    Friend WithEvents cbAssessmentDateTo As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
End Class
