Partial Class frmImport
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImport))
        Me.ugRecords = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.bcgWorker = New System.ComponentModel.BackgroundWorker()
        Me.bcgWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnSelectFile = New Infragistics.Win.Misc.UltraButton()
        Me.UltraPanel1 = New Infragistics.Win.Misc.UltraPanel()
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.btnImport = New Infragistics.Win.Misc.UltraButton()
        Me.btnUncheck = New Infragistics.Win.Misc.UltraButton()
        Me.btnCheck = New Infragistics.Win.Misc.UltraButton()
        Me.btExpandCollapse = New Infragistics.Win.Misc.UltraButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cbOverwriteAll = New System.Windows.Forms.CheckBox()
        Me.lnkNext = New System.Windows.Forms.LinkLabel()
        Me.lnkPrev = New System.Windows.Forms.LinkLabel()
        Me.lblPageNum = New Infragistics.Win.Misc.UltraLabel()
        Me.bcgWorker4 = New System.ComponentModel.BackgroundWorker()
        Me.bcgWorker3 = New System.ComponentModel.BackgroundWorker()
        Me.bcgWorker5 = New System.ComponentModel.BackgroundWorker()
        Me.bcgWorker6 = New System.ComponentModel.BackgroundWorker()
        Me.bcgWorker7 = New System.ComponentModel.BackgroundWorker()
        Me.bcgWorker8 = New System.ComponentModel.BackgroundWorker()
        CType(Me.ugRecords, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraPanel1.ClientArea.SuspendLayout()
        Me.UltraPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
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
        Appearance7.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugRecords.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance7
        Me.ugRecords.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance8.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance8.BackColor2 = System.Drawing.SystemColors.Control
        Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance8.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugRecords.DisplayLayout.GroupByBox.PromptAppearance = Appearance8
        Me.ugRecords.DisplayLayout.MaxColScrollRegions = 1
        Me.ugRecords.DisplayLayout.MaxRowScrollRegions = 1
        Appearance9.BackColor = System.Drawing.SystemColors.Window
        Appearance9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugRecords.DisplayLayout.Override.ActiveCellAppearance = Appearance9
        Appearance10.BackColor = System.Drawing.SystemColors.Highlight
        Appearance10.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ugRecords.DisplayLayout.Override.ActiveRowAppearance = Appearance10
        Me.ugRecords.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ugRecords.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance11.BackColor = System.Drawing.SystemColors.Window
        Me.ugRecords.DisplayLayout.Override.CardAreaAppearance = Appearance11
        Appearance2.BorderColor = System.Drawing.Color.Silver
        Appearance2.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ugRecords.DisplayLayout.Override.CellAppearance = Appearance2
        Me.ugRecords.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ugRecords.DisplayLayout.Override.CellPadding = 0
        Appearance3.BackColor = System.Drawing.SystemColors.Control
        Appearance3.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance3.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance3.BorderColor = System.Drawing.SystemColors.Window
        Me.ugRecords.DisplayLayout.Override.GroupByRowAppearance = Appearance3
        Appearance4.TextHAlignAsString = "Left"
        Me.ugRecords.DisplayLayout.Override.HeaderAppearance = Appearance4
        Me.ugRecords.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ugRecords.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance13.BackColor = System.Drawing.SystemColors.Window
        Appearance13.BorderColor = System.Drawing.Color.Silver
        Me.ugRecords.DisplayLayout.Override.RowAppearance = Appearance13
        Me.ugRecords.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance14.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugRecords.DisplayLayout.Override.TemplateAddRowAppearance = Appearance14
        Me.ugRecords.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugRecords.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugRecords.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugRecords.Location = New System.Drawing.Point(1007, 6)
        Me.ugRecords.Name = "ugRecords"
        Me.ugRecords.Size = New System.Drawing.Size(19, 19)
        Me.ugRecords.TabIndex = 11
        Me.ugRecords.UseAppStyling = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(12, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(591, 24)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Map to the Directory where the SDE records to be imported are saved"
        '
        'bcgWorker
        '
        '
        'bcgWorker1
        '
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.AutoScroll = True
        Me.FlowLayoutPanel1.BackColor = System.Drawing.Color.Gainsboro
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(11, 130)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(1025, 699)
        Me.FlowLayoutPanel1.TabIndex = 15
        '
        'btnSelectFile
        '
        Me.btnSelectFile.Location = New System.Drawing.Point(609, 7)
        Me.btnSelectFile.Name = "btnSelectFile"
        Me.btnSelectFile.Size = New System.Drawing.Size(193, 23)
        Me.btnSelectFile.TabIndex = 1
        Me.btnSelectFile.Text = "Select Directory"
        '
        'UltraPanel1
        '
        Me.UltraPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(23, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.UltraPanel1.Appearance = Appearance5
        '
        'UltraPanel1.ClientArea
        '
        Me.UltraPanel1.ClientArea.Controls.Add(Me.UltraLabel5)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.UltraLabel4)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.UltraLabel3)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.UltraLabel2)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.UltraLabel1)
        Me.UltraPanel1.Location = New System.Drawing.Point(11, 88)
        Me.UltraPanel1.Name = "UltraPanel1"
        Me.UltraPanel1.Size = New System.Drawing.Size(1025, 43)
        Me.UltraPanel1.TabIndex = 20
        '
        'UltraLabel5
        '
        Appearance12.ForeColor = System.Drawing.Color.White
        Appearance12.TextVAlignAsString = "Middle"
        Me.UltraLabel5.Appearance = Appearance12
        Me.UltraLabel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel5.Location = New System.Drawing.Point(699, 3)
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.Size = New System.Drawing.Size(160, 35)
        Me.UltraLabel5.TabIndex = 4
        Me.UltraLabel5.Text = "Date of Last Modification for Incoming Record"
        '
        'UltraLabel4
        '
        Appearance15.ForeColor = System.Drawing.Color.White
        Appearance15.TextVAlignAsString = "Middle"
        Me.UltraLabel4.Appearance = Appearance15
        Me.UltraLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel4.Location = New System.Drawing.Point(523, 3)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(160, 38)
        Me.UltraLabel4.TabIndex = 3
        Me.UltraLabel4.Text = "Date of Last Modification for Existing Record"
        '
        'UltraLabel3
        '
        Appearance16.ForeColor = System.Drawing.Color.White
        Appearance16.TextVAlignAsString = "Middle"
        Me.UltraLabel3.Appearance = Appearance16
        Me.UltraLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel3.Location = New System.Drawing.Point(44, 8)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(93, 30)
        Me.UltraLabel3.TabIndex = 2
        Me.UltraLabel3.Text = "Import Property"
        '
        'UltraLabel2
        '
        Appearance17.ForeColor = System.Drawing.Color.White
        Appearance17.TextVAlignAsString = "Middle"
        Me.UltraLabel2.Appearance = Appearance17
        Me.UltraLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel2.Location = New System.Drawing.Point(875, 8)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(114, 30)
        Me.UltraLabel2.TabIndex = 1
        Me.UltraLabel2.Text = "Overwrite Property"
        '
        'UltraLabel1
        '
        Appearance18.ForeColor = System.Drawing.Color.White
        Appearance18.TextVAlignAsString = "Middle"
        Me.UltraLabel1.Appearance = Appearance18
        Me.UltraLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(143, 8)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(100, 30)
        Me.UltraLabel1.TabIndex = 0
        Me.UltraLabel1.Text = "Property Address"
        '
        'btnImport
        '
        Me.btnImport.Location = New System.Drawing.Point(865, 5)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(110, 23)
        Me.btnImport.TabIndex = 5
        Me.btnImport.Text = "Import"
        '
        'btnUncheck
        '
        Me.btnUncheck.Location = New System.Drawing.Point(113, 4)
        Me.btnUncheck.Name = "btnUncheck"
        Me.btnUncheck.Size = New System.Drawing.Size(100, 23)
        Me.btnUncheck.TabIndex = 3
        Me.btnUncheck.Text = "Uncheck All"
        '
        'btnCheck
        '
        Me.btnCheck.Location = New System.Drawing.Point(7, 4)
        Me.btnCheck.Name = "btnCheck"
        Me.btnCheck.Size = New System.Drawing.Size(100, 23)
        Me.btnCheck.TabIndex = 2
        Me.btnCheck.Text = "Check All"
        '
        'btExpandCollapse
        '
        Me.btExpandCollapse.Location = New System.Drawing.Point(724, 5)
        Me.btExpandCollapse.Name = "btExpandCollapse"
        Me.btExpandCollapse.Size = New System.Drawing.Size(135, 23)
        Me.btExpandCollapse.TabIndex = 4
        Me.btExpandCollapse.Text = "Expand / Collapse All"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.cbOverwriteAll)
        Me.Panel1.Controls.Add(Me.lnkNext)
        Me.Panel1.Controls.Add(Me.lnkPrev)
        Me.Panel1.Controls.Add(Me.lblPageNum)
        Me.Panel1.Controls.Add(Me.btnCheck)
        Me.Panel1.Controls.Add(Me.btExpandCollapse)
        Me.Panel1.Controls.Add(Me.btnUncheck)
        Me.Panel1.Controls.Add(Me.btnImport)
        Me.Panel1.Location = New System.Drawing.Point(11, 37)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1024, 48)
        Me.Panel1.TabIndex = 21
        '
        'cbOverwriteAll
        '
        Me.cbOverwriteAll.AutoSize = True
        Me.cbOverwriteAll.Location = New System.Drawing.Point(10, 30)
        Me.cbOverwriteAll.Name = "cbOverwriteAll"
        Me.cbOverwriteAll.Size = New System.Drawing.Size(459, 17)
        Me.cbOverwriteAll.TabIndex = 37
        Me.cbOverwriteAll.Text = "Overwrite All (Checking this will apply a check mark to overwrite any and all exis" & _
            "ting records)"
        Me.cbOverwriteAll.UseVisualStyleBackColor = True
        '
        'lnkNext
        '
        Me.lnkNext.AutoSize = True
        Me.lnkNext.Location = New System.Drawing.Point(558, 26)
        Me.lnkNext.Name = "lnkNext"
        Me.lnkNext.Size = New System.Drawing.Size(29, 13)
        Me.lnkNext.TabIndex = 36
        Me.lnkNext.TabStop = True
        Me.lnkNext.Text = "Next"
        '
        'lnkPrev
        '
        Me.lnkPrev.AutoSize = True
        Me.lnkPrev.Location = New System.Drawing.Point(523, 26)
        Me.lnkPrev.Name = "lnkPrev"
        Me.lnkPrev.Size = New System.Drawing.Size(29, 13)
        Me.lnkPrev.TabIndex = 35
        Me.lnkPrev.TabStop = True
        Me.lnkPrev.Text = "Prev"
        '
        'lblPageNum
        '
        Me.lblPageNum.Location = New System.Drawing.Point(523, 9)
        Me.lblPageNum.Name = "lblPageNum"
        Me.lblPageNum.Size = New System.Drawing.Size(92, 18)
        Me.lblPageNum.TabIndex = 34
        Me.lblPageNum.Text = "Page 1 of 1"
        '
        'bcgWorker4
        '
        '
        'bcgWorker3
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
        'bcgWorker8
        '
        '
        'frmImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1052, 843)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.UltraPanel1)
        Me.Controls.Add(Me.btnSelectFile)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.ugRecords)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmImport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Import SDE Data"
        CType(Me.ugRecords, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraPanel1.ClientArea.ResumeLayout(False)
        Me.UltraPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ugRecords As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents bcgWorker As System.ComponentModel.BackgroundWorker
End Class
