' Shows one property as a row of labels and pictures, with a grid of that property's assessments
' underneath, and handles growing and shrinking, editing and deleting for that row. Deletes ask
' for confirmation, clear the last-five list, remove the database records and then refresh the
' parent search form. Edits show a processing popup and start a background worker, whose DoWork
' starts a thread that marshals back to the UI thread through Invoke to open the right form. The
' popup, the clicked-cell arguments and the worker thread are shared fields, so the cell arguments
' must be stored before the second worker starts.
Imports BELMETEC.CALMEVIO.BELMETEC

Public Class ucSearchResultsView

#Region "BackgroundWorker Property Definitions"
    ''' <summary>
    ''' Holds the most recent thread started by either worker's DoWork and is overwritten on every
    ''' start.
    ''' </summary>
    Dim Strt As Threading.Thread
    ''' <summary>
    ''' One processing popup is reused; the click handlers create a new one only after the old one
    ''' has been disposed.
    ''' </summary>
    Dim popup As New frmProcessing
    ''' <summary>
    ''' Set by the Edit-cell click just before bcgWorker2 starts, and read on the UI thread by
    ''' AccessControl2 to find the clicked row's AssessmentID.
    ''' </summary>
    Dim cellClickArgs As Infragistics.Win.UltraWinGrid.ClickCellEventArgs
