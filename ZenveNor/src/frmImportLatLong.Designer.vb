<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportLatLong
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
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportLatLong))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.ugRecords = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.btUncheck = New Infragistics.Win.Misc.UltraButton
        Me.btCheck = New Infragistics.Win.Misc.UltraButton
        Me.btGetFile = New Infragistics.Win.Misc.UltraButton
        Me.btImport = New Infragistics.Win.Misc.UltraButton
        CType(Me.ugRecords, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ugRecords
        '
        Appearance2.BackColor = System.Drawing.SystemColors.Window
        Appearance2.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ugRecords.DisplayLayout.Appearance = Appearance2
        Me.ugRecords.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugRecords.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[True]
        Appearance3.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance3.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance3.BorderColor = System.Drawing.SystemColors.Window
        Me.ugRecords.DisplayLayout.GroupByBox.Appearance = Appearance3
        Appearance4.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugRecords.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance4
        Me.ugRecords.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugRecords.DisplayLayout.GroupByBox.Hidden = True
        Appearance5.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance5.BackColor2 = System.Drawing.SystemColors.Control
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance5.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugRecords.DisplayLayout.GroupByBox.PromptAppearance = Appearance5
        Me.ugRecords.DisplayLayout.MaxColScrollRegions = 1
        Me.ugRecords.DisplayLayout.MaxRowScrollRegions = 1
        Appearance6.BackColor = System.Drawing.SystemColors.Window
        Appearance6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugRecords.DisplayLayout.Override.ActiveCellAppearance = Appearance6
        Appearance14.BackColor = System.Drawing.SystemColors.Highlight
        Appearance14.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ugRecords.DisplayLayout.Override.ActiveRowAppearance = Appearance14
        Me.ugRecords.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ugRecords.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance7.BackColor = System.Drawing.SystemColors.Window
        Me.ugRecords.DisplayLayout.Override.CardAreaAppearance = Appearance7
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
        Appearance1.BackColor = System.Drawing.SystemColors.Window
        Appearance1.BorderColor = System.Drawing.Color.Silver
        Me.ugRecords.DisplayLayout.Override.RowAppearance = Appearance1
        Me.ugRecords.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance8.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugRecords.DisplayLayout.Override.TemplateAddRowAppearance = Appearance8
        Me.ugRecords.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugRecords.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugRecords.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugRecords.Location = New System.Drawing.Point(12, 21)
        Me.ugRecords.Name = "ugRecords"
        Me.ugRecords.Size = New System.Drawing.Size(779, 414)
        Me.ugRecords.TabIndex = 21
        Me.ugRecords.Text = "Please check each record you wish to import"
        '
        'btUncheck
        '
        Me.btUncheck.Location = New System.Drawing.Point(12, 458)
        Me.btUncheck.Name = "btUncheck"
        Me.btUncheck.Size = New System.Drawing.Size(100, 23)
        Me.btUncheck.TabIndex = 22
        Me.btUncheck.Text = "Uncheck All"
        '
        'btCheck
        '
        Me.btCheck.Location = New System.Drawing.Point(118, 458)
        Me.btCheck.Name = "btCheck"
        Me.btCheck.Size = New System.Drawing.Size(100, 23)
        Me.btCheck.TabIndex = 23
        Me.btCheck.Text = "Check All"
        '
        'btGetFile
        '
        Me.btGetFile.Location = New System.Drawing.Point(351, 458)
        Me.btGetFile.Name = "btGetFile"
        Me.btGetFile.Size = New System.Drawing.Size(169, 23)
        Me.btGetFile.TabIndex = 24
        Me.btGetFile.Text = "Map to Excel Spreadsheet"
        '
        'btImport
        '
        Me.btImport.Location = New System.Drawing.Point(690, 458)
        Me.btImport.Name = "btImport"
        Me.btImport.Size = New System.Drawing.Size(100, 23)
        Me.btImport.TabIndex = 25
        Me.btImport.Text = "Import Data"
        '
        'frmImportLatLong
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(803, 498)
        Me.Controls.Add(Me.btImport)
        Me.Controls.Add(Me.btGetFile)
        Me.Controls.Add(Me.btCheck)
        Me.Controls.Add(Me.btUncheck)
        Me.Controls.Add(Me.ugRecords)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmImportLatLong"
        Me.Text = "Import Latitude / Longitude Data"
        CType(Me.ugRecords, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ugRecords As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents btUncheck As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btCheck As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btGetFile As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btImport As Infragistics.Win.Misc.UltraButton
End Class
