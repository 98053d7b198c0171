' Collects search settings for a data export to Excel and starts the export's background run. On
' load the form fills the search-item list and resets the search values. Each change to the
' structure type, search item, criteria text, date or damage range calls getValuesForSearch, which
' copies the current control values into the form's search properties. getResults then either
' cancels a worker that is already busy or opens a progress popup and starts a new
' BackgroundWorker. The Shared fields belong to the class, so every instance of the form sees the
' same filter and progress values.
Imports BELMETEC.CALMEVIO.BELMETEC

Partial Public Class frmExcelExport
    Inherits System.Windows.Forms.Form

    Public Shared checkTotal As Double = 0

    ''' <summary>
    ''' Shared, so the list is one for the whole class and is not cleared when a new form opens.
    ''' </summary>
    Public Shared workingDamageItems As New ArrayList

    Public Shared filterByStructureType As String = ""

    Public Shared filterByPercentaDamaged As String = ""

    Public Shared filterByAssessmentDate As String = ""

    Public Shared filterByNFIPInfo As String = ""

    Public Shared filterByPropertyInfo As String = ""

    Public Shared filterByAssessmentInfo As String = ""

    Public Shared filterByNFIPInfoForPropertyTable As String = ""

    Public Shared filterByZip As Boolean = False

    Public Shared zipFilter As String = String.Empty

    ''' <summary>
    ''' Progress-tracking values kept as Shared fields, so one export run's state is seen by any
    ''' instance of the form.
    ''' </summary>
    Public Shared incrementProgress As Integer = 0
    Public Shared incrementProgressValue As Boolean = False
    Public Shared minProgressValue As Integer = 0
    Public Shared maxProgressValue As Integer = 0
    Public Shared onePercentValue As Double = 0
    Public Shared inProgress As Boolean = True

    Private Sub frmExcelExport_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Refreshes the parent window's status bar once this form is gone.
        frmMDIParent.loadStatusBar()
    End Sub

    Private Sub frmExcelExport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.UltraPanel1.Visible = False

        ' Name is set before loadStatusBar runs, here and in getResults.
        Me.Name = "frmExcelExport"
        frmMDIParent.loadStatusBar()

        Try

            Me.tbSearchCriteria.ReadOnly = True
            ' Index 0 is the placeholder entry, which cbStructureType_SelectionChanged treats as
            ' no structure type chosen.
            Me.cbStructureType.SelectedIndex = 0
            'load SearchItems 
            LoadSearchItems()

            'load initial default values for search
            LoadDefaultValuesForSearch()

        Catch ex As Exception
            Dim info As New System.Collections.Specialized.NameValueCollection()
            info.Add("Form Name", Me.Name)
            info.Add("Date / Time", Now)
            info.Add("Stack Trace", ex.StackTrace)
            info.Add("The Source", ex.Source)
            ' Publishes the exception together with the form name, time, stack trace and source
            ' gathered above.
            ErrorWriter.Publish(ex, info)
        End Try

    End Sub

    ''' <summary>
    ''' Binds cbSearchItems to a list that starts with a placeholder (ID 0, "Select One...")
    ''' followed by every fetched search item whose IsAssignment is False.
    ''' </summary>
    Private Sub LoadSearchItems()

        wSearchItem.SearchItemID = 0
        wSearchItem.DisplayMember = "Select One..."

        Dim aAllCollection As SearchItemsCollection
        Dim aCollection As New BELMETEC.CALMEVIO.BELMETEC.SearchItemsCollection

        aAllCollection = New SearchItemsCollection
        aAllCollection.add(wSearchItem)

        ' The collection created at the declaration is replaced here by the fetched one.
        aCollection = BELMETEC.CALMEVIO.BELMETEC.SearchItems.getSearchItems()

        Dim aSearchItem As SearchItems
        For Each aSearchItem In aCollection
            If Not aSearchItem.IsAssignment Then
                aAllCollection.add(aSearchItem)
            End If
        Next aSearchItem

        With Me.cbSearchItems
            .DataSource = aAllCollection
            .DisplayMember = "DisplayMember"
            .ValueMember = "SearchItemID"
        End With
    End Sub

    Public Sub LoadDefaultValuesForSearch()
        ' set default values

        Me.MinPercentDamaged = ""
        Me.MaxPercentDamaged = ""
        Me.searchCriteria = ""
        ' "0" is the same ID as the placeholder entry built in LoadSearchItems.
        Me.searchItem = "0"
        Me.StructureType = "Select One"
        Me.viewAll = True

    End Sub


    ''' <summary>
    ''' Starts an export run, or tells the user to retry when the worker is still busy; a second
    ''' click during a run cancels it instead of starting another.
    ''' </summary>
    Public Sub getResults()

        Me.Name = "frmExcelExport"
        frmMDIParent.loadStatusBar()

        'popup to show the running of the while the process runs
        If bcgWorker1.IsBusy Then
            bcgWorker1.CancelAsync()
            Dim location As System.Drawing.Point = Me.PointToScreen(New Point(0, 0))
            ' Centres a 300-pixel-wide popup on the form, for example a form at screen X 100 and
            ' 800 wide gives 100 + 400 - 150 = 350.
            Dim formX As Integer = CInt(location.X + Me.Width / 2 - (300 / 2))
            Dim formY As Integer = CInt(location.Y + Me.Height / 2 - (300 / 2))
            Dim popupPoint As New System.Drawing.Point(formX, formY)

            Me.theMessage = New frmMessage
            Me.theMessage.theMessage = "Please try again ..."
            Me.theMessage.BannerText = "Export Data to Excel"
            Me.theMessage.Show()
            Me.theMessage.Location = popupPoint

        Else
            Dim location As System.Drawing.Point = Me.PointToScreen(New Point(0, 0))
            Dim formX As Integer = CInt(location.X + Me.Width / 2 - (300 / 2))
            Dim formY As Integer = CInt(location.Y + Me.Height / 2 - (300 / 2))
            Dim popupPoint As New System.Drawing.Point(formX, formY)

            Me.thePopup1 = New frmProcessing
            Me.thePopup1.BannerText = "Creating Data Set to Export..."
            Me.thePopup1.Location = popupPoint

            'run the background process to get the total number of 
            'items being processed and populate the Progress Bar for the popup
            bcgWorker1 = New System.ComponentModel.BackgroundWorker
            bcgWorker1.WorkerReportsProgress = True
            bcgWorker1.WorkerSupportsCancellation = True
            theProgressPopup = New ZenveNor.frmShowProgress
            theProgressPopup.BannerText = "Creating Data Set to Export..."
            theProgressPopup.Show()
            ' The bar runs from 0 to 100 and so shows a percentage.
            theProgressPopup.pbShowPercentage.Minimum = 0
            theProgressPopup.pbShowPercentage.Maximum = 100
            theProgressPopup.Label1.Text = "Please Wait..."
            theProgressPopup.Location = popupPoint
            bcgWorker1.RunWorkerAsync()

        End If
    End Sub

#Region "Searches"

    ''' <summary>
    ''' Passes the wheel event on to the form, then marks it handled so the combo box keeps its
    ''' selection when the wheel is turned over it.
    ''' </summary>
    Public Sub cbSearchItems_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbSearchItems.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim n As HandledMouseEventArgs
        n = m
        n.Handled = True
    End Sub

    Private Sub cbSearchItems_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSearchItems.ValueChanged
        Try
            getValuesForSearch()

        Catch ex As Exception
        End Try
    End Sub

    Private Sub tbSearchCriteria_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbSearchCriteria.TextChanged
        Try
            getValuesForSearch()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Turns on the search controls when a real structure type is picked and turns them off again
    ''' for the placeholder at index 0; each branch resets the search item to its placeholder.
    ''' </summary>
    Private Sub cbStructureType_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbStructureType.SelectionChanged
        Try
            Me.tbSearchCriteria.ReadOnly = False
            ' Turns the controls on first if they are off; the check below may turn them off
            ' again.
            If Not Me.cbSearchItems.Enabled Then
                Me.cbSearchItems.SelectedIndex = 0
                Me.cbSearchItems.Enabled = True
                Me.cbMinDamaged.Enabled = True
                Me.cbMaxDamaged.Enabled = True
                Me.cbAssessmentDate.Enabled = True
                Me.tbSearchCriteria.Enabled = True
            End If
            If Me.cbStructureType.SelectedIndex = 0 Then

                Me.cbSearchItems.SelectedIndex = 0
                Me.cbSearchItems.Enabled = False
                Me.cbMinDamaged.Enabled = False
                Me.cbMaxDamaged.Enabled = False
                Me.cbAssessmentDate.Enabled = False
                Me.tbSearchCriteria.Enabled = False
            Else

                Me.cbSearchItems.SelectedIndex = 0
                Me.cbSearchItems.Enabled = True
                Me.cbMinDamaged.Enabled = True
                Me.cbMaxDamaged.Enabled = True
                Me.cbAssessmentDate.Enabled = True
                Me.tbSearchCriteria.Enabled = True
                getValuesForSearch()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cbAssessmentDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbAssessmentDate.ValueChanged
        ' The date editor shows underscores for parts of the mask that are not yet filled in.
        Dim thisDateControl As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor = CType(sender, Infragistics.Win.UltraWinEditors.UltraDateTimeEditor)

        ' A date that is partly typed, such as "12/__/____", is skipped so the search is not
        ' refreshed with an unfinished value.
        If thisDateControl.Text.Contains("_") Then
            'Do nothing
        Else
            Try
                getValuesForSearch()
            Catch ex As Exception
            End Try
        End If

        ' A fully cleared mask still refreshes the search; since it contains "_", the branch above
        ' did not run for it.
        If thisDateControl.Text = "__/__/____" Then
            Try
                getValuesForSearch()
            Catch ex As Exception
            End Try
        End If
    End Sub

    Public Sub cbMaxDamaged_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbMaxDamaged.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim n As HandledMouseEventArgs
        n = m
        n.Handled = True
    End Sub
    Public Sub cbMinDamaged_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbMinDamaged.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim n As HandledMouseEventArgs
        n = m
        n.Handled = True
    End Sub


    Private Sub cbMinDamaged_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbMinDamaged.ValueChanged
        Try
            getValuesForSearch()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cbMaxDamaged_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbMaxDamaged.ValueChanged
        Try
            getValuesForSearch()
        Catch ex As Exception

        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Copies the current control values into the form's search properties, and is called from
    ''' every change handler in the region above.
    ''' </summary>
    Public Sub getValuesForSearch()


        searchCriteria = BELMETEC.CALMEVIO.BELMETEC.Utilities.sQuote(Me.tbSearchCriteria.Text)


        If Me.cbSearchItems.SelectedItem Is Nothing Then
            searchItem = ""
        Else
            ' Takes the display text of the selected entry, not its SearchItemID.
            searchItem = Me.cbSearchItems.SelectedItem.DisplayText
        End If

        StructureType = cbStructureType.Text.ToString
        If StructureType = "Non-Residential" Then
            ' Drops the hyphen, so "Non-Residential" becomes "NonResidential".
            StructureType = "NonResidential"
        End If
        AssessmentDate = cbAssessmentDate.DateTime.Date

        ' The value is empty only when nothing is selected and no text was typed; typed text
        ' alone, such as "40", is used as it stands.
        If Me.cbMinDamaged.SelectedItem Is Nothing And Me.cbMinDamaged.Text = "" Then
            MinPercentDamaged = ""
        Else
            MinPercentDamaged = Me.cbMinDamaged.Text

        End If

        If Me.cbMaxDamaged.SelectedItem Is Nothing And Me.cbMaxDamaged.Text = "" Then
            MaxPercentDamaged = ""
        Else
            MaxPercentDamaged = Me.cbMaxDamaged.Text

        End If

    End Sub



End Class
