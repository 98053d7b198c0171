<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReport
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
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.cboReports = New System.Windows.Forms.ComboBox()
        Me.tcReport = New System.Windows.Forms.TabControl()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitle.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(900, 32)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Select Report:"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitle.UseMnemonic = False
        '
        'cboReports
        '
        Me.cboReports.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboReports.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReports.Items.AddRange(New Object() {"Community Report", "Structure & Percent Damaged Report", "Summary Report", "Community Report (All Structures Residential)", "Community Report (All Structures Non-Residential)", "Community Report (Substantially Damaged Residential)", "Community Report (Substantially Damaged Non-Residential)", "Community Report (No Physical Damage Residential)", "Community Report (No Physical Damage Non-Residential)", "Structure & Percent Damage (All Residential Structures)", "Structure & Percent Damage (All Non-Residential Structures)", "Structure & Percent Damage (Substantially Damaged Residential)", "Structure & Percent Damage (Substantially Damaged Non-Residential)", "Structure & Percent Damage (No Physical Damage Residential)", "Structure & Percent Damage (No Physical Damage Non-Residential)", "All Residences (Summary Report)", "All Non-Residential (Summary Report)"})
        Me.cboReports.Name = "cboReports"
        Me.cboReports.TabIndex = 1
        '
        'tcReport
        '
        Me.tcReport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcReport.Name = "tcReport"
        Me.tcReport.TabIndex = 2
        '
        'frmReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 600)
        Me.Controls.Add(Me.tcReport)
        Me.Controls.Add(Me.cboReports)
        Me.Controls.Add(Me.lblTitle)
        Me.Name = "frmReport"
        Me.Text = "Report"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents cboReports As System.Windows.Forms.ComboBox
    Friend WithEvents tcReport As System.Windows.Forms.TabControl
End Class
