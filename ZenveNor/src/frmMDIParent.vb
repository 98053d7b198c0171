''' <summary>
''' This is the MDI container for every child form. It holds the shared recent-assessment list, the
''' database type and the logged-in inspector that the child forms read.
''' </summary>
Public Class frmMDIParent

    ''' <summary>
    ''' Shared across all instances so that child forms can call addToLastFive without a reference
    ''' to this window.
    ''' </summary>
    Public Shared theLastFiveAssessments As New ArrayList()
    Public Shared toolStripHash As New Hashtable()
    Public intTotalProp As Integer
    Public intTotalAssess As Integer
    Public intialLoad As Boolean = True
    Public theDataBase As New BELMETEC.CALMEVIO.BELMETEC.DataBaseInfo
    Public theFieldInspector As New BELMETEC.CALMEVIO.BELMETEC.FieldInspector
    Public checkLatLong As Boolean = False
    Public AddressMatching As Boolean = True
    Public CarryOverHash As New Hashtable()
    Private confirmForm As frmConfirm
    Private mappingForm As frmMapServer
    Private theMessage As frmMessage
    ''' <summary>
    ''' Only the keys of deleteAssessment and deleteProperties are read. The IDs queued here are
    ''' deleted when this window closes.
    ''' </summary>
    Public deleteAssessment As Hashtable
    Public deleteProperties As Hashtable
    Private popup As New frmProcessing
    Private deleteAllRecords As Boolean = False
    Private deleteAllResults As Boolean = False
    Private dbName As String = ""
    Private helpEventForms As New ArrayList()

    ''' <summary>
    ''' theDataBase must be loaded before getDataBaseNameToDisplay and PopulateMenuStrip, because
    ''' PopulateMenuStrip hides menus by DataBaseType.
    ''' </summary>
    Private Sub MDIParent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Infragistics.Win.AppStyling.StyleManager.Load("MyRedAPPStyle.isl")
        deleteProperties = New Hashtable
        deleteAssessment = New Hashtable
        theDataBase = BELMETEC.CALMEVIO.BELMETEC.DataBaseInfo.getDataBaseType()

        getDataBaseNameToDisplay()

        Dim main As New frmMainMenu
        main.MdiParent = Me
        Me.Cursor = Cursors.WaitCursor
        main.Show()
        Me.Cursor = Cursors.Default
        ' When no database ID exists, the user is asked to set one up before the menus and the
        ' recent list are built.
        CheckForDataBase()
        PopulateMenuStrip()
        ' LoadCarryOverHash uses Add, so it may run only once per instance. A second call would
        ' hit duplicate keys and throw.
        LoadCarryOverHash()
        SetLastFive()
        loadStatusBar()

        ' These labels match the defaults checkLatLong = False and AddressMatching = True.
        LongitudeLatitudeToolStripMenuItem.Text = LongitudeLatitudeToolStripMenuItem.Text & " (Is Off)"
        AddressMatchingToolStripMenuItem.Text = "Address Matching (Is On)"

        AddressMatching = True

        Dim theAttachmentFilePath As String
        theAttachmentFilePath = My.Application.Info.DirectoryPath & "\SDEAttachments\"

        ' The attachment folder is created at startup so that later file operations find it.
        If System.IO.Directory.Exists(theAttachmentFilePath) = False Then
            System.IO.Directory.CreateDirectory(theAttachmentFilePath)
        End If

    End Sub
    ''' <summary>
    ''' An empty name or any failure hides the label, and no error is shown.
    ''' </summary>
    Public Sub getDataBaseNameToDisplay()
        Try
            dbName = BELMETEC.CALMEVIO.BELMETEC.Utilities.getDatabaseName()
            If dbName = "" Then
                Me.lblDBName.Visible = False
                Return
            Else
                Me.lblDBName.Visible = True
                Me.lblDBName.Text = "(Database Name: " & dbName & " )"
            End If
        Catch ex As Exception
            Me.lblDBName.Visible = False
        End Try
    End Sub
    ''' <summary>
    ''' The first call always reads both totals. Later calls query the database again only for a
    ''' count that differs from the cached value.
    ''' </summary>
    Public Sub getValueCounts(ByVal propCount As Integer, ByVal assessCount As Integer)
        If intialLoad = True Then
            intTotalProp = BELMETEC.CALMEVIO.BELMETEC.Utilities.getTotalPropertyCount
            intTotalAssess = BELMETEC.CALMEVIO.BELMETEC.Utilities.getTotalAssessmentCount
            intialLoad = False
        End If
        If intTotalProp <> propCount Then
            intTotalProp = BELMETEC.CALMEVIO.BELMETEC.Utilities.getTotalPropertyCount
        End If
        If intTotalAssess <> assessCount Then
            intTotalAssess = BELMETEC.CALMEVIO.BELMETEC.Utilities.getTotalAssessmentCount
        End If
    End Sub
    ''' <summary>
    ''' Refreshes the recent list, the status bar and the totals whenever the window regains focus,
    ''' is activated or its menu is opened (Mono raises no GotFocus here).
    ''' Failures are swallowed so that focus changes never raise errors.
    ''' </summary>
    Private Sub frmMDIParent_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus, Me.Activated, MenuStrip.MenuActivate
        Try
            SetLastFive()
            loadStatusBar()
            intTotalProp = BELMETEC.CALMEVIO.BELMETEC.Utilities.getTotalPropertyCount
            intTotalAssess = BELMETEC.CALMEVIO.BELMETEC.Utilities.getTotalAssessmentCount
        Catch ex As Exception

        End Try

    End Sub

    Private Sub frmMDIParent_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Queued deletions are applied on closing, before the totals are read again.
        DeletePropertyAndAssessments()

        intTotalProp = BELMETEC.CALMEVIO.BELMETEC.Utilities.getTotalPropertyCount
        intTotalAssess = BELMETEC.CALMEVIO.BELMETEC.Utilities.getTotalAssessmentCount

    End Sub
    Public Sub DeletePropertyAndAssessments()
        For Each de As DictionaryEntry In deleteProperties
            BELMETEC.CALMEVIO.BELMETEC.ThePropertyDB.deleteProperty(de.Key)
        Next
        For Each de As DictionaryEntry In deleteAssessment
            ' The SDE version row is removed before the assessment itself.
            BELMETEC.CALMEVIO.BELMETEC.Utilities.deleteAssessmentFromSDEVersionTable(de.Key)
            BELMETEC.CALMEVIO.BELMETEC.AssessmentDB.DeleteAssessment(de.Key)
        Next
    End Sub
    ''' <summary>
    ''' The strings "Server", "Client" and "Stand Alone" must match exactly. Any other value leaves
    ''' every menu visible.
    ''' </summary>
    Private Sub PopulateMenuStrip()
        Select Case theDataBase.DataBaseType

            Case "Server"
                Me.SynchronizeInspectorsToolStripMenuItem1.Visible = False
                Me.SynchronizeAssignmentsToolStripMenuItem.Visible = False
                Exit Select

            Case "Client"
                Me.AddNewInspectorToolStripMenuItem1.Visible = False
                Me.NewAssignmentToolStripMenuItem.Visible = False
                Exit Select

            Case "Stand Alone"
                Me.AssignmentsToolStripMenuItem.Visible = False
                Me.ResetServerDatabaseLocationToolStripMenuItem.Visible = False
                Exit Select


        End Select

    End Sub
    ''' <summary>
    ''' These are the starting values for the carry-over fields. USeCarryOver starts False, and the
    ''' rest start as empty strings.
    ''' </summary>
    Private Sub LoadCarryOverHash()
        CarryOverHash.Add("USeCarryOver", False)
        CarryOverHash.Add("Subdivision", "")
        CarryOverHash.Add("CommunityID", "")
        CarryOverHash.Add("CommunityName", "")
        CarryOverHash.Add("StreetName", "")
        CarryOverHash.Add("StreetSuffixID", "")
        CarryOverHash.Add("City", "")
        CarryOverHash.Add("StateID", "")
        CarryOverHash.Add("Zip", "")
        CarryOverHash.Add("CountyID", "")
        CarryOverHash.Add("InspectorName", "")
        CarryOverHash.Add("InspectorPhone", "")
        CarryOverHash.Add("DateOfInspection", "")

    End Sub
    ''' <summary>
    ''' A Shared method has no Me, so this goes through the VB default instance of frmMDIParent.
    ''' </summary>
    Public Shared Sub CloseConfirmDialog()
        For Each xForm As Form In frmMDIParent.MdiChildren
            If xForm.Name = "frmConfirm" Then
                xForm.Close()
            End If
        Next
    End Sub
    ''' <summary>
    ''' Matches the clicked item's text through late binding. Text with no matching case opens
    ''' nothing.
    ''' </summary>
    Public Sub StatusStrip_ItemClicked(ByVal sender As Object, _
    ByVal e As EventArgs)
        Select Case sender.text

            Case "Home"
                ' These calls pass the VB default instance of each form, so reopening brings back
                ' the same instance.
                LoadChildForm(frmMainMenu)

            Case "Import SDE Data"
                LoadChildForm(frmImport)

            Case "Export SDE Data"
                LoadChildForm(frmExportData)

            Case "Report"
                LoadChildForm(frmReport)

            Case "Enterprise Import"
                LoadChildForm(frmEnterpriseImport)

            Case "Search"
                LoadChildForm(frmSearchResults)
            Case "Synchronize Assignments"
                LoadChildForm(frmSynAssignments)

            Case "Enterprise Import"
                LoadChildForm(frmEnterpriseImport)

            Case "New Property"
                LoadChildForm(frmNewProperty)

            Case "Batch Assignments"
                LoadChildForm(frmBatchAssignments)

            Case "Import RSDE Properties"
                LoadChildForm(frmImportRSDE)

            Case "Assignment Search"
                LoadChildForm(frmSearchAssignments)

            Case "Full SDE Export"
                LoadChildForm(frmExcelExport)

            Case "Create Lat/Long Data"
                LoadChildForm(frmCreateLatLong)

            Case "Import Lat/Long Data"
                LoadChildForm(frmImportLatLong)

            Case Else

        End Select
    End Sub
    ''' <summary>
    ''' Activates the child whose Name is the sender's name.
    ''' </summary>
    Public Sub StatusStrip_DDClicked(ByVal sender As Object, _
    ByVal e As EventArgs)

        For Each xForm As Form In Me.MdiChildren
            If xForm.Name = sender.name Then
                xForm.Activate()
                xForm.Show()

            End If

        Next
    End Sub
    ''' <summary>
    ''' Rebuilds the bottom strip: the drop-down holds the quick-launch tasks StatusStrip_ItemClicked
    ''' opens, then one button per open child window, named as the child, for StatusStrip_DDClicked.
    ''' </summary>
    Public Sub loadStatusBar()
        If ToolStripDropDownButton1.DropDownItems.Count = 0 Then
            For Each theTask As String In New String() {"Home", "Import SDE Data", "Export SDE Data", "Report", "Enterprise Import", "Search", "Synchronize Assignments", "New Property", "Batch Assignments", "Import RSDE Properties", "Assignment Search", "Full SDE Export", "Create Lat/Long Data", "Import Lat/Long Data"}
                ToolStripDropDownButton1.DropDownItems.Add(theTask, Nothing, AddressOf StatusStrip_ItemClicked)
            Next
        End If
        ToolStrip1.Items.Clear()
        ToolStrip1.Items.Add(ToolStripDropDownButton1)
        For Each xForm As Form In Me.MdiChildren
            If Not xForm.IsDisposed AndAlso Not xForm.Disposing AndAlso xForm.Name <> "" Then
                ToolStrip1.Items.Add(New ToolStripButton(xForm.Text, Nothing, AddressOf StatusStrip_DDClicked, xForm.Name))
            End If
        Next
    End Sub
    ''' <summary>
    ''' Forms are compared by type. If one of the same type is already open, it is activated and f
    ''' is never shown.
    ''' </summary>
    Private Sub LoadChildForm(ByVal f As Form)
        For Each xForm As Form In Me.MdiChildren
            If f.GetType Is xForm.GetType Then
                xForm.Activate()
                Exit Sub
            End If
        Next
        f.MdiParent = Me
        f.Show()

    End Sub
    ''' <summary>
    ''' Every activation refreshes the status bar and connects the ShowHelp event of assessment and
    ''' main menu children not yet connected to openHelpPDF.
    ''' </summary>
    Private Sub frmMDIParent_MdiChildActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MdiChildActivate

        loadStatusBar()
        AddHelpEvent()

    End Sub
    Private Sub NewResidentialAssessmentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewResidentialAssessmentToolStripMenuItem.Click
        Dim frm As New frmNewResidential
        ' The validation setting is copied into the form when it is created, so toggling it later
        ' does not change forms that are already open.
        frm.CheckLatLong = checkLatLong

        frm.DataBaseID = theDataBase.DataBaseID
        frm.MdiParent = Me
        Me.Cursor = Cursors.WaitCursor
        frm.Show()
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub NewNonResidentialAssessmentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewNonResidentialAssessmentToolStripMenuItem.Click
        Dim frm As New frmNewCommercial

        frm.CheckLatLong = checkLatLong
        frm.DataBaseID = theDataBase.DataBaseID
        frm.MdiParent = Me
        Me.Cursor = Cursors.WaitCursor
        frm.Show()
        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Finds the entry by StreetAddress after removing "1. ". If two entries share an address, the
    ''' first one in the list opens.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Dim theAssessment As New BELMETEC.CALMEVIO.BELMETEC.LastFiveAssessments
        For Each theA As BELMETEC.CALMEVIO.BELMETEC.LastFiveAssessments In theLastFiveAssessments
            If theA.StreetAddress = ToolStripMenuItem2.Text.Replace("1. ", "") Then
                theAssessment = theA
                Exit For
            End If
        Next
        ' With no match, theAssessment is still the freshly constructed instance. A form opens
        ' only for an AssessmentID longer than 5 characters.
        If theAssessment.AssessmentID.Length > 5 Then
            ' Only "Residential" and "NonResidential" open a form. Any other StructureType makes
            ' the click do nothing.
            If theAssessment.StructureType = "Residential" Then
                Dim frm As New frmNewResidential
                frm.AssessmentID = theAssessment.AssessmentID
                frm.PropertyID = theAssessment.PropertyID
                frm.MdiParent = Me
                Me.Cursor = Cursors.WaitCursor
                frm.Show()
                Me.Cursor = Cursors.Default
            ElseIf theAssessment.StructureType = "NonResidential" Then
                Dim frmC As New frmNewCommercial
                frmC.AssessmentID = theAssessment.AssessmentID
                frmC.PropertyID = theAssessment.PropertyID
                frmC.MdiParent = Me
                Me.Cursor = Cursors.WaitCursor
                frmC.Show()
                Me.Cursor = Cursors.Default
            End If
        End If
    End Sub
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Dim theAssessment As New BELMETEC.CALMEVIO.BELMETEC.LastFiveAssessments
        For Each theA As BELMETEC.CALMEVIO.BELMETEC.LastFiveAssessments In theLastFiveAssessments
            If theA.StreetAddress = ToolStripMenuItem3.Text.Replace("2. ", "") Then
                theAssessment = theA
                Exit For
            End If
        Next
        If theAssessment.AssessmentID.Length > 5 Then
            If theAssessment.StructureType = "Residential" Then
                Dim frm As New frmNewResidential
                frm.AssessmentID = theAssessment.AssessmentID
                frm.PropertyID = theAssessment.PropertyID
                frm.MdiParent = Me
                Me.Cursor = Cursors.WaitCursor
                frm.Show()
                Me.Cursor = Cursors.Default
            ElseIf theAssessment.StructureType = "NonResidential" Then
                Dim frmC As New frmNewCommercial
                frmC.AssessmentID = theAssessment.AssessmentID
                frmC.PropertyID = theAssessment.PropertyID
                frmC.MdiParent = Me
                Me.Cursor = Cursors.WaitCursor
                frmC.Show()
                Me.Cursor = Cursors.Default
            End If
        End If
    End Sub
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        Dim theAssessment As New BELMETEC.CALMEVIO.BELMETEC.LastFiveAssessments
        For Each theA As BELMETEC.CALMEVIO.BELMETEC.LastFiveAssessments In theLastFiveAssessments
            If theA.StreetAddress = ToolStripMenuItem4.Text.Replace("3. ", "") Then
                theAssessment = theA
                Exit For
            End If
        Next
        If theAssessment.AssessmentID.Length > 5 Then
            If theAssessment.StructureType = "Residential" Then
                Dim frm As New frmNewResidential
                frm.AssessmentID = theAssessment.AssessmentID
                frm.PropertyID = theAssessment.PropertyID
                frm.MdiParent = Me
                Me.Cursor = Cursors.WaitCursor
                frm.Show()
                Me.Cursor = Cursors.Default
            ElseIf theAssessment.StructureType = "NonResidential" Then
                Dim frmC As New frmNewCommercial
                frmC.AssessmentID = theAssessment.AssessmentID
                frmC.PropertyID = theAssessment.PropertyID
                frmC.MdiParent = Me
                Me.Cursor = Cursors.WaitCursor
                frmC.Show()
                Me.Cursor = Cursors.Default
            End If
        End If
    End Sub
    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        Dim theAssessment As New BELMETEC.CALMEVIO.BELMETEC.LastFiveAssessments
        For Each theA As BELMETEC.CALMEVIO.BELMETEC.LastFiveAssessments In theLastFiveAssessments
            If theA.StreetAddress = ToolStripMenuItem5.Text.Replace("4. ", "") Then
                theAssessment = theA
                Exit For
            End If
        Next
        If theAssessment.AssessmentID.Length > 5 Then
            If theAssessment.StructureType = "Residential" Then
                Dim frm As New frmNewResidential
                frm.AssessmentID = theAssessment.AssessmentID
                frm.PropertyID = theAssessment.PropertyID
                frm.MdiParent = Me
                Me.Cursor = Cursors.WaitCursor
                frm.Show()
                Me.Cursor = Cursors.Default
            ElseIf theAssessment.StructureType = "NonResidential" Then
                Dim frmC As New frmNewCommercial
                frmC.AssessmentID = theAssessment.AssessmentID
                frmC.PropertyID = theAssessment.PropertyID
                frmC.MdiParent = Me
                Me.Cursor = Cursors.WaitCursor
                frmC.Show()
                Me.Cursor = Cursors.Default
            End If
        End If
    End Sub
    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        Dim theAssessment As New BELMETEC.CALMEVIO.BELMETEC.LastFiveAssessments
        For Each theA As BELMETEC.CALMEVIO.BELMETEC.LastFiveAssessments In theLastFiveAssessments
            If theA.StreetAddress = ToolStripMenuItem6.Text.Replace("5. ", "") Then
                theAssessment = theA
                Exit For
            End If
        Next
        If theAssessment.AssessmentID.Length > 5 Then
            If theAssessment.StructureType = "Residential" Then
                Dim frm As New frmNewResidential
                frm.AssessmentID = theAssessment.AssessmentID
                frm.PropertyID = theAssessment.PropertyID
                frm.MdiParent = Me
                Me.Cursor = Cursors.WaitCursor
                frm.Show()
                Me.Cursor = Cursors.Default
            ElseIf theAssessment.StructureType = "NonResidential" Then
                Dim frmC As New frmNewCommercial
                frmC.AssessmentID = theAssessment.AssessmentID
                frmC.PropertyID = theAssessment.PropertyID
                frmC.MdiParent = Me
                Me.Cursor = Cursors.WaitCursor
                frmC.Show()
                Me.Cursor = Cursors.Default
            End If
        End If


    End Sub

    ''' <summary>
    ''' Keeps a most-recent-first list of at most five entries, where each entry's ZOrder equals its
    ''' index. An AssessmentID already in the list leaves the order unchanged. Example: [A,B,C] plus
    ''' D gives [D,A,B,C] with ZOrder 0 to 3.
    ''' </summary>
    Public Shared Sub addToLastFive(ByVal theAssessment As BELMETEC.CALMEVIO.BELMETEC.LastFiveAssessments)

        If theLastFiveAssessments.Count > 0 Then

            For i As Integer = 0 To theLastFiveAssessments.Count - 1
                If theLastFiveAssessments(i).AssessmentID = theAssessment.AssessmentID Then
                    Exit Sub
                End If
            Next


        End If

        ' Each case shifts entries down one slot, starting from the end, before slot 0 is
        ' overwritten. Reversing the order would copy slot 0 into every slot.
        Select Case theLastFiveAssessments.Count
            Case 0
                theLastFiveAssessments.Add(theAssessment)
                Exit Select

            Case 1
                ' The last entry is appended as a new LastFiveAssessments built from the old one.
                ' The slots in front of it are then reassigned from their neighbours.
                theLastFiveAssessments.Add(New BELMETEC.CALMEVIO.BELMETEC.LastFiveAssessments(theLastFiveAssessments(0)))
                theLastFiveAssessments(1).ZOrder = 1
                theLastFiveAssessments(0) = theAssessment

                Exit Select

            Case 2
                theLastFiveAssessments.Add(New BELMETEC.CALMEVIO.BELMETEC.LastFiveAssessments(theLastFiveAssessments(1)))
                theLastFiveAssessments(2).ZOrder = 2
                theLastFiveAssessments(1) = theLastFiveAssessments(0)
                theLastFiveAssessments(1).ZOrder = 1
                theLastFiveAssessments(0) = theAssessment

                Exit Select

            Case 3
                theLastFiveAssessments.Add(New BELMETEC.CALMEVIO.BELMETEC.LastFiveAssessments(theLastFiveAssessments(2)))
                theLastFiveAssessments(3).ZOrder = 3
                theLastFiveAssessments(2) = theLastFiveAssessments(1)
                theLastFiveAssessments(2).ZOrder = 2
                theLastFiveAssessments(1) = theLastFiveAssessments(0)
                theLastFiveAssessments(1).ZOrder = 1
                theLastFiveAssessments(0) = theAssessment

                Exit Select

            Case 4
                theLastFiveAssessments.Add(New BELMETEC.CALMEVIO.BELMETEC.LastFiveAssessments(theLastFiveAssessments(3)))
                theLastFiveAssessments(4).ZOrder = 4
                theLastFiveAssessments(3) = theLastFiveAssessments(2)
                theLastFiveAssessments(3).ZOrder = 3
                theLastFiveAssessments(2) = theLastFiveAssessments(1)
                theLastFiveAssessments(2).ZOrder = 2
                theLastFiveAssessments(1) = theLastFiveAssessments(0)
                theLastFiveAssessments(1).ZOrder = 1
                theLastFiveAssessments(0) = theAssessment

                Exit Select

            ' The list is full, so the entry in slot 4 is overwritten and drops out. The count
            ' stays at 5.
            Case 5

                theLastFiveAssessments(4) = theLastFiveAssessments(3)
                theLastFiveAssessments(4).ZOrder = 4

                theLastFiveAssessments(3) = theLastFiveAssessments(2)
                theLastFiveAssessments(3).ZOrder = 3
                theLastFiveAssessments(2) = theLastFiveAssessments(1)
                theLastFiveAssessments(2).ZOrder = 2
                theLastFiveAssessments(1) = theLastFiveAssessments(0)
                theLastFiveAssessments(1).ZOrder = 1
                theLastFiveAssessments(0) = theAssessment

                Exit Select

        End Select

        ' The reordered list is written back so that SetLastFive, which reloads from the database,
        ' shows the same order; the running window's menu is rebuilt from it at once.
        BELMETEC.CALMEVIO.BELMETEC.LastFiveAssessments.UpdateTheLastFiveAssessments(theLastFiveAssessments)
        frmMDIParent.SetLastFive()


    End Sub
    ''' <summary>
    ''' Rebuilds the five recent-assessment items from the database. ZOrder 0 to 4 maps to
    ''' ToolStripMenuItem2 to ToolStripMenuItem6, labelled "1. " to "5. ".
    ''' </summary>
    Public Sub SetLastFive()
        Dim theLastFive As BELMETEC.CALMEVIO.BELMETEC.LastFiveAssessmentsCollection
        Dim theLastFiveAssessment As BELMETEC.CALMEVIO.BELMETEC.LastFiveAssessments
        Try
            ' All five items are blanked and hidden first, so slots without an entry do not keep
            ' an old address.
            ToolStripMenuItem2.Text = ""
            ToolStripMenuItem2.Visible = False
            ToolStripMenuItem3.Text = ""
            ToolStripMenuItem3.Visible = False
            ToolStripMenuItem4.Text = ""
            ToolStripMenuItem4.Visible = False
            ToolStripMenuItem5.Text = ""
            ToolStripMenuItem5.Visible = False
            ToolStripMenuItem6.Text = ""
            ToolStripMenuItem6.Visible = False

            theLastFive = New BELMETEC.CALMEVIO.BELMETEC.LastFiveAssessmentsCollection
            theLastFive = BELMETEC.CALMEVIO.BELMETEC.LastFiveAssessments.getAssessments()
            ' The shared list must hold the entries before reorderZorder writes it back.
            MakeArrayList(theLastFive)
            theLastFive = reorderZorder(theLastFive)

            For Each theLastFiveAssessment In theLastFive
                Select Case theLastFiveAssessment.ZOrder
                    Case 0
                        ' The "n. " prefixes must match the Replace calls in the
                        ' ToolStripMenuItem2 to ToolStripMenuItem6 click handlers, because those
                        ' strip the prefix to find the entry by StreetAddress.
                        ToolStripMenuItem2.Text = "1. " & theLastFiveAssessment.StreetAddress
                        ToolStripMenuItem2.Visible = True
                        Exit Select
                    Case 1
                        ToolStripMenuItem3.Text = "2. " & theLastFiveAssessment.StreetAddress
                        ToolStripMenuItem3.Visible = True
                        Exit Select
                    Case 2
                        ToolStripMenuItem4.Text = "3. " & theLastFiveAssessment.StreetAddress
                        ToolStripMenuItem4.Visible = True
                        Exit Select
                    Case 3
                        ToolStripMenuItem5.Text = "4. " & theLastFiveAssessment.StreetAddress
                        ToolStripMenuItem5.Visible = True
                        Exit Select
                    Case 4
                        ToolStripMenuItem6.Text = "5. " & theLastFiveAssessment.StreetAddress
                        ToolStripMenuItem6.Visible = True
                        Exit Select
                End Select
            Next
            ' Hides an item whose trimmed label is shorter than 5 characters. For example, "1. A"
            ' has length 4 and is hidden, while "1. AB" is shown.
            If Me.ToolStripMenuItem2.Text.Trim.Length < 5 Then
                Me.ToolStripMenuItem2.Visible = False
            End If
            If Me.ToolStripMenuItem3.Text.Trim.Length < 5 Then
                Me.ToolStripMenuItem3.Visible = False
            End If
            If Me.ToolStripMenuItem4.Text.Trim.Length < 5 Then
                Me.ToolStripMenuItem4.Visible = False
            End If
            If Me.ToolStripMenuItem5.Text.Trim.Length < 5 Then
                Me.ToolStripMenuItem5.Visible = False
            End If
            If Me.ToolStripMenuItem6.Text.Trim.Length < 5 Then
                Me.ToolStripMenuItem6.Visible = False
            End If
        Catch ex As Exception
            Dim additionalInfo As New System.Collections.Specialized.NameValueCollection
            additionalInfo.Add("Form Name", Me.Name)
            additionalInfo.Add("Date / Time", Now())
            additionalInfo.Add("Stack Trace", ex.StackTrace)
            additionalInfo.Add("The Source", ex.Source)
            ErrorWriter.Publish(ex, additionalInfo)

        End Try

    End Sub
    ''' <summary>
    ''' Renumbers ZOrder as 0, 1, 2 and so on in the order the collection returns its entries. This
    ''' closes gaps so every entry lands on one of the five menu slots.
    ''' </summary>
    Private Function reorderZorder(ByVal theLastFive As BELMETEC.CALMEVIO.BELMETEC.LastFiveAssessmentsCollection) As BELMETEC.CALMEVIO.BELMETEC.LastFiveAssessmentsCollection
        Dim theArrayList As New ArrayList
        Dim intZorder As Integer = 0
        For Each theAssessment As BELMETEC.CALMEVIO.BELMETEC.LastFiveAssessments In theLastFive
            theAssessment.ZOrder = intZorder
            intZorder += 1
        Next
        BELMETEC.CALMEVIO.BELMETEC.LastFiveAssessments.UpdateTheLastFiveAssessments(theLastFiveAssessments)
        Return theLastFive
    End Function
    ''' <summary>
    ''' Replaces the shared list with the database contents, so addToLastFive compares against what
    ''' the menu shows.
    ''' </summary>
    Private Sub MakeArrayList(ByVal theAssessments As BELMETEC.CALMEVIO.BELMETEC.LastFiveAssessmentsCollection)
        'reset
        theLastFiveAssessments.Clear()

        'add assessment
        For Each theAssessment As BELMETEC.CALMEVIO.BELMETEC.LastFiveAssessments In theAssessments
            theLastFiveAssessments.Add(theAssessment)
        Next

    End Sub
    ''' <summary>
    ''' Dispatches by the type name in ToString. Other child forms (or none) ignore Save.
    ''' </summary>
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        If Me.ActiveMdiChild Is Nothing Then Exit Sub
        Dim theFormType As String = Me.ActiveMdiChild.ToString

        If theFormType.Contains("frmNewCommercial") Then
            Dim theCForm As frmNewCommercial = Me.ActiveMdiChild
            theCForm.SaveFunction()
        ElseIf theFormType.Contains("frmNewResidential") Then
            Dim theRForm As frmNewResidential = Me.ActiveMdiChild
            theRForm.SaveFunction()
        End If

    End Sub
    ''' <summary>
    ''' If a main menu child already exists, it is maximized and every other child is minimized.
    ''' Otherwise a new one is opened.
    ''' </summary>
    Private Sub HomeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HomeToolStripMenuItem.Click
        Dim blnMain As Boolean = False

        For Each frm As Form In Me.MdiChildren
            If frm.Name = "frmMainMenu" Then
                blnMain = True
            End If
        Next

        If blnMain = False Then
            Dim main As New frmMainMenu
            main.MdiParent = Me
            Me.Cursor = Cursors.WaitCursor
            main.WindowState = FormWindowState.Maximized
            main.Show()
        Else
            For Each frm As Form In Me.MdiChildren
                If frm.Name <> "frmMainMenu" Then
                    frm.WindowState = FormWindowState.Minimized
                End If
                If frm.Name = "frmMainMenu" Then
                    frm.WindowState = FormWindowState.Maximized
                End If
            Next
        End If
        Me.Cursor = Cursors.Default

    End Sub
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub OnToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnToolStripMenuItem.Click
        checkLatLong = True
        LongitudeLatitudeToolStripMenuItem.Text = "Longitude / Latitude Validation (Is On)"
    End Sub
    Private Sub OffToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OffToolStripMenuItem.Click
        checkLatLong = False
        LongitudeLatitudeToolStripMenuItem.Text = "Longitude / Latitude Validation (Is Off)"
    End Sub
    ''' <summary>
    ''' Any open import form is closed first, so each menu click starts a fresh frmImport.
    ''' </summary>
    Private Sub ImportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportToolStripMenuItem.Click
        For Each fr As Form In Me.MdiChildren
            If fr.Name = "frmImport" Then
                fr.Close()
            End If
        Next
        Me.Cursor = Cursors.WaitCursor
        Dim frm As New frmImport
        frm.MdiParent = Me
        frm.Show()
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub ExportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToolStripMenuItem.Click
        For Each fr As Form In Me.MdiChildren
            If fr.Name = "frmExport" Then
                fr.Close()
            End If
        Next

        Dim frm As New frmExportData
        frm.MdiParent = Me
        Me.Cursor = Cursors.WaitCursor
        frm.Show()
        Me.Cursor = Cursors.Default

    End Sub
    Private Sub SummaryReportForCurrentAssessmentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SummaryReportForCurrentAssessmentToolStripMenuItem.Click
        ' Existing reports are closed before ActiveMdiChild is read. If a report was the active
        ' child, the assessment behind it is checked instead.
        For Each fr As Form In Me.MdiChildren
            If fr.Name = "frmReport" Then
                fr.Close()
            End If
        Next

        Dim theFormType As String = ""
        If Me.ActiveMdiChild IsNot Nothing Then theFormType = Me.ActiveMdiChild.ToString

        If theFormType.Contains("frmNewResidential") Then
            Me.Cursor = Cursors.WaitCursor
            Dim rForm As frmNewResidential = Me.ActiveMdiChild
            Dim frm As New frmReport
            frm.MdiParent = Me
            frm.ReportTitle = "All Residences (Summary Report)"
            frm.AssessmentID = rForm.AssessmentID
            frm.Show()
        ElseIf theFormType.Contains("frmNewCommercial") Then
            Me.Cursor = Cursors.WaitCursor
            Dim cForm As frmNewCommercial = Me.ActiveMdiChild
            Dim frm As New frmReport
            frm.MdiParent = Me
            frm.ReportTitle = "All Non-Residential (Summary Report)"
            frm.AssessmentID = cForm.AssessmentID
            frm.Show()
        Else
            Dim theH As Integer
            Dim theW As Integer
            Dim theLoc As Point
            ' This centres a 300-pixel box: X + Width/2 − 150. Width/2 is a Double, and the sum is
            ' rounded to Integer with banker's rounding. For example, X 0 and Width 969 give
            ' 334.5, which becomes 334.
            Dim ScreenPosition As Drawing.Point = PointToScreen(Drawing.Point.Empty)
            theW = (ScreenPosition.X) + (Me.Width / 2) - (150)
            theH = (ScreenPosition.Y) + (Me.Height / 2) - (150)
            theLoc = New Point(theW, theH)
            theMessage = New frmMessage
            theMessage.BannerText = "Substantial Damage Estimator"
            theMessage.theMessage = "No assessments are open at this time"
            theMessage.StartPosition = FormStartPosition.Manual
            theMessage.Location = theLoc
            theMessage.ShowDialog()
            theMessage.Dispose()
        End If
        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Unlike the summary report, this handler does not close existing reports, so a detailed
    ''' report opens alongside them.
    ''' </summary>
    Private Sub DetailedReportForCurrentAssessmentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DetailedReportForCurrentAssessmentToolStripMenuItem.Click
        Dim theFormType As String = ""
        If Me.ActiveMdiChild IsNot Nothing Then theFormType = Me.ActiveMdiChild.ToString

        If theFormType.Contains("frmNewResidential") Then
            Me.Cursor = Cursors.WaitCursor
            Dim rForm As frmNewResidential = Me.ActiveMdiChild
            Dim frm As New frmReport
            frm.MdiParent = Me
            frm.ReportTitle = "All Residences (Detailed Report)"
            frm.AssessmentID = rForm.AssessmentID
            frm.Show()
        ElseIf theFormType.Contains("frmNewCommercial") Then
            Me.Cursor = Cursors.WaitCursor
            Dim cForm As frmNewCommercial = Me.ActiveMdiChild
            Dim frm As New frmReport
            frm.MdiParent = Me
            frm.ReportTitle = "All Non-Residential (Detailed Report)"
            frm.AssessmentID = cForm.AssessmentID
            frm.Show()
        Else
            Dim theH As Integer
            Dim theW As Integer
            Dim theLoc As Point
            Dim ScreenPosition As Drawing.Point = PointToScreen(Drawing.Point.Empty)
            theW = (ScreenPosition.X) + (Me.Width / 2) - (150)
            theH = (ScreenPosition.Y) + (Me.Height / 2) - (150)
            theLoc = New Point(theW, theH)
            theMessage = New frmMessage
            theMessage.BannerText = "Substantial Damage Estimator"
            theMessage.theMessage = "This function is not available for this form."
            theMessage.StartPosition = FormStartPosition.Manual
            theMessage.Location = theLoc
            theMessage.ShowDialog()
            theMessage.Close()
            theMessage.Dispose()
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub OnToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnToolStripMenuItem1.Click
        AddressMatching = True
        AddressMatchingToolStripMenuItem.Text = "Address Matching (Is On)"
    End Sub
    Private Sub OffToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OffToolStripMenuItem1.Click
        Dim theLoc As Point
        Dim theH As Integer
        Dim theW As Integer
        Dim ScreenPosition As Drawing.Point = PointToScreen(Drawing.Point.Empty)
        theW = (ScreenPosition.X) + (Me.Width / 2) - (150)
        theH = (ScreenPosition.Y) + (Me.Height / 2) - (150)
        theLoc = New Point(theW, theH)
        confirmForm = New frmConfirm
        confirmForm.BannerText = "Address Matching"
        confirmForm.theMessage = "Address Match is a function that helps prevent duplicate Properties from being entered into the database. This is a complex function and requires a noticable amount of time to complete, but it is still advised that this function be enabled."
        confirmForm.theQuestion = "Do you still wish to disable this function?"
        confirmForm.bt1Text = "No"
        confirmForm.bt2Text = "Yes"
        confirmForm.StartPosition = FormStartPosition.Manual
        confirmForm.Location = theLoc
        confirmForm.ShowDialog()
        Try
            ' In every confirmation here, theResult is read as the choice of the first button.
            ' Here that button is "No", so True keeps matching on.
            AddressMatching = confirmForm.theResult
            If AddressMatching = True Then
                AddressMatchingToolStripMenuItem.Text = "Address Matching (Is On)"
            Else
                AddressMatchingToolStripMenuItem.Text = "Address Matching (Is Off)"
            End If
        Catch ex As Exception
            Dim additionalInfo As New System.Collections.Specialized.NameValueCollection
            additionalInfo.Add("Form Name", Me.Name)
            additionalInfo.Add("Date / Time", Now())
            additionalInfo.Add("Stack Trace", ex.StackTrace)
            additionalInfo.Add("The Source", ex.Source)
            ErrorWriter.Publish(ex, additionalInfo)
            ' If reading the result fails, matching stays on.
            AddressMatching = True
        End Try
        confirmForm.Dispose()
    End Sub
    Private Sub CreateSpreadsheetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateSpreadsheetToolStripMenuItem.Click
        For Each f As Form In Me.MdiChildren
            If f.Name = "frmCreateLatLong" Then
                f.Close()
            End If
        Next
        Dim F1 As frmCreateLatLong = New frmCreateLatLong
        F1.MdiParent = Me
        Me.Cursor = Cursors.WaitCursor
        F1.Show()
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub ImportSpreadsheetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportSpreadsheetToolStripMenuItem.Click
        For Each f As Form In Me.MdiChildren
            If f.Name = "frmImportLatLong" Then
                f.Close()
            End If
        Next
        Dim F1 As frmImportLatLong = New frmImportLatLong
        F1.MdiParent = Me
        Me.Cursor = Cursors.WaitCursor
        F1.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The dialog is modal and disposed as soon as it returns. Its DialogResult does not change
    ''' anything here.
    ''' </summary>
    Private Sub EditCustomFieldToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditCustomFieldToolStripMenuItem.Click
        For Each f As Form In Me.MdiChildren
            If f.Name = "frmCustomField" Then
                f.Close()
            End If
        Next
        Dim frm As New frmCustomFields
        If (frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
        End If
        frm.Dispose()
    End Sub
    ''' <summary>
    ''' The label is read again after the dialog, because the dialog may rename the database.
    ''' </summary>
    Private Sub UpdateDatabaseNameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateDatabaseNameToolStripMenuItem.Click
        For Each f As Form In Me.MdiChildren
            If f.Name = "frmSetDataBase" Then
                f.Close()
            End If
        Next
        Dim frm As New frmSetDataBase
        frm.Mode = "Update"
        If (frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
        End If
        frm.Dispose()
        getDataBaseNameToDisplay()
        lblDBName.Invalidate()
        Me.Refresh()

    End Sub
    ''' <summary>
    ''' The database ID is passed in before Show, so the import form has it when it loads.
    ''' </summary>
    Private Sub EnterpriseImToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnterpriseImToolStripMenuItem.Click
        For Each frm As Form In Me.MdiChildren
            If frm.Name = "frmEnterpriseImport" Then
                frm.Close()
            End If
        Next
        Dim frmC As New frmEnterpriseImport
        frmC.DataBaseID = theDataBase.DataBaseID
        frmC.MdiParent = Me
        Me.Cursor = Cursors.WaitCursor
        frmC.Show()
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AddPropertyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddPropertyToolStripMenuItem.Click
        For Each frm As Form In Me.MdiChildren
            If frm.Name = "frmNewProperty" Then
                frm.Close()
            End If
        Next
        Dim frmNew As New frmNewProperty
        frmNew.MdiParent = Me
        Me.Cursor = Cursors.WaitCursor
        frmNew.Show()
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub ResetServerDatabaseLocationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetServerDatabaseLocationToolStripMenuItem.Click
        Dim theServerState As Integer = FindServerDataBaseState()
        ' Codes 0 to 3 only come from the "Server" type, so this branch maps with frmMapServer.
        ' Codes 4 to 7 use the client mapping form frmMapMyServer.
        If theServerState < 4 Then
            Dim theLoc As Point
            Dim theH As Integer
            Dim theW As Integer
            Dim ScreenPosition As Drawing.Point = PointToScreen(Drawing.Point.Empty)
            theW = (ScreenPosition.X) + (Me.Width / 2) - (150)
            theH = (ScreenPosition.Y) + (Me.Height / 2) - (150)
            theLoc = New Point(theW, theH)
            confirmForm = New frmConfirm
            confirmForm.BannerText = "Set Server Database Location"
            confirmForm.theMessage = "You must set the location where the database will be saved. This location should be in a directory that others can map to."
            confirmForm.theQuestion = "Do you wish to set the location now?"
            confirmForm.bt1Text = "Yes"
            confirmForm.bt2Text = "No"
            confirmForm.StartPosition = FormStartPosition.Manual
            confirmForm.Location = theLoc
            confirmForm.ShowDialog()
            Dim blnResult As Boolean = confirmForm.theResult
            confirmForm.Close()
            confirmForm.Dispose()

            If blnResult Then
                mappingForm = New frmMapServer
                mappingForm.ShowDialog()
                mappingForm.Dispose()
                ' The path chosen in the mapping dialog is stored for theDataBase after the dialog
                ' closes.
                BELMETEC.CALMEVIO.BELMETEC.DataBaseInfoDB.setSeverPath(theDataBase)

            End If

        Else
            Dim theLoc As Point
            Dim theH As Integer
            Dim theW As Integer
            Dim ScreenPosition As Drawing.Point = PointToScreen(Drawing.Point.Empty)
            theW = (ScreenPosition.X) + (Me.Width / 2) - (150)
            theH = (ScreenPosition.Y) + (Me.Height / 2) - (150)
            theLoc = New Point(theW, theH)
            confirmForm = New frmConfirm
            confirmForm.BannerText = "Set Server Database Location"
            confirmForm.theMessage = "To make use of the Assignment functions, you must map to the location where the Server database is saved."
            confirmForm.theQuestion = "Do you wish to set the location now?"
            confirmForm.bt1Text = "Yes"
            confirmForm.bt2Text = "No"
            confirmForm.StartPosition = FormStartPosition.Manual
            confirmForm.Location = theLoc
            confirmForm.ShowDialog()
            Dim blnResult As Boolean = confirmForm.theResult
            confirmForm.Close()
            confirmForm.Dispose()

            If blnResult Then
                Dim mappingForm1 = New frmMapMyServer
                mappingForm1.ShowDialog()
                mappingForm1.Dispose()
                BELMETEC.CALMEVIO.BELMETEC.DataBaseInfoDB.setSeverPath(theDataBase)
                theMessage = New frmMessage
                theMessage.BannerText = "Map to Server Database"
                theMessage.theMessage = "The location of the Server database has been saved."
                theMessage.StartPosition = FormStartPosition.Manual
                theMessage.Location = theLoc
                theMessage.ShowDialog()
                theMessage.Dispose()
            End If
        End If

    End Sub
    ''' <summary>
    ''' The database check runs first, then at least one active inspector is required. Without one,
    ''' only non-"Server" databases are offered frmInitialSyn to pull inspectors.
    ''' </summary>
    Private Sub FromExistingPropertyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FromExistingPropertyToolStripMenuItem.Click
        Dim theInspectors As New BELMETEC.CALMEVIO.BELMETEC.FieldInspectorCollection
        If DatabaseConfirmation() = False Then
            Exit Sub
        End If
        theInspectors = BELMETEC.CALMEVIO.BELMETEC.FieldInspector.getAllActiveInspectors
        If theInspectors.Count > 0 Then

            Dim frm As New frmNewAssignment
            ' NewProperty False means the assignment form starts from an existing property. The
            ' "From New Property" path sets True and PropertyID "New".
            frm.NewProperty = False
            Me.Cursor = Cursors.WaitCursor
            frm.MdiParent = Me
            frm.Show()
            Me.Cursor = Cursors.Default
        Else

            Dim theLoc As Point
            Dim theH As Integer
            Dim theW As Integer
            Dim ScreenPosition As Drawing.Point = PointToScreen(Drawing.Point.Empty)
            theW = (ScreenPosition.X) + (Me.Width / 2) - (150)
            theH = (ScreenPosition.Y) + (Me.Height / 2) - (150)
            theLoc = New Point(theW, theH)
            theMessage = New frmMessage
            theMessage.BannerText = "Inspector Login"
            If theDataBase.DataBaseType <> "Server" Then
                theMessage.theMessage = "There are no Inspectors in this database, please perform a synchronization with your Server DataBase."
            Else
                theMessage.theMessage = "There are no Inspectors in this database."
            End If

            theMessage.StartPosition = FormStartPosition.Manual
            theMessage.Location = theLoc
            theMessage.ShowDialog()
            theMessage.Dispose()

            If theDataBase.DataBaseType <> "Server" Then
                Dim frmS As New frmInitialSyn
                If (frmS.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
                End If
                frmS.Dispose()

            End If

        End If
    End Sub
    Private Sub FromNewPropertyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FromNewPropertyToolStripMenuItem.Click
        If DatabaseConfirmation() = False Then
            Exit Sub
        End If
        Dim theInspectors As New BELMETEC.CALMEVIO.BELMETEC.FieldInspectorCollection
        theInspectors = BELMETEC.CALMEVIO.BELMETEC.FieldInspector.getAllActiveInspectors

        If theInspectors.Count > 0 Then
            Dim frm As New frmNewAssignment
            frm.MdiParent = Me
            frm.NewProperty = True
            frm.PropertyID = "New"
            Me.Cursor = Cursors.WaitCursor
            frm.Show()
            Me.Cursor = Cursors.Default
        Else


            Dim theLoc As Point
            Dim theH As Integer
            Dim theW As Integer
            Dim ScreenPosition As Drawing.Point = PointToScreen(Drawing.Point.Empty)
            theW = (ScreenPosition.X) + (Me.Width / 2) - (150)
            theH = (ScreenPosition.Y) + (Me.Height / 2) - (150)
            theLoc = New Point(theW, theH)
            theMessage = New frmMessage
            theMessage.BannerText = "Inspector Login"
            If theDataBase.DataBaseType <> "Server" Then
                theMessage.theMessage = "There are no Inspectors in this database, please perform a synchronization with your Server DataBase."
            Else
                theMessage.theMessage = "There are no Inspectors in this database."
            End If

            theMessage.StartPosition = FormStartPosition.Manual
            theMessage.Location = theLoc
            theMessage.ShowDialog()
            theMessage.Dispose()

            If theDataBase.DataBaseType <> "Server" Then
                Dim frmS As New frmInitialSyn
                If (frmS.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
                End If
                frmS.Dispose()
            End If


        End If
    End Sub
    Private Sub BatchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BatchToolStripMenuItem.Click
        If DatabaseConfirmation() = False Then
            Exit Sub
        End If
        Dim theInspectors As New BELMETEC.CALMEVIO.BELMETEC.FieldInspectorCollection
        theInspectors = BELMETEC.CALMEVIO.BELMETEC.FieldInspector.getAllActiveInspectors

        If theInspectors.Count > 0 Then
            For Each fr As Form In Me.MdiChildren
                If fr.Name = "frmBatchAssignments" Then
                    fr.Close()
                End If
            Next
            Dim frm As New frmBatchAssignments
            frm.MdiParent = Me
            Me.Cursor = Cursors.WaitCursor
            frm.Show()
            Me.Cursor = Cursors.Default
        Else


            Dim theLoc As Point
            Dim theH As Integer
            Dim theW As Integer
            Dim ScreenPosition As Drawing.Point = PointToScreen(Drawing.Point.Empty)
            theW = (ScreenPosition.X) + (Me.Width / 2) - (150)
            theH = (ScreenPosition.Y) + (Me.Height / 2) - (150)
            theLoc = New Point(theW, theH)
            theMessage = New frmMessage
            theMessage.BannerText = "Inspector Login"
            If theDataBase.DataBaseType <> "Server" Then
                theMessage.theMessage = "There are no Inspectors in this database, please perform a synchronization with your Server DataBase."
            Else
                theMessage.theMessage = "There are no Inspectors in this database."
            End If

            theMessage.StartPosition = FormStartPosition.Manual
            theMessage.Location = theLoc
            theMessage.ShowDialog()
            theMessage.Dispose()

            If theDataBase.DataBaseType <> "Server" Then
                Dim frmS As New frmInitialSyn
                If (frmS.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
                End If
                frmS.Dispose()
            End If


        End If
    End Sub
    Private Sub SearchForAnAssignmentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchForAnAssignmentsToolStripMenuItem.Click
        If DatabaseConfirmation() = False Then
            Exit Sub
        End If
        Dim frm As New frmSearchAssignments
        frm.MdiParent = Me
        Me.Cursor = Cursors.WaitCursor
        frm.Show()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' A Nothing FieldInspectorID means no inspector has logged in, so synchronizing is refused.
    ''' </summary>
    Private Sub SynchronizeAssignmentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SynchronizeAssignmentsToolStripMenuItem.Click
        If DatabaseConfirmation() = False Then
            Exit Sub
        End If
        If theFieldInspector.FieldInspectorID Is Nothing Then
            theMessage = New frmMessage
            Dim theLoc As Point
            Dim theH As Integer
            Dim theW As Integer
            Dim ScreenPosition As Drawing.Point = PointToScreen(Drawing.Point.Empty)
            theW = (ScreenPosition.X) + (Me.Width / 2) - (150)
            theH = (ScreenPosition.Y) + (Me.Height / 2) - (150)
            theLoc = New Point(theW, theH)
            theMessage.BannerText = "Synchronize Assignments"


            theMessage.theMessage = "You must Login first."
            theMessage.StartPosition = FormStartPosition.Manual
            theMessage.Location = theLoc
            theMessage.ShowDialog()

            theMessage.Dispose()
            Try

            Catch ex As Exception
            End Try

        Else
            Dim frm As New frmSynAssignments()

            frm.MdiParent = Me
            Me.Cursor = Cursors.WaitCursor
            frm.Show()
            Me.Cursor = Cursors.Default

        End If
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Login checks local inspectors with getAllInspectorsLocal rather than the active-only list
    ''' used by the assignment commands.
    ''' </summary>
    Private Sub LogInToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogInToolStripMenuItem1.Click
        If DatabaseConfirmation() = False Then
            Exit Sub
        End If
        Dim theLoc As Point
        Dim theH As Integer
        Dim theW As Integer
        Dim ScreenPosition As Drawing.Point = PointToScreen(Drawing.Point.Empty)
        theW = (ScreenPosition.X) + (Me.Width / 2) - (150)
        theH = (ScreenPosition.Y) + (Me.Height / 2) - (150)
        theLoc = New Point(theW, theH)
        Dim theInspectors As New BELMETEC.CALMEVIO.BELMETEC.FieldInspectorCollection
        theInspectors = BELMETEC.CALMEVIO.BELMETEC.FieldInspector.getAllInspectorsLocal
        If theInspectors.Count > 0 And Not (theInspectors.Count = 1 AndAlso theInspectors.item(0).FieldInspectorName = "Unassigned") Then
            Dim frm As New frmLogin
            If (frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
            End If
            frm.Dispose()
        Else
            theMessage = New frmMessage
            theMessage.BannerText = "Inspector Login"
            If theDataBase.DataBaseType <> "Server" Then
                theMessage.theMessage = "There are no Inspectors in this database, please perform a synchronization with your Server DataBase."
            Else
                theMessage.theMessage = "There are no Inspectors in this database."
            End If

            theMessage.StartPosition = FormStartPosition.Manual
            theMessage.Location = theLoc
            theMessage.ShowDialog()
            theMessage.Dispose()

            If theDataBase.DataBaseType <> "Server" Then
                Dim frmS As New frmInitialSyn
                If (frmS.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
                End If
                frmS.Dispose()
            End If

        End If


    End Sub
    ''' <summary>
    ''' A "Server" database can update any active inspector. Other types first require a login and
    ''' at least one local inspector.
    ''' </summary>
    Private Sub UpdateInspectorInformationToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateInspectorInformationToolStripMenuItem1.Click
        Dim theLoc As Point
        Dim theH As Integer
        Dim theW As Integer
        Dim ScreenPosition As Drawing.Point = PointToScreen(Drawing.Point.Empty)
        theW = (ScreenPosition.X) + (Me.Width / 2) - (150)
        theH = (ScreenPosition.Y) + (Me.Height / 2) - (150)
        theLoc = New Point(theW, theH)
        If DatabaseConfirmation() = False Then
            Exit Sub
        End If

        If theDataBase.DataBaseType = "Server" Then
            Dim theInspectors As New BELMETEC.CALMEVIO.BELMETEC.FieldInspectorCollection
            theInspectors = BELMETEC.CALMEVIO.BELMETEC.FieldInspector.getAllActiveInspectors
            If theInspectors.Count < 1 Then
                theMessage = New frmMessage
                theMessage.BannerText = "Update Inspector"
                theMessage.theMessage = "There are no Inspectors in this database, please use the 'Add Inspector' function to add Inspectors."
                theMessage.StartPosition = FormStartPosition.Manual
                theMessage.Location = theLoc
                theMessage.ShowDialog()
                theMessage.Dispose()
            Else
                Dim frm As New frmUpdateInspector
                If (frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
                End If
                frm.Dispose()

            End If

        Else

            If theFieldInspector.FieldInspectorID Is Nothing Then
                theMessage = New frmMessage
                theMessage.BannerText = "Update Inspector"
                theMessage.theMessage = "Please LogIn First."
                theMessage.StartPosition = FormStartPosition.Manual
                theMessage.Location = theLoc
                theMessage.ShowDialog()
                theMessage.Dispose()
            Else
                Dim theInspectors As New BELMETEC.CALMEVIO.BELMETEC.FieldInspectorCollection
                theInspectors = BELMETEC.CALMEVIO.BELMETEC.FieldInspector.getAllInspectorsLocal
                If theInspectors.Count < 1 Then
                    theMessage = New frmMessage
                    theMessage.BannerText = "Update Inspector"
                    theMessage.theMessage = "There are no Inspectors in this database, please synchronize with your Server Database."
                    theMessage.StartPosition = FormStartPosition.Manual
                    theMessage.Location = theLoc
                    theMessage.ShowDialog()
                    theMessage.Dispose()
                Else
                    Dim frm As New frmUpdateInspector
                    If (frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
                    End If
                    frm.Dispose()
                End If

            End If
        End If


    End Sub
    Private Sub AddNewInspectorToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddNewInspectorToolStripMenuItem1.Click
        If DatabaseConfirmation() = False Then
            Exit Sub
        End If
        Dim frm As New frmAddInspector
        If (frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
        End If
        frm.Dispose()
    End Sub
    Private Sub SynchronizeInspectorsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SynchronizeInspectorsToolStripMenuItem1.Click
        If DatabaseConfirmation() = False Then
            Exit Sub
        End If
        Dim frm As New frmSynInspectors
        If (frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
        End If
        frm.Dispose()
    End Sub


    Private Sub ContentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContentsToolStripMenuItem.Click
        openHelpPDF("UM", 1)
    End Sub
    ''' <summary>
    ''' The parameters (theDoc, thePage) must stay compatible with the ShowHelp events wired in
    ''' AddHelpEvent.
    ''' </summary>
    Private Function openHelpPDF(ByVal theDoc As String, ByVal thePage As Integer) As Boolean
        Dim theHelp As frmHelp
        ' −1 means no help window was found. A window whose X and Y are both negative is therefore
        ' not restored to its old position.
        Dim helpLocFX As Integer = -1
        Dim helpLocFY As Integer = -1
        'must close all other help docs
        Dim blnOpen As Boolean = False
        ' Only one help window is kept. The position of any open one is remembered so the
        ' replacement opens in the same place.
        For Each fp As Form In My.Application.OpenForms

            If fp.Name = "frmHelp" Then
                theHelp = fp

                Dim thePosition As Drawing.Point = theHelp.PointToScreen(Drawing.Point.Empty)
                helpLocFX = thePosition.X
                helpLocFY = thePosition.Y
                blnOpen = True
            End If

        Next


        If blnOpen Then
            theHelp.Close()
            theHelp.Dispose()
        End If
        theHelp = New frmHelp
        If theDoc = "UM" Then
            ' The page is passed as a fragment on the file path. For example, page 1 gives
            ' "...workbook.pdf#Page=1".
            theHelp.sourcePath = My.Application.Info.DirectoryPath & "\Documentation\sde_usersmanual_and_workbook.pdf" & "#Page=" & thePage
            theHelp.Show()
            If helpLocFX > -1 Or helpLocFY > -1 Then
                Dim theLoc As New Point(helpLocFX, helpLocFY)
                theHelp.Location = theLoc
            End If
        Else
            theHelp.sourcePath = My.Application.Info.DirectoryPath & "\Documentation\sde_usersmanual_and_workbook.pdf" & "#Page=" & thePage
            theHelp.Show()
            If helpLocFX > -1 Or helpLocFY > -1 Then
                Dim theLoc As New Point(helpLocFX, helpLocFY)
                theHelp.Location = theLoc
            End If
        End If
        ' The result is always True, whichever document is requested.
        Return True

    End Function
    Private Sub AddHelpEvent()
        Dim stillOpen As New ArrayList()
        For Each frm As Form In Me.MdiChildren
            stillOpen.Add(frm)
            If helpEventForms.Contains(frm) Then Continue For
            If frm.Name.Contains("frmNewResidential") Then
                Dim frmRes As frmNewResidential = frm
                AddHandler frmRes.ShowHelp, AddressOf openHelpPDF
            ElseIf frm.Name.Contains("frmNewCommercial") Then
                Dim frmCom As frmNewCommercial = frm
                AddHandler frmCom.ShowHelp, AddressOf openHelpPDF
            ElseIf frm.Name.Contains("frmMainMenu") Then
                Dim frmCom As frmMainMenu = frm
                AddHandler frmCom.ShowHelp, AddressOf openHelpPDF
            End If


        Next
        helpEventForms = stillOpen
    End Sub
    ''' <summary>
    ''' A Nothing DataBaseID means no database has been set, so the setup dialog opens in "New"
    ''' mode. The label is refreshed after it closes.
    ''' </summary>
    Private Sub CheckForDataBase()
        If theDataBase.DataBaseID Is Nothing Then
            Dim frm As New frmSetDataBase
            frm.Mode = "New"
            If (frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
            End If
            frm.Dispose()
            ' Exit Application leaves no database: the window closes once its Load is done (under Mono
            ' a Close inside Load is ignored or breaks the window's Show).
            If theDataBase.DataBaseID Is Nothing Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            getDataBaseNameToDisplay()
        End If

    End Sub
    ''' <summary>
    ''' Returns True only for states 0 and 4. Every other state returns False, with a message unless
    ''' showMessage is False. States 1/5, 2/6 and 3/7 show the same text for server and client.
    ''' </summary>
    Private Function DatabaseConfirmation(Optional ByVal showMessage As Boolean = True) As Boolean
        Dim blnResult As Boolean = False
        Dim theLoc As Point
        Dim theH As Integer
        Dim theW As Integer
        If theDataBase.ServerConnectionString Is Nothing Then
            theDataBase.ServerConnectionString = ""
        End If
        Dim theServerState As Integer = FindServerDataBaseState()
        Select Case theServerState
            Case 0
                'everything is fine
                blnResult = True
                Return blnResult
            Case 1
                'server is on server database,  location can be found,  but connectivity test failed
                If showMessage Then
                    theMessage = New frmMessage
                    Dim ScreenPosition As Drawing.Point = PointToScreen(Drawing.Point.Empty)
                    theW = (ScreenPosition.X) + (Me.Width / 2) - (150)
                    theH = (ScreenPosition.Y) + (Me.Height / 2) - (150)
                    theLoc = New Point(theW, theH)
                    theMessage.BannerText = "Server Database"
                    theMessage.theMessage = "There is a connectivity issue with the Server Database."
                    theMessage.StartPosition = FormStartPosition.Manual
                    theMessage.Location = theLoc
                    theMessage.ShowDialog()
                    theMessage.Dispose()
                End If

            Case 2
                'server is on server database,  location can be found,  but db is missing
                If showMessage Then
                    theMessage = New frmMessage
                    Dim ScreenPosition As Drawing.Point = PointToScreen(Drawing.Point.Empty)
                    theW = (ScreenPosition.X) + (Me.Width / 2) - (150)
                    theH = (ScreenPosition.Y) + (Me.Height / 2) - (150)
                    theLoc = New Point(theW, theH)
                    theMessage.BannerText = "Server Database"
                    theMessage.theMessage = "The Server database can't be found here : " & theDataBase.ServerConnectionString
                    theMessage.StartPosition = FormStartPosition.Manual
                    theMessage.Location = theLoc
                    theMessage.ShowDialog()
                    theMessage.Dispose()
                End If
            Case 3
                'server is on server database,  but needs to be set
                If showMessage Then
                    theMessage = New frmMessage
                    Dim ScreenPosition As Drawing.Point = PointToScreen(Drawing.Point.Empty)
                    theW = (ScreenPosition.X) + (Me.Width / 2) - (150)
                    theH = (ScreenPosition.Y) + (Me.Height / 2) - (150)
                    theLoc = New Point(theW, theH)
                    theMessage.BannerText = "Server Database"
                    theMessage.theMessage = "Please use the 'Set/Reset Server Database Location' function to set the Server database."
                    theMessage.StartPosition = FormStartPosition.Manual
                    theMessage.Location = theLoc
                    theMessage.ShowDialog()
                    theMessage.Dispose()
                End If
            Case 4
                'client is on server database,  location can be found,   connectivity test passed,  database exists
                blnResult = True
                Return blnResult
            Case 5
                'client is on server database,  location can be found,  but connectivity test failed
                If showMessage Then
                    theMessage = New frmMessage
                    Dim ScreenPosition As Drawing.Point = PointToScreen(Drawing.Point.Empty)
                    theW = (ScreenPosition.X) + (Me.Width / 2) - (150)
                    theH = (ScreenPosition.Y) + (Me.Height / 2) - (150)
                    theLoc = New Point(theW, theH)
                    theMessage.BannerText = "Server Database"
                    theMessage.theMessage = "There is a connectivity issue with the Server Database."
                    theMessage.StartPosition = FormStartPosition.Manual
                    theMessage.Location = theLoc
                    theMessage.ShowDialog()
                    theMessage.Dispose()
                End If

            Case 6
                'client is on server database,  location can be found,  but db is missing
                If showMessage Then
                    theMessage = New frmMessage
                    Dim ScreenPosition As Drawing.Point = PointToScreen(Drawing.Point.Empty)
                    theW = (ScreenPosition.X) + (Me.Width / 2) - (150)
                    theH = (ScreenPosition.Y) + (Me.Height / 2) - (150)
                    theLoc = New Point(theW, theH)
                    theMessage.BannerText = "Server Database"
                    theMessage.theMessage = "The Server database can't be found here : " & theDataBase.ServerConnectionString
                    theMessage.StartPosition = FormStartPosition.Manual
                    theMessage.Location = theLoc
                    theMessage.ShowDialog()
                    theMessage.Dispose()
                End If

            Case 7
                'client is on server database,  but needs to be set
                If showMessage Then
                    theMessage = New frmMessage
                    Dim ScreenPosition As Drawing.Point = PointToScreen(Drawing.Point.Empty)
                    theW = (ScreenPosition.X) + (Me.Width / 2) - (150)
                    theH = (ScreenPosition.Y) + (Me.Height / 2) - (150)
                    theLoc = New Point(theW, theH)
                    theMessage.BannerText = "Server Database"
                    theMessage.theMessage = "Please use the 'Set/Reset Server Database Location' function to set the Server database."
                    theMessage.StartPosition = FormStartPosition.Manual
                    theMessage.Location = theLoc
                    theMessage.ShowDialog()
                    theMessage.Dispose()
                End If

        End Select
        Return blnResult
    End Function
    ''' <summary>
    ''' Returns a code from 0 to 7. It is 0 for the "Server" type and 4 for every other type,
    ''' including "Stand Alone", plus an offset: +0 when the file exists and verifiyServerDB passes,
    ''' +1 when the file exists but the check fails, +2 when the file is missing, and +3 when no
    ''' path is stored. For example, a client whose path points to a missing file gets 4 + 2 = 6.
    ''' </summary>
    Private Function FindServerDataBaseState() As Integer
        Dim intResult As Integer
        ' A Nothing string becomes "" so that the Length test below cannot throw.
        If theDataBase.ServerConnectionString Is Nothing Then
            theDataBase.ServerConnectionString = ""
        End If
        If theDataBase.DataBaseType = "Server" Then
            'server
            '0  already on server and plugged in correctly
            '1. already on server and plugged in incorrectly
            '2. already on server but can't find database
            '3. on server but not going to server, to need to set
            If theDataBase.ServerConnectionString.Length > 0 Then
                ' ServerConnectionString is treated as a file path here, so only a path that
                ' File.Exists can see passes on to the connectivity check.
                If System.IO.File.Exists(theDataBase.ServerConnectionString) Then
                    'file has been found
                    If BELMETEC.CALMEVIO.BELMETEC.DataBaseInfoDB.verifiyServerDB Then
                        intResult = 0
                    Else
                        intResult = 1
                    End If
                Else
                    intResult = 2
                End If
            Else
                intResult = 3
            End If

        Else
            'client
            '5. lives on server, database found but can't connect
            '4. lives on server and it is at the same location or mapped location as expected
            '6. lives on server but database can't be found at the expected location
            '7. not going to a server, needs to be set
            If theDataBase.ServerConnectionString.Length > 0 Then
                If System.IO.File.Exists(theDataBase.ServerConnectionString) Then
                    If BELMETEC.CALMEVIO.BELMETEC.DataBaseInfoDB.verifiyServerDB Then
                        intResult = 4
                    Else
                        intResult = 5
                    End If
                Else
                    intResult = 6
                End If
            Else
                intResult = 7
            End If
        End If
        Return intResult
    End Function
    ''' <summary>
    ''' This runs on the worker thread, so it must not touch any control. It only sets
    ''' deleteAllResults, and RunWorkerCompleted reads that flag back on the UI thread to build the
    ''' message.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bcgWorker.DoWork
        ' The flag is set from the confirmation in DeleteAllSDEDataToolStripMenuItem1_Click and
        ' cleared in RunWorkerCompleted, so a run started without a "Yes" does nothing.
        If deleteAllRecords Then
            ' theTotal must equal the number of Case branches below (0 to 35). A larger value runs
            ' empty passes, and a smaller one leaves the highest-numbered tables untouched.
            Dim theTotal As Integer = 36
            Dim allDeleted As Boolean = True
            For i As Integer = 0 To theTotal - 1
                Select Case i
                    Case 0
                        deleteAllResults = BELMETEC.CALMEVIO.BELMETEC.Utilities.deleteAllRecordsFromAllTables("delete from tblAdditionalAdjustments;")
                        Exit Select
                    Case 1
                        deleteAllResults = BELMETEC.CALMEVIO.BELMETEC.Utilities.deleteAllRecordsFromAllTables("delete from tblAdjustments;")
                        Exit Select
                    Case 2
                        deleteAllResults = BELMETEC.CALMEVIO.BELMETEC.Utilities.deleteAllRecordsFromAllTables("delete from tblAssessment_CustomField;")
                        Exit Select
                    Case 3
                        deleteAllResults = BELMETEC.CALMEVIO.BELMETEC.Utilities.deleteAllRecordsFromAllTables("delete from tblAssessment_Damage;")
                        Exit Select
                    Case 4
                        deleteAllResults = BELMETEC.CALMEVIO.BELMETEC.Utilities.deleteAllRecordsFromAllTables("delete from tblAssessment_Refinement;")
                        Exit Select
                    Case 5
                        deleteAllResults = BELMETEC.CALMEVIO.BELMETEC.Utilities.deleteAllRecordsFromAllTables("delete from tblAssessmentOverride;")
                        Exit Select
                    Case 6
                        deleteAllResults = BELMETEC.CALMEVIO.BELMETEC.Utilities.deleteAllRecordsFromAllTables("delete from tblAssessmentPreview;")
                        Exit Select
                    Case 7
                        deleteAllResults = BELMETEC.CALMEVIO.BELMETEC.Utilities.deleteAllRecordsFromAllTables("delete from tblAssignment_AssignmentStatus;")
                        Exit Select
                    Case 8
                        deleteAllResults = BELMETEC.CALMEVIO.BELMETEC.Utilities.deleteAllRecordsFromAllTables("delete from tblAssignment;")
                        Exit Select
                    Case 9
                        deleteAllResults = BELMETEC.CALMEVIO.BELMETEC.Utilities.deleteAllRecordsFromAllTables("delete from tblAttachment;")
                        Exit Select
                    Case 10
                        deleteAllResults = BELMETEC.CALMEVIO.BELMETEC.Utilities.deleteAllRecordsFromAllTables("delete from tblCustomField;")
                        Exit Select
                    Case 11
                        deleteAllResults = BELMETEC.CALMEVIO.BELMETEC.Utilities.deleteAllRecordsFromAllTables("delete from tblDefaultValues;")
                        Exit Select
                    Case 12
                        deleteAllResults = BELMETEC.CALMEVIO.BELMETEC.Utilities.deleteAllRecordsFromAllTables("delete from tblDepreciation;")
                        Exit Select
                    Case 13
                        deleteAllResults = BELMETEC.CALMEVIO.BELMETEC.Utilities.deleteAllRecordsFromAllTables("delete from tblInspector;")
                        Exit Select
                    Case 14
                        deleteAllResults = BELMETEC.CALMEVIO.BELMETEC.Utilities.deleteAllRecordsFromAllTables("delete from tblLastFiveAssesments;")
                        Exit Select
                    Case 15
                        deleteAllResults = BELMETEC.CALMEVIO.BELMETEC.Utilities.deleteAllRecordsFromAllTables("delete from tblLShape_Assessment;")
                        Exit Select
                    Case 16
                        deleteAllResults = BELMETEC.CALMEVIO.BELMETEC.Utilities.deleteAllRecordsFromAllTables("delete from tblLShape_Property;")
                        Exit Select
                    Case 17
                        deleteAllResults = BELMETEC.CALMEVIO.BELMETEC.Utilities.deleteAllRecordsFromAllTables("delete from tblNFIPInfo;")
                        Exit Select
                    Case 18
                        deleteAllResults = BELMETEC.CALMEVIO.BELMETEC.Utilities.deleteAllRecordsFromAllTables("delete from tblNoShape_Assessment;")
                        Exit Select
                    Case 19
                        deleteAllResults = BELMETEC.CALMEVIO.BELMETEC.Utilities.deleteAllRecordsFromAllTables("delete from tblNoShape_Property;")
                        Exit Select
                    Case 20
                        deleteAllResults = BELMETEC.CALMEVIO.BELMETEC.Utilities.deleteAllRecordsFromAllTables("delete from tblOutputSummary;")
                        Exit Select
                    Case 21
                        deleteAllResults = BELMETEC.CALMEVIO.BELMETEC.Utilities.deleteAllRecordsFromAllTables("delete from tblOwnerAddress;")
                        Exit Select
                    Case 22
                        deleteAllResults = BELMETEC.CALMEVIO.BELMETEC.Utilities.deleteAllRecordsFromAllTables("delete from tblUShape_Property;")
                        Exit Select
                    Case 23
                        deleteAllResults = BELMETEC.CALMEVIO.BELMETEC.Utilities.deleteAllRecordsFromAllTables("delete from tblProperty_CustomField;")
                        Exit Select
                    Case 24
                        deleteAllResults = BELMETEC.CALMEVIO.BELMETEC.Utilities.deleteAllRecordsFromAllTables("delete from tblPropertyAddress;")
                        Exit Select
                    Case 25
                        deleteAllResults = BELMETEC.CALMEVIO.BELMETEC.Utilities.deleteAllRecordsFromAllTables("delete from tblPropertyOverride;")
                        Exit Select
                    Case 26
                        deleteAllResults = BELMETEC.CALMEVIO.BELMETEC.Utilities.deleteAllRecordsFromAllTables("delete from tblSquareFoot_Assessment;")
                        Exit Select
                    Case 27
                        deleteAllResults = BELMETEC.CALMEVIO.BELMETEC.Utilities.deleteAllRecordsFromAllTables("delete from tblSquareFoot_Property;")
                        Exit Select
                    Case 28
                        deleteAllResults = BELMETEC.CALMEVIO.BELMETEC.Utilities.deleteAllRecordsFromAllTables("delete from tblSquareShape_Assessment;")
                        Exit Select
                    Case 29
                        deleteAllResults = BELMETEC.CALMEVIO.BELMETEC.Utilities.deleteAllRecordsFromAllTables("delete from tblSquareShape_Property;")
                        Exit Select
                    Case 30
                        deleteAllResults = BELMETEC.CALMEVIO.BELMETEC.Utilities.deleteAllRecordsFromAllTables("delete from tblTShape_Assessment;")
                        Exit Select
                    Case 31
                        deleteAllResults = BELMETEC.CALMEVIO.BELMETEC.Utilities.deleteAllRecordsFromAllTables("delete from tblTShape_Property;")
                        Exit Select
                    Case 32
                        deleteAllResults = BELMETEC.CALMEVIO.BELMETEC.Utilities.deleteAllRecordsFromAllTables("delete from tblUShape_Assessment;")
                        Exit Select
                    Case 33
                        ' tblAssessment, tblProperty and tblSDEVersions are cleared last, after
                        ' every table whose name ties its rows to an assessment or a property.
                        ' Keep new detail tables ahead of these three.
                        deleteAllResults = BELMETEC.CALMEVIO.BELMETEC.Utilities.deleteAllRecordsFromAllTables("delete from tblAssessment;")
                        Exit Select
                    Case 34
                        deleteAllResults = BELMETEC.CALMEVIO.BELMETEC.Utilities.deleteAllRecordsFromAllTables("delete from tblProperty;")
                        Exit Select
                    Case 35
                        deleteAllResults = BELMETEC.CALMEVIO.BELMETEC.Utilities.deleteAllRecordsFromAllTables("delete from tblSDEVersions;")
                        Exit Select
                End Select
                allDeleted = allDeleted And deleteAllResults
            Next
            deleteAllResults = allDeleted
        End If

    End Sub

    ''' <summary>
    ''' This runs when the worker finishes. The popup is closed before the result message is shown.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bcgWorker.RunWorkerCompleted
        popup.Close()
        Dim theLoc As Point
        Dim theH As Integer
        Dim theW As Integer
        Dim ScreenPosition As Drawing.Point = PointToScreen(Drawing.Point.Empty)
        theW = (ScreenPosition.X) + (Me.Width / 2) - (150)
        theH = (ScreenPosition.Y) + (Me.Height / 2) - (150)
        theLoc = New Point(theW, theH)
        Dim frm As New frmMessage
        frm.BannerText = "Deletetion Results"
        ' On success the main menu counters are set to "0" directly, without querying the database
        ' again.
        If deleteAllResults Then
            frm.theMessage = "All records were deleted."
            For Each fr As Form In MdiChildren
                If fr.Name = "frmMainMenu" Then
                    Dim theForm As frmMainMenu = fr
                    theForm.lblNumOfAssessments.Text = "0"
                    theForm.lblNumOfProperties.Text = "0"
                End If
            Next
        Else
            frm.theMessage = "No records were deleted."
        End If
        frm.StartPosition = FormStartPosition.Manual
        frm.Location = theLoc
        frm.ShowDialog()
        frm.Dispose()


        ' Clearing the flag means the next run needs a fresh confirmation.
        deleteAllRecords = False

    End Sub

    Private Sub DeleteAllSDEDataToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteAllSDEDataToolStripMenuItem1.Click
        Dim theLoc As Point
        Dim theH As Integer
        Dim theW As Integer
        Dim ScreenPosition As Drawing.Point = PointToScreen(Drawing.Point.Empty)
        theW = (ScreenPosition.X) + (Me.Width / 2) - (150)
        theH = (ScreenPosition.Y) + (Me.Height / 2) - (150)
        theLoc = New Point(theW, theH)
        confirmForm = New frmConfirm
        confirmForm.BannerText = "WARNING: DELETING ALL RECORDS!"
        confirmForm.theMessage = "You have selected to delete all of your records from the database. Once deleted you can not undo. "
        confirmForm.theQuestion = "Do you wish to delete all records?"
        confirmForm.bt1Text = "Yes"
        confirmForm.bt2Text = "No"
        confirmForm.StartPosition = FormStartPosition.Manual
        confirmForm.Location = theLoc
        confirmForm.ShowDialog()
        deleteAllRecords = confirmForm.theResult


        ' Attachment files in all subfolders are deleted permanently, not sent to the recycle bin,
        ' as soon as "Yes" is chosen. The table wipe follows afterwards on the worker.
        ' (UICancelOption is passed: Mono's three-argument DeleteFile deletes a directory instead.)
        Dim thePhotoLoc As String = System.Windows.Forms.Application.StartupPath & "\SDEAttachments"
        If deleteAllRecords Then
            For Each fileName As String In My.Computer.FileSystem.GetFiles(thePhotoLoc, Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                My.Computer.FileSystem.DeleteFile(fileName, _
                    Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, _
                    Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently, _
                    Microsoft.VisualBasic.FileIO.UICancelOption.ThrowException)
            Next
        End If

        confirmForm.Close()
        confirmForm.Dispose()

        ' A worker that is still running is not restarted. The user is asked to try again.
        If bcgWorker.IsBusy() Then
            bcgWorker.CancelAsync()
            MsgBox("Please try again ...", MsgBoxStyle.Information, "Deleting All SDE Data")
        Else
            ' Closing a modeless form disposes it, so after an earlier run the popup has to be
            ' recreated before it can be shown.
            If popup.IsDisposed = True Then
                popup = New frmProcessing
            End If
            popup.BannerText = "Deleting All SDE Data..."
            popup.Show()
            popup.Location = theLoc

            ' The table deletes run off the UI thread while the popup stays up. RunWorkerCompleted
            ' closes the popup and reports the result.
            bcgWorker.RunWorkerAsync()
        End If
    End Sub
End Class