#End Region

    ''' <summary>
    ''' Key used for deleting the property, opening it, and passing to the assessment forms.
    ''' </summary>
    Public PropertyID As String
    ''' <summary>
    ''' AccessControl2 opens the residential form only for exactly "Residential"; any other value,
    ''' including Nothing, opens the commercial form.
    ''' </summary>
    Public StructureType As String
    Public APropertyID As String
    Public AssessmentID As String
    Public streetAddress As String
    Public fileReference As String
    Public recordOfDateExisting As String
    Public dateOfLastMod As String
    Public showOverwriteProperty As String
    ''' <summary>
    ''' Grid height recorded at Load; ExpandCollapse subtracts or adds this amount, and
    ''' loadAssessments does not update it.
    ''' </summary>
    Public newGridSize As Integer = 0

    Public overwriteProperty As Boolean
    Public allowExportProperty As Boolean
    Public exportProperty As Boolean
    ''' <summary>
    ''' A new confirm or message form is created for each prompt and closed after its ShowDialog
    ''' returns.
    ''' </summary>
    Private theConfirm As frmConfirm
    Private theMessage As frmMessage

    Dim searchResults As New frmSearchResults

    Public PropertyAndAssessmentDataSet As DataSet

    Public Sub New()
        InitializeComponent()
        ' The grid's MouseEnterElement has no Handles clause, so it is wired here after the
        ' designer creates the grid.
        AddHandler UltraGrid1.MouseEnterElement, AddressOf ultraGrid1_MouseEnterElement
    End Sub

    Private Sub ucSearchResultsView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.newGridSize = Me.Height

        With UltraGrid1.DisplayLayout
            .Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
            .Override.DefaultRowHeight = 24
            'Set the largest size to the grid size + the height of the row headers 
            Me.UltraGrid1.Size = New Size(Me.UltraGrid1.Size.Width, ((Me.UltraGrid1.DisplayLayout.Override.DefaultRowHeight * Me.UltraGrid1.DisplayLayout.Rows.Count) _
                + (Me.UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.SizeResolved.Height) + 2))

            newGridSize = Me.UltraGrid1.Size.Height
            ' The control grows by the grid height plus 10 rather than being set to it, so a
            ' height of 29 with a 94-pixel grid becomes 29+104 = 133.
            If newGridSize > Me.Height Then
                Me.Height = Me.Height + (newGridSize + 10)
            End If
        End With

    End Sub

    Private Sub ucSearchResultsView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DoubleClick

    End Sub

    ''' <summary>
    ''' The labels and pictures are listed so that the highlight also appears when the pointer
    ''' enters one of the child controls, not only the bare background.
    ''' </summary>
    Private Sub ucSearchResultsView_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter, lblNumberOfAssessmentsForProperty.MouseEnter, lblPropertyAddress.MouseEnter, lblOwnerName.MouseEnter, lblFirmPanelNumber.MouseEnter, lblCommunity.MouseEnter, pbStructureType.MouseEnter, pbDeleteProperty.MouseEnter, pbEdit.MouseEnter

        'Highlight the lists background when the mouse is over it
        Me.BackColor = Color.FromArgb(209, 236, 253)

    End Sub

    Private Sub ucSearchResultsView_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave, pbEdit.MouseLeave, pbDeleteProperty.MouseLeave, lblNumberOfAssessmentsForProperty.MouseLeave, lblPropertyAddress.MouseLeave, lblOwnerName.MouseLeave, lblFirmPanelNumber.MouseLeave, lblCommunity.MouseLeave, pbStructureType.MouseLeave
        Me.BackColor = Color.Gainsboro
    End Sub

    ''' <summary>
    ''' Acts only when the grid is taller than 29, the collapsed row height. Each call flips
    ''' visibility and moves the height by newGridSize, so 133 with newGridSize 94 goes to 39 and
    ''' back.
    ''' </summary>
    Public Sub ExpandCollapse()
        'If the control is minimized then make it maximized and vice versa,
        'it is minimized if the height of the control is equal to 29.
        If UltraGrid1.Height > 29 Then
            'Make the visibbility of the datagrid false
            If UltraGrid1.Visible Then
                Me.Height = Me.Height - newGridSize
                UltraGrid1.Visible = False
                btnExpandCollapse.Text = "+"
            Else
                Me.Height = Me.Height + newGridSize
                UltraGrid1.Visible = True
                btnExpandCollapse.Text = "-"
            End If
        End If

    End Sub

    Private Sub btnExpandCollapse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExpandCollapse.Click
        'Set the visibility of the datagrid for this instance of the control 
        ExpandCollapse()
    End Sub

    ''' <summary>
    ''' Binds the table, then sizes both the grid and the control for the new row count, and shows
    ''' the expand button only when the grid outgrows the control.
    ''' </summary>
    Public Sub loadAssessments(ByVal assessmentTable As DataTable)
        'Load the datagrid with the assessment information for this instance of the control 
        Dim theHeight As Integer = Me.UltraGrid1.Height
        Dim theNewHeight As Integer = 0

        ' Bind grid to the assessment table
        UltraGrid1.DataSource = assessmentTable
        UltraGrid1.DataBind()
        theNewHeight = Me.UltraGrid1.Height
        ' The control becomes the 29-pixel row plus however much the grid height changed while
        ' binding; an unchanged grid leaves the control at 29.
        Me.Height = 29 + (theNewHeight - theHeight)
        theNewHeight = Me.Height

        With UltraGrid1.DisplayLayout
            .Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
            .Override.DefaultRowHeight = 24
            'Set the largest size to the grid size + the height of the row headers 
            Me.UltraGrid1.Size = New Size(Me.UltraGrid1.Size.Width, ((Me.UltraGrid1.DisplayLayout.Override.DefaultRowHeight * Me.UltraGrid1.DisplayLayout.Rows.Count) _
                + (Me.UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.SizeResolved.Height) + 2))

            theNewHeight = Me.UltraGrid1.Size.Height
            ' Same growth rule as Load, but here it also decides whether the expand/collapse
            ' button is shown.
            If theNewHeight > Me.Height Then
                Me.Height = Me.Height + (theNewHeight + 10)
                btnExpandCollapse.Visible = True
            Else
                btnExpandCollapse.Visible = False
            End If


            ' Only the first band's captions are checked, and any "Assessment Date" header is
            ' shown as "Inspection Date".
            For Each aColumn As Infragistics.Win.UltraWinGrid.UltraGridColumn In UltraGrid1.DisplayLayout.Bands.Item(0).Columns()
                If aColumn.Header.Caption = "Assessment Date" Then
                    aColumn.Header.Caption = "Inspection Date"
                End If
            Next


        End With

    End Sub


    Private Sub pbDeleteProperty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbDeleteProperty.Click
        DeleteProperty()
    End Sub

    ''' <summary>
    ''' Asks first and does nothing unless the user confirms. Steps run in this order: last-five
    ''' entries, property record, SDE version row. An exception in any step jumps to the failure
    ''' message, and steps already done stay done.
    ''' </summary>
    Public Sub DeleteProperty()

        Dim theResult As Boolean = False

        theConfirm = New frmConfirm
        theConfirm.BannerText = "DELETING PROPERTY!"
        theConfirm.theMessage = "Are you sure you want to PERMANENTLY delete the selected property record and all assessments " & _
            " associated with this property?"
        theConfirm.bt1Text = "Delete Property"
        theConfirm.bt2Text = "Cancel"
        theConfirm.ShowDialog()
        theResult = theConfirm.theResult
        theConfirm.Close()

        If theResult Then
            Dim thePropertyID As String = PropertyID

            Try
                'Remove any assessments for this property from the LastFiveAssessments table
                removeFromLastFive("Property", thePropertyID)

                ' Runs after the last-five cleanup because that cleanup looks up the property's
                ' assessments, which this call removes.
                Call ThePropertyDB.deleteProperty(thePropertyID)
                Utilities.deletePropertyFromSDEVersionTable(thePropertyID)
                theMessage = New frmMessage
                theMessage.BannerText = "Search"
                theMessage.theMessage = "The property record was PERMANENTLY deleted!"
                theMessage.ShowDialog()
                theMessage.Close()
            Catch ex As Exception
                theMessage = New frmMessage
                theMessage.BannerText = "Search"
                theMessage.theMessage = "The property record could not be deleted."
                theMessage.ShowDialog()
                theMessage.Close()
            End Try

        End If

        ' The parent is refreshed whenever the user confirmed, even if deletion failed. The cast
        ' requires this control to be hosted on a frmSearchResults.
        If theResult Then
            Dim theForm As frmSearchResults = CType(Me.ParentForm, frmSearchResults)
            theForm.gridRefresh()
        End If

    End Sub

    ''' <summary>
    ''' "Property" removes every assessment of the given property from the last-five list, and
    ''' "Assessment" removes just the one ID. Any other string removes nothing. In every case the
    ''' remaining list is then reloaded and written back.
    ''' </summary>
    Private Sub removeFromLastFive(ByVal PropertyOrAssessment As String, ByVal theID As String)
        Dim lastFiveCollection As LastFiveAssessmentsCollection
        Dim propertyAssessments As AssessmentCollection
        Dim anAssessment As Assessment
        Dim aLastFiveAssessment As LastFiveAssessments
        Dim listOfLastFiveAssessments As ArrayList
        Select Case PropertyOrAssessment
            Case "Property"
                propertyAssessments = New AssessmentCollection
                propertyAssessments = AssessmentDB.getAllAssessmentsForProperty(theID)
                For Each anAssessment In propertyAssessments
                    LastFiveAssessmentsDB.RemoveFromLAstFIve(anAssessment.AssessmentID)
                Next
            Case "Assessment"
                LastFiveAssessmentsDB.RemoveFromLAstFIve(theID)
        End Select

        lastFiveCollection = New LastFiveAssessmentsCollection
        lastFiveCollection = LastFiveAssessments.getAssessments

        listOfLastFiveAssessments = New ArrayList
        ' Copies the collection into an ArrayList because that is the type
        ' UpdateTheLastFiveAssessments takes.
        For Each aLastFiveAssessment In lastFiveCollection
            listOfLastFiveAssessments.Add(aLastFiveAssessment)
        Next

        LastFiveAssessments.UpdateTheLastFiveAssessments(listOfLastFiveAssessments)


    End Sub

    Private Sub pbEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbEdit.Click
        ' While a previous open is still in progress, cancellation is requested and the user is
        ' asked to click again instead of queuing a second run.
        If Me.bcgWorker1.IsBusy Then
            Me.bcgWorker1.CancelAsync()
            MsgBox("Please try again ...", MsgBoxStyle.Information, "Property Preview")

        Else
            Dim screenLocationFormParent As Point = Me.ParentForm.PointToScreen(New Point(0, 0))
            ' Puts the popup's corner 150 pixels up and left of the parent form's centre: a parent
            ' at (100,50) sized 800x600 gives (350,200). Location is set after Show.
            Dim ptX As Integer = CInt(screenLocationFormParent.X + Me.ParentForm.Width / 2 - 150)
            Dim ptY As Integer = CInt(screenLocationFormParent.Y + Me.ParentForm.Height / 2 - 150)
            Dim ptLocation As New Point(ptX, ptY)
            If Me.popup.IsDisposed Then
                Me.popup = New frmProcessing
            End If

            Me.popup.Show()
            Me.popup.Location = ptLocation
            Me.bcgWorker1.RunWorkerAsync()
        End If

    End Sub

    ''' <summary>
    ''' DoWork only starts a separate thread and returns, so the form opening happens on that
    ''' thread's Invoke call, not inside the worker.
    ''' </summary>
    Private Sub bcgWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bcgWorker1.DoWork
        Strt = New Threading.Thread(AddressOf MyThread1)
        Strt.Start()
    End Sub

    Private Sub bcgWorker2_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bcgWorker2.DoWork
        Strt = New Threading.Thread(AddressOf MyThread2)
        Strt.Start()
    End Sub

    Public Sub MyThread1()
        AccessControl1()
    End Sub
    Public Sub MyThread2()
        AccessControl2()
    End Sub

    Private Sub AccessControl1()
        ' On the spawned thread InvokeRequired is true, so the method re-runs itself on the UI
        ' thread, where openProperty and popup.Close may touch forms.
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf AccessControl1))
        Else
            openProperty()
            popup.Close()
        End If
    End Sub

    Private Sub AccessControl2()
        If Me.InvokeRequired Then
            ' Invoke passes back exceptions thrown by the UI-thread branch, so any failure while
            ' opening the assessment form is caught and ignored here.
            Try
                Me.Invoke(New MethodInvoker(AddressOf AccessControl2))
            Catch ex As Exception

            End Try

        Else
            If StructureType = "Residential" Then
                Dim anewResSF As New frmNewResidential
                ' Reads the AssessmentID cell of the row whose Edit cell was clicked, as stored in
                ' cellClickArgs.
                anewResSF.AssessmentID = cellClickArgs.Cell.Row.Cells("AssessmentID").Text
                anewResSF.PropertyID = Me.PropertyID
                ' The lat/long check setting, database ID and MDI parent come from the
                ' frmMDIParent default instance.
                anewResSF.CheckLatLong = frmMDIParent.checkLatLong
                anewResSF.DataBaseID = frmMDIParent.theDataBase.DataBaseID
                anewResSF.MdiParent = frmMDIParent
                Me.Cursor = Cursors.WaitCursor
                anewResSF.Show()
                Me.Cursor = Cursors.Default
                popup.Close()
            Else
                Dim anewComm As New frmNewCommercial
                anewComm.AssessmentID = cellClickArgs.Cell.Row.Cells("AssessmentID").Text
                anewComm.PropertyID = Me.PropertyID
                anewComm.CheckLatLong = frmMDIParent.checkLatLong
                anewComm.DataBaseID = frmMDIParent.theDataBase.DataBaseID
                anewComm.MdiParent = frmMDIParent
                Me.Cursor = Cursors.WaitCursor
                anewComm.Show()
                Me.Cursor = Cursors.Default
                popup.Close()
            End If
            popup.Close()
        End If
    End Sub


    Private Sub pbEdit_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbEdit.MouseHover
        ToolTipEdit.ToolTipTitle = "Edit/View Property Info"
    End Sub


    Private Sub pbDeleteProperty_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbDeleteProperty.MouseHover
        ToolTipDelete.ToolTipTitle = "Delete Property"
    End Sub

    Private Sub pbStructureType_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbStructureType.MouseHover
        ' Only the two known structure types set a title. For any other text the title from the
        ' previous hover stays, and the tool tip is shown explicitly either way.
        If Me.lblStructureType.Text = "Residential" Then
            ToolTipStructureType.ToolTipTitle = "Residential"
        ElseIf Me.lblStructureType.Text = "Non-Residential" Then
            ToolTipStructureType.ToolTipTitle = "Non-Residential"
        End If
        ToolTipStructureType.ShowToolTip(pbStructureType)
    End Sub

    ''' <summary>
    ''' Over the Edit and Delete cells the grid's tool tip says what a click does, as the property's
    ''' own edit and delete pictures do.
    ''' </summary>
    Private Sub ultraGrid1_MouseEnterElement(ByVal sender As Object, ByVal e As Infragistics.Win.UIElementEventArgs)
        ' GetContext gives Nothing when the element is not inside a cell, such as a header or
        ' empty space, and that disables the tool tip.
        Dim cell As Infragistics.Win.UltraWinGrid.UltraGridCell = e.Element.GetContext(GetType(Infragistics.Win.UltraWinGrid.UltraGridCell))
        ToolTip.Enabled = cell IsNot Nothing AndAlso (cell.Column.ToString = "Edit" Or cell.Column.ToString = "Delete")
        ' The title is set only while enabled; because the check above allows just the two
        ' columns, anything that is not Edit must be Delete.
        If ToolTip.Enabled Then ToolTip.ToolTipTitle = If(cell.Column.ToString = "Edit", "Edit/View Assessment", "Delete Assessment")
    End Sub

    ''' <summary>
    ''' Properties that cannot be overwritten open read-only in the preview form, keyed by ID.
    ''' Overwritable ones open in the property definition form with the loaded object. Both are MDI
    ''' children of the main form.
    ''' </summary>
    Public Sub openProperty()

        'get the property that was clicked and open it for display
        Dim selectedProperty As New BELMETEC.CALMEVIO.BELMETEC.TheProperty

        selectedProperty = BELMETEC.CALMEVIO.BELMETEC.TheProperty.getTheProperty(PropertyID)

        If Not selectedProperty.IsOverwritable Then
            'show the property preview form
            Dim propertyInfo As New frmPropertyPreview
            propertyInfo.PropertyID = PropertyID
            propertyInfo.MdiParent = frmMDIParent
            Me.Cursor = Cursors.WaitCursor
            propertyInfo.Show()
            Me.Cursor = Cursors.Default

        Else

            'show the property definition form
            Dim propertyInfo As New frmNewProperty
            propertyInfo.ThisProperty = selectedProperty
            propertyInfo.MdiParent = frmMDIParent
            Me.Cursor = Cursors.WaitCursor
            propertyInfo.Show()
            Me.Cursor = Cursors.Default

        End If

    End Sub

    Private Sub UltraGrid1_ClickCell(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.ClickCellEventArgs) Handles UltraGrid1.ClickCell

        ' Cells are told apart by the column's text, so only the Edit and Delete columns react to
        ' a click.
        If e.Cell.Column.ToString = "Edit" Then
            If Me.bcgWorker2.IsBusy Then
                ' While a previous assessment open is running, cancellation is requested and a
                ' non-modal message appears, centred on this control rather than on the parent
                ' form.
                Me.bcgWorker2.CancelAsync()
                Dim screenLocationMDI As Point = Me.PointToScreen(New Point(0, 0))
                Dim ptX As Integer = CInt(screenLocationMDI.X + Me.Width / 2 - 150)
                Dim ptY As Integer = CInt(screenLocationMDI.Y + Me.Height / 2 - 150)
                Dim ptLocation As New Point(ptX, ptY)
                theMessage = New frmMessage
                theMessage.theMessage = "Please try again ..."
                theMessage.BannerText = "Assessment Preview"
                theMessage.Show()
                theMessage.Location = ptLocation
            Else
                Dim screenLocationFormParent As Point = Me.ParentForm.PointToScreen(New Point(0, 0))
                Dim ptX As Integer = CInt(screenLocationFormParent.X + Me.ParentForm.Width / 2 - 150)
                Dim ptY As Integer = CInt(screenLocationFormParent.Y + Me.ParentForm.Height / 2 - 150)
                Dim ptLocation As New Point(ptX, ptY)
                If Me.popup.IsDisposed Then
                    Me.popup = New frmProcessing
                End If
                popup.BannerText = "Loading Assessment..."
                popup.Show()
                popup.Location = ptLocation
                ' Must be stored before RunWorkerAsync because AccessControl2 reads it later from
                ' the UI thread.
                Me.cellClickArgs = e
                Me.bcgWorker2.RunWorkerAsync()
            End If

        ElseIf e.Cell.Column.ToString = "Delete" Then
            'open confirm form the user wants to delete
            Dim theResult As Boolean = False

            theConfirm = New frmConfirm
            theConfirm.BannerText = "DELETING ASSESSMENT!"
            theConfirm.theMessage = "Are you sure you want to PERMANENTLY delete the selected assessment?"
            theConfirm.bt1Text = "Delete Assessment"
            theConfirm.bt2Text = "Cancel"
            theConfirm.ShowDialog()
            theResult = theConfirm.theResult
            theConfirm.Close()

            If theResult Then

                ' The ID is read before the try so it is fixed even if the grid changes while the
                ' confirm dialog is open.
                Dim theAssessmentID As String = e.Cell.Row.Cells("AssessmentID").Text

                Try
                    'Remove the assessment from the LastFiveAssessments table
                    removeFromLastFive("Assessment", theAssessmentID)

                    'Remove the assessment and its entry in the SDEVersion table
                    Call BELMETEC.CALMEVIO.BELMETEC.AssessmentDB.DeleteAssessment(theAssessmentID)
                    Utilities.deleteAssessmentFromSDEVersionTable(theAssessmentID)
                    theMessage = New frmMessage
                    theMessage.BannerText = "Search"
                    theMessage.theMessage = "The assessment was PERMANENTLY deleted!"
                    theMessage.ShowDialog()
                    theMessage.Close()

                Catch ex As Exception
                    theMessage = New frmMessage
                    theMessage.BannerText = "Search"
                    theMessage.theMessage = "The assessment could not be deleted."
                    theMessage.ShowDialog()
                    theMessage.Close()
                End Try
            End If

            ' As with property deletion, the parent grid refreshes whenever the user confirmed,
            ' and the cast assumes a frmSearchResults host.
            If theResult Then
                Dim theForm As frmSearchResults = CType(Me.ParentForm, frmSearchResults)
                theForm.gridRefresh()

            End If

        End If

    End Sub

    Private Sub UltraGrid1_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles UltraGrid1.InitializeLayout

    End Sub

End Class
