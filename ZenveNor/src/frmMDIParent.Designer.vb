<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMDIParent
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMDIParent))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.MenuStrip = New System.Windows.Forms.MenuStrip
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.NewResidentialAssessmentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewNonResidentialAssessmentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RecentAssessmentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.HomeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ValidationToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LongitudeLatitudeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SummaryReportForCurrentAssessmentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DetailedReportForCurrentAssessmentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddressMatchingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OnToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.OffToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.LongitudeLatitudeImportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CreateSpreadsheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImportSpreadsheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteAllSDEDataToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.CustomFieldsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditCustomFieldToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DatabaseSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UpdateDatabaseNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EnterpriseImToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddPropertyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ResetServerDatabaseLocationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AssignmentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewAssignmentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FromExistingPropertyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FromNewPropertyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BatchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SearchForAnAssignmentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SynchronizeAssignmentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InspectorFunctionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LogInToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.UpdateInspectorInformationToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.AddNewInspectorToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.SynchronizeInspectorsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton
        Me._frmMDIParent_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.UltraToolbarsManager1 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._frmMDIParent_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmMDIParent_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmMDIParent_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.bcgWorker = New System.ComponentModel.BackgroundWorker
        Me.lblDBName = New Infragistics.Win.Misc.UltraLabel
        Me.MenuStrip.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.UltraToolbarsManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.ValidationToolsToolStripMenuItem, Me.CustomFieldsToolStripMenuItem, Me.DatabaseSettingsToolStripMenuItem, Me.AssignmentsToolStripMenuItem, Me.HelpMenu})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(968, 24)
        Me.MenuStrip.TabIndex = 6
        Me.MenuStrip.Text = "MenuStrip"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator3, Me.NewResidentialAssessmentToolStripMenuItem, Me.NewNonResidentialAssessmentToolStripMenuItem, Me.RecentAssessmentsToolStripMenuItem, Me.SaveToolStripMenuItem, Me.ToolStripSeparator4, Me.HomeToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileMenu.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(37, 20)
        Me.FileMenu.Text = "&File"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(248, 6)
        '
        'NewResidentialAssessmentToolStripMenuItem
        '
        Me.NewResidentialAssessmentToolStripMenuItem.Name = "NewResidentialAssessmentToolStripMenuItem"
        Me.NewResidentialAssessmentToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.NewResidentialAssessmentToolStripMenuItem.Text = "New Residential Assessment"
        '
        'NewNonResidentialAssessmentToolStripMenuItem
        '
        Me.NewNonResidentialAssessmentToolStripMenuItem.Name = "NewNonResidentialAssessmentToolStripMenuItem"
        Me.NewNonResidentialAssessmentToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.NewNonResidentialAssessmentToolStripMenuItem.Text = "New Non-Residential Assessment"
        '
        'RecentAssessmentsToolStripMenuItem
        '
        Me.RecentAssessmentsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem4, Me.ToolStripMenuItem5, Me.ToolStripMenuItem6})
        Me.RecentAssessmentsToolStripMenuItem.Name = "RecentAssessmentsToolStripMenuItem"
        Me.RecentAssessmentsToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.RecentAssessmentsToolStripMenuItem.Text = "Recent Assessments"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(80, 22)
        Me.ToolStripMenuItem2.Text = "1"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(80, 22)
        Me.ToolStripMenuItem3.Text = "2"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(80, 22)
        Me.ToolStripMenuItem4.Text = "3"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(80, 22)
        Me.ToolStripMenuItem5.Text = "4"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(80, 22)
        Me.ToolStripMenuItem6.Text = "5"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Image = CType(resources.GetObject("SaveToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.SaveToolStripMenuItem.Text = "&Save"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(248, 6)
        '
        'HomeToolStripMenuItem
        '
        Me.HomeToolStripMenuItem.Name = "HomeToolStripMenuItem"
        Me.HomeToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.HomeToolStripMenuItem.Text = "Main Menu"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'ValidationToolsToolStripMenuItem
        '
        Me.ValidationToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LongitudeLatitudeToolStripMenuItem, Me.ImportToolStripMenuItem, Me.ExportToolStripMenuItem, Me.SummaryReportForCurrentAssessmentToolStripMenuItem, Me.DetailedReportForCurrentAssessmentToolStripMenuItem, Me.AddressMatchingToolStripMenuItem, Me.LongitudeLatitudeImportToolStripMenuItem, Me.DeleteAllSDEDataToolStripMenuItem1})
        Me.ValidationToolsToolStripMenuItem.Name = "ValidationToolsToolStripMenuItem"
        Me.ValidationToolsToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.ValidationToolsToolStripMenuItem.Text = "Tools"
        '
        'LongitudeLatitudeToolStripMenuItem
        '
        Me.LongitudeLatitudeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OnToolStripMenuItem, Me.OffToolStripMenuItem})
        Me.LongitudeLatitudeToolStripMenuItem.Name = "LongitudeLatitudeToolStripMenuItem"
        Me.LongitudeLatitudeToolStripMenuItem.Size = New System.Drawing.Size(289, 22)
        Me.LongitudeLatitudeToolStripMenuItem.Text = "Longitude / Latitude Validation"
        '
        'OnToolStripMenuItem
        '
        Me.OnToolStripMenuItem.Name = "OnToolStripMenuItem"
        Me.OnToolStripMenuItem.Size = New System.Drawing.Size(91, 22)
        Me.OnToolStripMenuItem.Text = "On"
        '
        'OffToolStripMenuItem
        '
        Me.OffToolStripMenuItem.Name = "OffToolStripMenuItem"
        Me.OffToolStripMenuItem.Size = New System.Drawing.Size(91, 22)
        Me.OffToolStripMenuItem.Text = "Off"
        '
        'ImportToolStripMenuItem
        '
        Me.ImportToolStripMenuItem.Name = "ImportToolStripMenuItem"
        Me.ImportToolStripMenuItem.Size = New System.Drawing.Size(289, 22)
        Me.ImportToolStripMenuItem.Text = "Import"
        '
        'ExportToolStripMenuItem
        '
        Me.ExportToolStripMenuItem.Name = "ExportToolStripMenuItem"
        Me.ExportToolStripMenuItem.Size = New System.Drawing.Size(289, 22)
        Me.ExportToolStripMenuItem.Text = "Export"
        '
        'SummaryReportForCurrentAssessmentToolStripMenuItem
        '
        Me.SummaryReportForCurrentAssessmentToolStripMenuItem.Name = "SummaryReportForCurrentAssessmentToolStripMenuItem"
        Me.SummaryReportForCurrentAssessmentToolStripMenuItem.Size = New System.Drawing.Size(289, 22)
        Me.SummaryReportForCurrentAssessmentToolStripMenuItem.Text = "Summary Report for Current Assessment"
        '
        'DetailedReportForCurrentAssessmentToolStripMenuItem
        '
        Me.DetailedReportForCurrentAssessmentToolStripMenuItem.Name = "DetailedReportForCurrentAssessmentToolStripMenuItem"
        Me.DetailedReportForCurrentAssessmentToolStripMenuItem.Size = New System.Drawing.Size(289, 22)
        Me.DetailedReportForCurrentAssessmentToolStripMenuItem.Text = "Detailed Report for Current Assessment"
        '
        'AddressMatchingToolStripMenuItem
        '
        Me.AddressMatchingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OnToolStripMenuItem1, Me.OffToolStripMenuItem1})
        Me.AddressMatchingToolStripMenuItem.Name = "AddressMatchingToolStripMenuItem"
        Me.AddressMatchingToolStripMenuItem.Size = New System.Drawing.Size(289, 22)
        Me.AddressMatchingToolStripMenuItem.Text = "Address Matching"
        Me.AddressMatchingToolStripMenuItem.Visible = False
        '
        'OnToolStripMenuItem1
        '
        Me.OnToolStripMenuItem1.Name = "OnToolStripMenuItem1"
        Me.OnToolStripMenuItem1.Size = New System.Drawing.Size(91, 22)
        Me.OnToolStripMenuItem1.Text = "On"
        '
        'OffToolStripMenuItem1
        '
        Me.OffToolStripMenuItem1.Name = "OffToolStripMenuItem1"
        Me.OffToolStripMenuItem1.Size = New System.Drawing.Size(91, 22)
        Me.OffToolStripMenuItem1.Text = "Off"
        '
        'LongitudeLatitudeImportToolStripMenuItem
        '
        Me.LongitudeLatitudeImportToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateSpreadsheetToolStripMenuItem, Me.ImportSpreadsheetToolStripMenuItem})
        Me.LongitudeLatitudeImportToolStripMenuItem.Name = "LongitudeLatitudeImportToolStripMenuItem"
        Me.LongitudeLatitudeImportToolStripMenuItem.Size = New System.Drawing.Size(289, 22)
        Me.LongitudeLatitudeImportToolStripMenuItem.Text = "Longitude Latitude Import/Export"
        '
        'CreateSpreadsheetToolStripMenuItem
        '
        Me.CreateSpreadsheetToolStripMenuItem.Name = "CreateSpreadsheetToolStripMenuItem"
        Me.CreateSpreadsheetToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.CreateSpreadsheetToolStripMenuItem.Text = "Create/Export Spreadsheet"
        '
        'ImportSpreadsheetToolStripMenuItem
        '
        Me.ImportSpreadsheetToolStripMenuItem.Name = "ImportSpreadsheetToolStripMenuItem"
        Me.ImportSpreadsheetToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.ImportSpreadsheetToolStripMenuItem.Text = "Import Spreadsheet"
        '
        'DeleteAllSDEDataToolStripMenuItem1
        '
        Me.DeleteAllSDEDataToolStripMenuItem1.Name = "DeleteAllSDEDataToolStripMenuItem1"
        Me.DeleteAllSDEDataToolStripMenuItem1.Size = New System.Drawing.Size(289, 22)
        Me.DeleteAllSDEDataToolStripMenuItem1.Text = "Delete All SDE Data"
        '
        'CustomFieldsToolStripMenuItem
        '
        Me.CustomFieldsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditCustomFieldToolStripMenuItem})
        Me.CustomFieldsToolStripMenuItem.Name = "CustomFieldsToolStripMenuItem"
        Me.CustomFieldsToolStripMenuItem.Size = New System.Drawing.Size(94, 20)
        Me.CustomFieldsToolStripMenuItem.Text = "Custom Fields"
        '
        'EditCustomFieldToolStripMenuItem
        '
        Me.EditCustomFieldToolStripMenuItem.Name = "EditCustomFieldToolStripMenuItem"
        Me.EditCustomFieldToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.EditCustomFieldToolStripMenuItem.Text = "Add / Edit / Delete Custom Field"
        '
        'DatabaseSettingsToolStripMenuItem
        '
        Me.DatabaseSettingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UpdateDatabaseNameToolStripMenuItem, Me.EnterpriseImToolStripMenuItem, Me.AddPropertyToolStripMenuItem, Me.ResetServerDatabaseLocationToolStripMenuItem})
        Me.DatabaseSettingsToolStripMenuItem.Name = "DatabaseSettingsToolStripMenuItem"
        Me.DatabaseSettingsToolStripMenuItem.Size = New System.Drawing.Size(122, 20)
        Me.DatabaseSettingsToolStripMenuItem.Text = "Database Functions"
        '
        'UpdateDatabaseNameToolStripMenuItem
        '
        Me.UpdateDatabaseNameToolStripMenuItem.Name = "UpdateDatabaseNameToolStripMenuItem"
        Me.UpdateDatabaseNameToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.UpdateDatabaseNameToolStripMenuItem.Text = "Update Database Name"
        '
        'EnterpriseImToolStripMenuItem
        '
        Me.EnterpriseImToolStripMenuItem.Name = "EnterpriseImToolStripMenuItem"
        Me.EnterpriseImToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.EnterpriseImToolStripMenuItem.Text = "Enterprise Import"
        '
        'AddPropertyToolStripMenuItem
        '
        Me.AddPropertyToolStripMenuItem.Name = "AddPropertyToolStripMenuItem"
        Me.AddPropertyToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.AddPropertyToolStripMenuItem.Text = "Add Property"
        '
        'ResetServerDatabaseLocationToolStripMenuItem
        '
        Me.ResetServerDatabaseLocationToolStripMenuItem.Name = "ResetServerDatabaseLocationToolStripMenuItem"
        Me.ResetServerDatabaseLocationToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.ResetServerDatabaseLocationToolStripMenuItem.Text = "Set/Reset Server Database Location"
        '
        'AssignmentsToolStripMenuItem
        '
        Me.AssignmentsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewAssignmentToolStripMenuItem, Me.SearchForAnAssignmentsToolStripMenuItem, Me.SynchronizeAssignmentsToolStripMenuItem, Me.InspectorFunctionsToolStripMenuItem})
        Me.AssignmentsToolStripMenuItem.Name = "AssignmentsToolStripMenuItem"
        Me.AssignmentsToolStripMenuItem.Size = New System.Drawing.Size(87, 20)
        Me.AssignmentsToolStripMenuItem.Text = "Assignments"
        '
        'NewAssignmentToolStripMenuItem
        '
        Me.NewAssignmentToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FromExistingPropertyToolStripMenuItem, Me.FromNewPropertyToolStripMenuItem, Me.BatchToolStripMenuItem})
        Me.NewAssignmentToolStripMenuItem.Name = "NewAssignmentToolStripMenuItem"
        Me.NewAssignmentToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.NewAssignmentToolStripMenuItem.Text = "New Assignment"
        '
        'FromExistingPropertyToolStripMenuItem
        '
        Me.FromExistingPropertyToolStripMenuItem.Name = "FromExistingPropertyToolStripMenuItem"
        Me.FromExistingPropertyToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.FromExistingPropertyToolStripMenuItem.Text = "From Existing Property"
        '
        'FromNewPropertyToolStripMenuItem
        '
        Me.FromNewPropertyToolStripMenuItem.Name = "FromNewPropertyToolStripMenuItem"
        Me.FromNewPropertyToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.FromNewPropertyToolStripMenuItem.Text = "From New Property"
        '
        'BatchToolStripMenuItem
        '
        Me.BatchToolStripMenuItem.Name = "BatchToolStripMenuItem"
        Me.BatchToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.BatchToolStripMenuItem.Text = "Batch"
        '
        'SearchForAnAssignmentsToolStripMenuItem
        '
        Me.SearchForAnAssignmentsToolStripMenuItem.Name = "SearchForAnAssignmentsToolStripMenuItem"
        Me.SearchForAnAssignmentsToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.SearchForAnAssignmentsToolStripMenuItem.Text = "Search Assignments"
        '
        'SynchronizeAssignmentsToolStripMenuItem
        '
        Me.SynchronizeAssignmentsToolStripMenuItem.Name = "SynchronizeAssignmentsToolStripMenuItem"
        Me.SynchronizeAssignmentsToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.SynchronizeAssignmentsToolStripMenuItem.Text = "Synchronize Assignments"
        '
        'InspectorFunctionsToolStripMenuItem
        '
        Me.InspectorFunctionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LogInToolStripMenuItem1, Me.UpdateInspectorInformationToolStripMenuItem1, Me.AddNewInspectorToolStripMenuItem1, Me.SynchronizeInspectorsToolStripMenuItem1})
        Me.InspectorFunctionsToolStripMenuItem.Name = "InspectorFunctionsToolStripMenuItem"
        Me.InspectorFunctionsToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.InspectorFunctionsToolStripMenuItem.Text = "Inspector Functions"
        '
        'LogInToolStripMenuItem1
        '
        Me.LogInToolStripMenuItem1.Name = "LogInToolStripMenuItem1"
        Me.LogInToolStripMenuItem1.Size = New System.Drawing.Size(230, 22)
        Me.LogInToolStripMenuItem1.Text = "Log In"
        '
        'UpdateInspectorInformationToolStripMenuItem1
        '
        Me.UpdateInspectorInformationToolStripMenuItem1.Name = "UpdateInspectorInformationToolStripMenuItem1"
        Me.UpdateInspectorInformationToolStripMenuItem1.Size = New System.Drawing.Size(230, 22)
        Me.UpdateInspectorInformationToolStripMenuItem1.Text = "Update Inspector Information"
        '
        'AddNewInspectorToolStripMenuItem1
        '
        Me.AddNewInspectorToolStripMenuItem1.Name = "AddNewInspectorToolStripMenuItem1"
        Me.AddNewInspectorToolStripMenuItem1.Size = New System.Drawing.Size(230, 22)
        Me.AddNewInspectorToolStripMenuItem1.Text = "Add New Inspector"
        '
        'SynchronizeInspectorsToolStripMenuItem1
        '
        Me.SynchronizeInspectorsToolStripMenuItem1.Name = "SynchronizeInspectorsToolStripMenuItem1"
        Me.SynchronizeInspectorsToolStripMenuItem1.Size = New System.Drawing.Size(230, 22)
        Me.SynchronizeInspectorsToolStripMenuItem1.Text = "Synchronize Inspectors"
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(44, 20)
        Me.HelpMenu.Text = "&Help"
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.ContentsToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.ContentsToolStripMenuItem.Text = "User's Manual"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 731)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(968, 25)
        Me.ToolStrip1.TabIndex = 12
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(29, 22)
        Me.ToolStripDropDownButton1.Text = "ToolStripDropDownButton1"
        '
        '_frmMDIParent_Toolbars_Dock_Area_Left
        '
        Me._frmMDIParent_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmMDIParent_Toolbars_Dock_Area_Left.BackColor = System.Drawing.SystemColors.Control
        Me._frmMDIParent_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._frmMDIParent_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmMDIParent_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 24)
        Me._frmMDIParent_Toolbars_Dock_Area_Left.Name = "_frmMDIParent_Toolbars_Dock_Area_Left"
        Me._frmMDIParent_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 707)
        Me._frmMDIParent_Toolbars_Dock_Area_Left.ToolbarsManager = Me.UltraToolbarsManager1
        '
        'UltraToolbarsManager1
        '
        Me.UltraToolbarsManager1.DesignerFlags = 1
        Me.UltraToolbarsManager1.DockWithinContainer = Me
        Me.UltraToolbarsManager1.DockWithinContainerBaseType = GetType(System.Windows.Forms.Form)
        Me.UltraToolbarsManager1.ShowFullMenusDelay = 500
        '
        '_frmMDIParent_Toolbars_Dock_Area_Right
        '
        Me._frmMDIParent_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmMDIParent_Toolbars_Dock_Area_Right.BackColor = System.Drawing.SystemColors.Control
        Me._frmMDIParent_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._frmMDIParent_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmMDIParent_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(968, 24)
        Me._frmMDIParent_Toolbars_Dock_Area_Right.Name = "_frmMDIParent_Toolbars_Dock_Area_Right"
        Me._frmMDIParent_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 707)
        Me._frmMDIParent_Toolbars_Dock_Area_Right.ToolbarsManager = Me.UltraToolbarsManager1
        '
        '_frmMDIParent_Toolbars_Dock_Area_Top
        '
        Me._frmMDIParent_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmMDIParent_Toolbars_Dock_Area_Top.BackColor = System.Drawing.SystemColors.Control
        Me._frmMDIParent_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._frmMDIParent_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmMDIParent_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmMDIParent_Toolbars_Dock_Area_Top.Name = "_frmMDIParent_Toolbars_Dock_Area_Top"
        Me._frmMDIParent_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(968, 0)
        Me._frmMDIParent_Toolbars_Dock_Area_Top.ToolbarsManager = Me.UltraToolbarsManager1
        '
        '_frmMDIParent_Toolbars_Dock_Area_Bottom
        '
        Me._frmMDIParent_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmMDIParent_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.SystemColors.Control
        Me._frmMDIParent_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._frmMDIParent_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmMDIParent_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 756)
        Me._frmMDIParent_Toolbars_Dock_Area_Bottom.Name = "_frmMDIParent_Toolbars_Dock_Area_Bottom"
        Me._frmMDIParent_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(968, 0)
        Me._frmMDIParent_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.UltraToolbarsManager1
        '
        'bcgWorker
        '
        '
        'lblDBName
        '
        Appearance1.TextHAlignAsString = "Left"
        Appearance1.TextVAlignAsString = "Middle"
        Me.lblDBName.Appearance = Appearance1
        Me.lblDBName.AutoSize = True
        Me.lblDBName.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic)
        Me.lblDBName.Location = New System.Drawing.Point(445, 3)
        Me.lblDBName.Name = "lblDBName"
        Me.lblDBName.Size = New System.Drawing.Size(94, 18)
        Me.lblDBName.TabIndex = 16
        Me.lblDBName.Text = "(database name)"
        '
        'frmMDIParent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(968, 756)
        Me.Controls.Add(Me.lblDBName)
        Me.Controls.Add(Me._frmMDIParent_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._frmMDIParent_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me._frmMDIParent_Toolbars_Dock_Area_Bottom)
        Me.Controls.Add(Me._frmMDIParent_Toolbars_Dock_Area_Top)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "frmMDIParent"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Substantial Damage Estimator"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.UltraToolbarsManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HomeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatabaseSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateDatabaseNameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ValidationToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LongitudeLatitudeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OffToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomFieldsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditCustomFieldToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnterpriseImToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AssignmentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewAssignmentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FromExistingPropertyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FromNewPropertyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchForAnAssignmentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SynchronizeAssignmentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewResidentialAssessmentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewNonResidentialAssessmentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecentAssessmentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SummaryReportForCurrentAssessmentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DetailedReportForCurrentAssessmentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InspectorFunctionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogInToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateInspectorInformationToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddNewInspectorToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SynchronizeInspectorsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents BatchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddPropertyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddressMatchingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OnToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OffToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LongitudeLatitudeImportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateSpreadsheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportSpreadsheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetServerDatabaseLocationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UltraToolbarsManager1 As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _frmMDIParent_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmMDIParent_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmMDIParent_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmMDIParent_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents bcgWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents lblDBName As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents DeleteAllSDEDataToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

End Class
