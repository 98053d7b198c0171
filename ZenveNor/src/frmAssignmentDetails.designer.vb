<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAssignmentDetails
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAssignmentDetails))
        Me.GroupBox38 = New System.Windows.Forms.GroupBox()
        Me.btAssessmentToSDENon = New Infragistics.Win.Misc.UltraButton()
        Me.gbCF3 = New System.Windows.Forms.GroupBox()
        Me.tbCustomField3 = New System.Windows.Forms.TextBox()
        Me.lbCustomField3 = New System.Windows.Forms.Label()
        Me.gbCF2 = New System.Windows.Forms.GroupBox()
        Me.tbCustomField2 = New System.Windows.Forms.TextBox()
        Me.lbCustomField2 = New System.Windows.Forms.Label()
        Me.gbCF1 = New System.Windows.Forms.GroupBox()
        Me.tbCustomField1 = New System.Windows.Forms.TextBox()
        Me.lbCustomField1 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.tbHidden = New System.Windows.Forms.TextBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.tbReceivedDate = New System.Windows.Forms.TextBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.tbAssessmentCompleteDate = New System.Windows.Forms.TextBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.tbAssessmentStartDate = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.tbAcknowledgedDate = New System.Windows.Forms.TextBox()
        Me.gbAssigned = New System.Windows.Forms.GroupBox()
        Me.tbAssignedInspector = New System.Windows.Forms.TextBox()
        Me.tbAssignedDate = New System.Windows.Forms.TextBox()
        Me.gbCreated = New System.Windows.Forms.GroupBox()
        Me.tbDateCreated = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cbDateOfFirmPanelNon = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor()
        Me.cbRegFloodway = New System.Windows.Forms.ComboBox()
        Me.cbFirmZone = New System.Windows.Forms.ComboBox()
        Me.cbSuffix = New System.Windows.Forms.ComboBox()
        Me.tbBFE = New System.Windows.Forms.TextBox()
        Me.tbFirmPanelNumber = New System.Windows.Forms.TextBox()
        Me.tbCommunityID = New System.Windows.Forms.TextBox()
        Me.tbCommunityName = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.tbLatitude = New System.Windows.Forms.TextBox()
        Me.tbLongitude = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.tbYearOfConstruction = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cbState = New System.Windows.Forms.ComboBox()
        Me.cbCounty = New System.Windows.Forms.ComboBox()
        Me.cbStreetSuffix = New System.Windows.Forms.ComboBox()
        Me.tbLotNumber = New System.Windows.Forms.TextBox()
        Me.tbParcelNumber = New System.Windows.Forms.TextBox()
        Me.tbZipCode = New System.Windows.Forms.TextBox()
        Me.tbCity = New System.Windows.Forms.TextBox()
        Me.tbAddressLine2 = New System.Windows.Forms.TextBox()
        Me.tbAddressLine1 = New System.Windows.Forms.TextBox()
        Me.tbLastName = New System.Windows.Forms.TextBox()
        Me.tbFirstName = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btAssessmentToSDERes = New Infragistics.Win.Misc.UltraButton()
        Me.btSaveClose = New Infragistics.Win.Misc.UltraButton()
        Me.GroupBox38.SuspendLayout()
        Me.gbCF3.SuspendLayout()
        Me.gbCF2.SuspendLayout()
        Me.gbCF1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.gbAssigned.SuspendLayout()
        Me.gbCreated.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.cbDateOfFirmPanelNon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox38
        '
        Me.GroupBox38.Controls.Add(Me.gbCF3)
        Me.GroupBox38.Controls.Add(Me.gbCF2)
        Me.GroupBox38.Controls.Add(Me.gbCF1)
        Me.GroupBox38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox38.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox38.Location = New System.Drawing.Point(35, 567)
        Me.GroupBox38.Name = "GroupBox38"
        Me.GroupBox38.Size = New System.Drawing.Size(673, 134)
        Me.GroupBox38.TabIndex = 80
        Me.GroupBox38.TabStop = False
        Me.GroupBox38.Text = "Custom Fields (Maximum of three)"
        '
        'btAssessmentToSDENon
        '
        Me.btAssessmentToSDENon.Location = New System.Drawing.Point(413, 16)
        Me.btAssessmentToSDENon.Name = "btAssessmentToSDENon"
        Me.btAssessmentToSDENon.Size = New System.Drawing.Size(245, 23)
        Me.btAssessmentToSDENon.TabIndex = 6
        Me.btAssessmentToSDENon.Text = "Open As Non-Residential Assessment"
        '
        'gbCF3
        '
        Me.gbCF3.Controls.Add(Me.tbCustomField3)
        Me.gbCF3.Controls.Add(Me.lbCustomField3)
        Me.gbCF3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCF3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.gbCF3.Location = New System.Drawing.Point(391, 29)
        Me.gbCF3.Name = "gbCF3"
        Me.gbCF3.Size = New System.Drawing.Size(135, 86)
        Me.gbCF3.TabIndex = 5
        Me.gbCF3.TabStop = False
        Me.gbCF3.Visible = False
        '
        'tbCustomField3
        '
        Me.tbCustomField3.Location = New System.Drawing.Point(9, 29)
        Me.tbCustomField3.Name = "tbCustomField3"
        Me.tbCustomField3.Size = New System.Drawing.Size(116, 20)
        Me.tbCustomField3.TabIndex = 0
        '
        'lbCustomField3
        '
        Me.lbCustomField3.AutoSize = True
        Me.lbCustomField3.Location = New System.Drawing.Point(6, 62)
        Me.lbCustomField3.Name = "lbCustomField3"
        Me.lbCustomField3.Size = New System.Drawing.Size(0, 13)
        Me.lbCustomField3.TabIndex = 3
        '
        'gbCF2
        '
        Me.gbCF2.Controls.Add(Me.tbCustomField2)
        Me.gbCF2.Controls.Add(Me.lbCustomField2)
        Me.gbCF2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCF2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.gbCF2.Location = New System.Drawing.Point(252, 29)
        Me.gbCF2.Name = "gbCF2"
        Me.gbCF2.Size = New System.Drawing.Size(135, 86)
        Me.gbCF2.TabIndex = 4
        Me.gbCF2.TabStop = False
        Me.gbCF2.Visible = False
        '
        'tbCustomField2
        '
        Me.tbCustomField2.Location = New System.Drawing.Point(7, 29)
        Me.tbCustomField2.Name = "tbCustomField2"
        Me.tbCustomField2.Size = New System.Drawing.Size(116, 20)
        Me.tbCustomField2.TabIndex = 0
        '
        'lbCustomField2
        '
        Me.lbCustomField2.AutoSize = True
        Me.lbCustomField2.Location = New System.Drawing.Point(6, 62)
        Me.lbCustomField2.Name = "lbCustomField2"
        Me.lbCustomField2.Size = New System.Drawing.Size(0, 13)
        Me.lbCustomField2.TabIndex = 2
        '
        'gbCF1
        '
        Me.gbCF1.Controls.Add(Me.tbCustomField1)
        Me.gbCF1.Controls.Add(Me.lbCustomField1)
        Me.gbCF1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCF1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.gbCF1.Location = New System.Drawing.Point(114, 29)
        Me.gbCF1.Name = "gbCF1"
        Me.gbCF1.Size = New System.Drawing.Size(135, 86)
        Me.gbCF1.TabIndex = 3
        Me.gbCF1.TabStop = False
        Me.gbCF1.Visible = False
        '
        'tbCustomField1
        '
        Me.tbCustomField1.Location = New System.Drawing.Point(9, 29)
        Me.tbCustomField1.Name = "tbCustomField1"
        Me.tbCustomField1.Size = New System.Drawing.Size(116, 20)
        Me.tbCustomField1.TabIndex = 0
        '
        'lbCustomField1
        '
        Me.lbCustomField1.AutoSize = True
        Me.lbCustomField1.Location = New System.Drawing.Point(6, 62)
        Me.lbCustomField1.Name = "lbCustomField1"
        Me.lbCustomField1.Size = New System.Drawing.Size(0, 13)
        Me.lbCustomField1.TabIndex = 1
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.tbHidden)
        Me.GroupBox5.Controls.Add(Me.GroupBox9)
        Me.GroupBox5.Controls.Add(Me.GroupBox8)
        Me.GroupBox5.Controls.Add(Me.GroupBox7)
        Me.GroupBox5.Controls.Add(Me.GroupBox6)
        Me.GroupBox5.Controls.Add(Me.gbAssigned)
        Me.GroupBox5.Controls.Add(Me.gbCreated)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.Color.Black
        Me.GroupBox5.Location = New System.Drawing.Point(35, 25)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(673, 147)
        Me.GroupBox5.TabIndex = 79
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Assignment Status"
        '
        'tbHidden
        '
        Me.tbHidden.Location = New System.Drawing.Point(382, 94)
        Me.tbHidden.Name = "tbHidden"
        Me.tbHidden.Size = New System.Drawing.Size(0, 20)
        Me.tbHidden.TabIndex = 6
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.tbReceivedDate)
        Me.GroupBox9.ForeColor = System.Drawing.Color.Black
        Me.GroupBox9.Location = New System.Drawing.Point(502, 20)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(156, 71)
        Me.GroupBox9.TabIndex = 5
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Received Notice of Completion"
        '
        'tbReceivedDate
        '
        Me.tbReceivedDate.Location = New System.Drawing.Point(7, 36)
        Me.tbReceivedDate.Name = "tbReceivedDate"
        Me.tbReceivedDate.Size = New System.Drawing.Size(135, 20)
        Me.tbReceivedDate.TabIndex = 0
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.tbAssessmentCompleteDate)
        Me.GroupBox8.ForeColor = System.Drawing.Color.Black
        Me.GroupBox8.Location = New System.Drawing.Point(340, 20)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(156, 44)
        Me.GroupBox8.TabIndex = 4
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Assessment Complete"
        '
        'tbAssessmentCompleteDate
        '
        Me.tbAssessmentCompleteDate.Location = New System.Drawing.Point(7, 20)
        Me.tbAssessmentCompleteDate.Name = "tbAssessmentCompleteDate"
        Me.tbAssessmentCompleteDate.Size = New System.Drawing.Size(135, 20)
        Me.tbAssessmentCompleteDate.TabIndex = 0
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.tbAssessmentStartDate)
        Me.GroupBox7.ForeColor = System.Drawing.Color.Black
        Me.GroupBox7.Location = New System.Drawing.Point(170, 70)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(156, 44)
        Me.GroupBox7.TabIndex = 3
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Assessment Start"
        '
        'tbAssessmentStartDate
        '
        Me.tbAssessmentStartDate.Location = New System.Drawing.Point(7, 20)
        Me.tbAssessmentStartDate.Name = "tbAssessmentStartDate"
        Me.tbAssessmentStartDate.Size = New System.Drawing.Size(135, 20)
        Me.tbAssessmentStartDate.TabIndex = 0
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.tbAcknowledgedDate)
        Me.GroupBox6.ForeColor = System.Drawing.Color.Black
        Me.GroupBox6.Location = New System.Drawing.Point(170, 20)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(156, 44)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Acknowledged"
        '
        'tbAcknowledgedDate
        '
        Me.tbAcknowledgedDate.Location = New System.Drawing.Point(7, 20)
        Me.tbAcknowledgedDate.Name = "tbAcknowledgedDate"
        Me.tbAcknowledgedDate.Size = New System.Drawing.Size(135, 20)
        Me.tbAcknowledgedDate.TabIndex = 0
        '
        'gbAssigned
        '
        Me.gbAssigned.Controls.Add(Me.tbAssignedInspector)
        Me.gbAssigned.Controls.Add(Me.tbAssignedDate)
        Me.gbAssigned.ForeColor = System.Drawing.Color.Black
        Me.gbAssigned.Location = New System.Drawing.Point(7, 70)
        Me.gbAssigned.Name = "gbAssigned"
        Me.gbAssigned.Size = New System.Drawing.Size(156, 71)
        Me.gbAssigned.TabIndex = 1
        Me.gbAssigned.TabStop = False
        Me.gbAssigned.Text = "Assigned"
        '
        'tbAssignedInspector
        '
        Me.tbAssignedInspector.Location = New System.Drawing.Point(7, 45)
        Me.tbAssignedInspector.Name = "tbAssignedInspector"
        Me.tbAssignedInspector.Size = New System.Drawing.Size(135, 20)
        Me.tbAssignedInspector.TabIndex = 1
        '
        'tbAssignedDate
        '
        Me.tbAssignedDate.Location = New System.Drawing.Point(7, 20)
        Me.tbAssignedDate.Name = "tbAssignedDate"
        Me.tbAssignedDate.Size = New System.Drawing.Size(135, 20)
        Me.tbAssignedDate.TabIndex = 0
        '
        'gbCreated
        '
        Me.gbCreated.Controls.Add(Me.tbDateCreated)
        Me.gbCreated.ForeColor = System.Drawing.Color.Black
        Me.gbCreated.Location = New System.Drawing.Point(7, 20)
        Me.gbCreated.Name = "gbCreated"
        Me.gbCreated.Size = New System.Drawing.Size(156, 44)
        Me.gbCreated.TabIndex = 0
        Me.gbCreated.TabStop = False
        Me.gbCreated.Text = "Created"
        '
        'tbDateCreated
        '
        Me.tbDateCreated.Location = New System.Drawing.Point(7, 20)
        Me.tbDateCreated.Name = "tbDateCreated"
        Me.tbDateCreated.Size = New System.Drawing.Size(135, 20)
        Me.tbDateCreated.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btSaveClose)
        Me.GroupBox4.Controls.Add(Me.btAssessmentToSDERes)
        Me.GroupBox4.Controls.Add(Me.btAssessmentToSDENon)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.Black
        Me.GroupBox4.Location = New System.Drawing.Point(35, 707)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(673, 45)
        Me.GroupBox4.TabIndex = 78
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Actions"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cbDateOfFirmPanelNon)
        Me.GroupBox2.Controls.Add(Me.cbRegFloodway)
        Me.GroupBox2.Controls.Add(Me.cbFirmZone)
        Me.GroupBox2.Controls.Add(Me.cbSuffix)
        Me.GroupBox2.Controls.Add(Me.tbBFE)
        Me.GroupBox2.Controls.Add(Me.tbFirmPanelNumber)
        Me.GroupBox2.Controls.Add(Me.tbCommunityID)
        Me.GroupBox2.Controls.Add(Me.tbCommunityName)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Black
        Me.GroupBox2.Location = New System.Drawing.Point(35, 420)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(673, 141)
        Me.GroupBox2.TabIndex = 77
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "NFIP Information"
        '
        'cbDateOfFirmPanelNon
        '
        Me.cbDateOfFirmPanelNon.Location = New System.Drawing.Point(476, 79)
        Me.cbDateOfFirmPanelNon.MaskInput = "{LOC}mm/dd/yyyy"
        Me.cbDateOfFirmPanelNon.Name = "cbDateOfFirmPanelNon"
        Me.cbDateOfFirmPanelNon.Size = New System.Drawing.Size(190, 21)
        Me.cbDateOfFirmPanelNon.TabIndex = 6
        Me.cbDateOfFirmPanelNon.Value = Nothing
        '
        'cbRegFloodway
        '
        Me.cbRegFloodway.FormattingEnabled = True
        Me.cbRegFloodway.Location = New System.Drawing.Point(475, 108)
        Me.cbRegFloodway.Name = "cbRegFloodway"
        Me.cbRegFloodway.Size = New System.Drawing.Size(191, 21)
        Me.cbRegFloodway.TabIndex = 7
        '
        'cbFirmZone
        '
        Me.cbFirmZone.FormattingEnabled = True
        Me.cbFirmZone.Location = New System.Drawing.Point(475, 52)
        Me.cbFirmZone.Name = "cbFirmZone"
        Me.cbFirmZone.Size = New System.Drawing.Size(191, 21)
        Me.cbFirmZone.TabIndex = 5
        '
        'cbSuffix
        '
        Me.cbSuffix.FormattingEnabled = True
        Me.cbSuffix.Items.AddRange(New Object() {"Select One", "A", "B", "C", "D", "E", "F", "G"})
        Me.cbSuffix.Location = New System.Drawing.Point(475, 25)
        Me.cbSuffix.Name = "cbSuffix"
        Me.cbSuffix.Size = New System.Drawing.Size(191, 21)
        Me.cbSuffix.TabIndex = 4
        '
        'tbBFE
        '
        Me.tbBFE.Location = New System.Drawing.Point(129, 108)
        Me.tbBFE.Name = "tbBFE"
        Me.tbBFE.Size = New System.Drawing.Size(191, 20)
        Me.tbBFE.TabIndex = 3
        '
        'tbFirmPanelNumber
        '
        Me.tbFirmPanelNumber.Location = New System.Drawing.Point(129, 81)
        Me.tbFirmPanelNumber.Name = "tbFirmPanelNumber"
        Me.tbFirmPanelNumber.Size = New System.Drawing.Size(191, 20)
        Me.tbFirmPanelNumber.TabIndex = 2
        '
        'tbCommunityID
        '
        Me.tbCommunityID.Location = New System.Drawing.Point(129, 52)
        Me.tbCommunityID.Name = "tbCommunityID"
        Me.tbCommunityID.Size = New System.Drawing.Size(191, 20)
        Me.tbCommunityID.TabIndex = 1
        '
        'tbCommunityName
        '
        Me.tbCommunityName.Location = New System.Drawing.Point(129, 25)
        Me.tbCommunityName.Name = "tbCommunityName"
        Me.tbCommunityName.Size = New System.Drawing.Size(191, 20)
        Me.tbCommunityName.TabIndex = 0
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(348, 111)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(106, 13)
        Me.Label20.TabIndex = 8
        Me.Label20.Text = "Regulatory Floodway"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(348, 84)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(94, 13)
        Me.Label19.TabIndex = 7
        Me.Label19.Text = "Date of FIRM Panel"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(348, 55)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(54, 13)
        Me.Label18.TabIndex = 6
        Me.Label18.Text = "FIRM Zone"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(348, 28)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(33, 13)
        Me.Label17.TabIndex = 5
        Me.Label17.Text = "Suffix"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(7, 111)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(27, 13)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "BFE"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(7, 84)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(96, 13)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "FIRM Panel Number"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(7, 55)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 13)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Community ID"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(7, 28)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(89, 13)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Community Name"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.tbLatitude)
        Me.GroupBox1.Controls.Add(Me.tbLongitude)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.tbYearOfConstruction)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.cbState)
        Me.GroupBox1.Controls.Add(Me.cbCounty)
        Me.GroupBox1.Controls.Add(Me.cbStreetSuffix)
        Me.GroupBox1.Controls.Add(Me.tbLotNumber)
        Me.GroupBox1.Controls.Add(Me.tbParcelNumber)
        Me.GroupBox1.Controls.Add(Me.tbZipCode)
        Me.GroupBox1.Controls.Add(Me.tbCity)
        Me.GroupBox1.Controls.Add(Me.tbAddressLine2)
        Me.GroupBox1.Controls.Add(Me.tbAddressLine1)
        Me.GroupBox1.Controls.Add(Me.tbLastName)
        Me.GroupBox1.Controls.Add(Me.tbFirstName)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(35, 178)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(673, 234)
        Me.GroupBox1.TabIndex = 76
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Property Data"
        '
        'tbLatitude
        '
        Me.tbLatitude.Location = New System.Drawing.Point(475, 199)
        Me.tbLatitude.Name = "tbLatitude"
        Me.tbLatitude.Size = New System.Drawing.Size(191, 20)
        Me.tbLatitude.TabIndex = 13
        '
        'tbLongitude
        '
        Me.tbLongitude.Location = New System.Drawing.Point(477, 170)
        Me.tbLongitude.Name = "tbLongitude"
        Me.tbLongitude.Size = New System.Drawing.Size(191, 20)
        Me.tbLongitude.TabIndex = 12
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(348, 202)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(45, 13)
        Me.Label22.TabIndex = 23
        Me.Label22.Text = "Latitude"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(348, 173)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(54, 13)
        Me.Label21.TabIndex = 22
        Me.Label21.Text = "Longitude"
        '
        'tbYearOfConstruction
        '
        Me.tbYearOfConstruction.Location = New System.Drawing.Point(477, 141)
        Me.tbYearOfConstruction.Name = "tbYearOfConstruction"
        Me.tbYearOfConstruction.Size = New System.Drawing.Size(191, 20)
        Me.tbYearOfConstruction.TabIndex = 11
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(348, 144)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(103, 13)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "Year of Construction"
        '
        'cbState
        '
        Me.cbState.FormattingEnabled = True
        Me.cbState.Location = New System.Drawing.Point(475, 27)
        Me.cbState.Name = "cbState"
        Me.cbState.Size = New System.Drawing.Size(191, 21)
        Me.cbState.TabIndex = 7
        '
        'cbCounty
        '
        Me.cbCounty.FormattingEnabled = True
        Me.cbCounty.Location = New System.Drawing.Point(129, 199)
        Me.cbCounty.Name = "cbCounty"
        Me.cbCounty.Size = New System.Drawing.Size(191, 21)
        Me.cbCounty.TabIndex = 6
        '
        'cbStreetSuffix
        '
        Me.cbStreetSuffix.FormattingEnabled = True
        Me.cbStreetSuffix.Location = New System.Drawing.Point(129, 139)
        Me.cbStreetSuffix.Name = "cbStreetSuffix"
        Me.cbStreetSuffix.Size = New System.Drawing.Size(191, 21)
        Me.cbStreetSuffix.TabIndex = 4
        '
        'tbLotNumber
        '
        Me.tbLotNumber.Location = New System.Drawing.Point(475, 112)
        Me.tbLotNumber.Name = "tbLotNumber"
        Me.tbLotNumber.Size = New System.Drawing.Size(191, 20)
        Me.tbLotNumber.TabIndex = 10
        '
        'tbParcelNumber
        '
        Me.tbParcelNumber.Location = New System.Drawing.Point(475, 85)
        Me.tbParcelNumber.Name = "tbParcelNumber"
        Me.tbParcelNumber.Size = New System.Drawing.Size(191, 20)
        Me.tbParcelNumber.TabIndex = 9
        '
        'tbZipCode
        '
        Me.tbZipCode.Location = New System.Drawing.Point(475, 55)
        Me.tbZipCode.Name = "tbZipCode"
        Me.tbZipCode.Size = New System.Drawing.Size(191, 20)
        Me.tbZipCode.TabIndex = 8
        '
        'tbCity
        '
        Me.tbCity.Location = New System.Drawing.Point(129, 170)
        Me.tbCity.Name = "tbCity"
        Me.tbCity.Size = New System.Drawing.Size(191, 20)
        Me.tbCity.TabIndex = 5
        '
        'tbAddressLine2
        '
        Me.tbAddressLine2.Location = New System.Drawing.Point(129, 112)
        Me.tbAddressLine2.Name = "tbAddressLine2"
        Me.tbAddressLine2.Size = New System.Drawing.Size(191, 20)
        Me.tbAddressLine2.TabIndex = 3
        '
        'tbAddressLine1
        '
        Me.tbAddressLine1.Location = New System.Drawing.Point(129, 85)
        Me.tbAddressLine1.Name = "tbAddressLine1"
        Me.tbAddressLine1.Size = New System.Drawing.Size(191, 20)
        Me.tbAddressLine1.TabIndex = 2
        '
        'tbLastName
        '
        Me.tbLastName.Location = New System.Drawing.Point(129, 55)
        Me.tbLastName.Name = "tbLastName"
        Me.tbLastName.Size = New System.Drawing.Size(191, 20)
        Me.tbLastName.TabIndex = 1
        '
        'tbFirstName
        '
        Me.tbFirstName.Location = New System.Drawing.Point(129, 27)
        Me.tbFirstName.Name = "tbFirstName"
        Me.tbFirstName.Size = New System.Drawing.Size(191, 20)
        Me.tbFirstName.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(348, 115)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(62, 13)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Lot Number"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(348, 88)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(77, 13)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Parcel Number"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(348, 58)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 13)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Zip Code"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(348, 30)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(32, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "State"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(7, 202)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "County"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(7, 173)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(24, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "City"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 144)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Street Suffix"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 115)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Street Name"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Street Number"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Owner's Last Name"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Owner's First Name"
        '
        'btAssessmentToSDERes
        '
        Me.btAssessmentToSDERes.Location = New System.Drawing.Point(169, 16)
        Me.btAssessmentToSDERes.Name = "btAssessmentToSDERes"
        Me.btAssessmentToSDERes.Size = New System.Drawing.Size(222, 23)
        Me.btAssessmentToSDERes.TabIndex = 6
        Me.btAssessmentToSDERes.Text = "Open As Residential Assessment"
        '
        'btSaveClose
        '
        Me.btSaveClose.Location = New System.Drawing.Point(30, 16)
        Me.btSaveClose.Name = "btSaveClose"
        Me.btSaveClose.Size = New System.Drawing.Size(119, 23)
        Me.btSaveClose.TabIndex = 6
        Me.btSaveClose.Text = "Save and Close"
        '
        'frmAssignmentDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(742, 776)
        Me.Controls.Add(Me.GroupBox38)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAssignmentDetails"
        Me.Text = "Assignment Details"
        Me.GroupBox38.ResumeLayout(False)
        Me.gbCF3.ResumeLayout(False)
        Me.gbCF3.PerformLayout()
        Me.gbCF2.ResumeLayout(False)
        Me.gbCF2.PerformLayout()
        Me.gbCF1.ResumeLayout(False)
        Me.gbCF1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.gbAssigned.ResumeLayout(False)
        Me.gbAssigned.PerformLayout()
        Me.gbCreated.ResumeLayout(False)
        Me.gbCreated.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.cbDateOfFirmPanelNon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox38 As System.Windows.Forms.GroupBox
    Friend WithEvents gbCF3 As System.Windows.Forms.GroupBox
    Friend WithEvents tbCustomField3 As System.Windows.Forms.TextBox
    Friend WithEvents lbCustomField3 As System.Windows.Forms.Label
    Friend WithEvents gbCF2 As System.Windows.Forms.GroupBox
    Friend WithEvents tbCustomField2 As System.Windows.Forms.TextBox
    Friend WithEvents lbCustomField2 As System.Windows.Forms.Label
    Friend WithEvents gbCF1 As System.Windows.Forms.GroupBox
    Friend WithEvents tbCustomField1 As System.Windows.Forms.TextBox
    Friend WithEvents lbCustomField1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents tbReceivedDate As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents tbAssessmentCompleteDate As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents tbAssessmentStartDate As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents tbAcknowledgedDate As System.Windows.Forms.TextBox
    Friend WithEvents gbAssigned As System.Windows.Forms.GroupBox
    Friend WithEvents tbAssignedInspector As System.Windows.Forms.TextBox
    Friend WithEvents tbAssignedDate As System.Windows.Forms.TextBox
    Friend WithEvents gbCreated As System.Windows.Forms.GroupBox
    Friend WithEvents tbDateCreated As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cbDateOfFirmPanelNon As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents cbRegFloodway As System.Windows.Forms.ComboBox
    Friend WithEvents cbFirmZone As System.Windows.Forms.ComboBox
    Friend WithEvents cbSuffix As System.Windows.Forms.ComboBox
    Friend WithEvents tbBFE As System.Windows.Forms.TextBox
    Friend WithEvents tbFirmPanelNumber As System.Windows.Forms.TextBox
    Friend WithEvents tbCommunityID As System.Windows.Forms.TextBox
    Friend WithEvents tbCommunityName As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents tbLatitude As System.Windows.Forms.TextBox
    Friend WithEvents tbLongitude As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents tbYearOfConstruction As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cbState As System.Windows.Forms.ComboBox
    Friend WithEvents cbCounty As System.Windows.Forms.ComboBox
    Friend WithEvents cbStreetSuffix As System.Windows.Forms.ComboBox
    Friend WithEvents tbLotNumber As System.Windows.Forms.TextBox
    Friend WithEvents tbParcelNumber As System.Windows.Forms.TextBox
    Friend WithEvents tbZipCode As System.Windows.Forms.TextBox
    Friend WithEvents tbCity As System.Windows.Forms.TextBox
    Friend WithEvents tbAddressLine2 As System.Windows.Forms.TextBox
    Friend WithEvents tbAddressLine1 As System.Windows.Forms.TextBox
    Friend WithEvents tbLastName As System.Windows.Forms.TextBox
    Friend WithEvents tbFirstName As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbHidden As System.Windows.Forms.TextBox
    Friend WithEvents btAssessmentToSDENon As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btAssessmentToSDERes As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btSaveClose As Infragistics.Win.Misc.UltraButton
End Class
