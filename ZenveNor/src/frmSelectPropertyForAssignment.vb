' Lets the user pick one property that has no current assignment, and leaves that property's ID in
' the public PropertyID field. On load, a background worker fetches all properties while a
' processing popup is shown. The worker keeps only the properties whose current "Server"
' assignment has no AssignmentID and puts them in showProperties. When the worker finishes, the
' popup is closed and the grid is bound with an added checkbox column. Checking a box clears every
' other row's box and records that row's PropertyID. The first button closes the form only once
' PropertyID is set, and the second sets it to "Canc" before closing.
Imports Infragistics.Win.UltraWinGrid

Public Class frmSelectPropertyForAssignment
    ''' <summary>
    ''' Stays Nothing until a checkbox cell changes; read after the form closes.
    ''' </summary>
    Public PropertyID As String
    ''' <summary>
    ''' Written by DoWork on the worker thread and read on the UI thread only in RunWorkerCompleted,
    ''' after the work has ended.
    ''' </summary>
    Dim showProperties As New DataTable
    Dim popup As New frmProcessing
    Dim theMessage As frmMessage

    Private Sub frmSelectPropertyForAssignment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' If an earlier run is still busy, cancellation is requested and no new run starts, so the
        ' user is asked to retry.
        If bcgWorker1.IsBusy = True Then
            bcgWorker1.CancelAsync()

            MsgBox("Please try again ...", MsgBoxStyle.Information, "Property Preview")
        Else

            Dim location As New Point(0, 0)
            Dim center As Point = My.Forms.frmMDIParent.PointToScreen(location)
            ' Centers a 300-pixel square on the MDI parent, e.g. parent at screen x 0 and 1000
            ' wide gives 0 + 500 - 150 = 350.
            Dim x As Integer = center.X + My.Forms.frmMDIParent.Width / 2 - 300 / 2
            Dim y As Integer = center.Y + My.Forms.frmMDIParent.Height / 2 - 300 / 2
            Dim pad As New Point(x, y)

            popup.TopMost = True
            popup.Show()
            popup.Location = pad
            bcgWorker1.RunWorkerAsync()
        End If

    End Sub

    Private Sub bcgWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bcgWorker1.DoWork
        Dim allProperties As New DataTable

        allProperties = BELMETEC.CALMEVIO.BELMETEC.Utilities.getAllProperties("Both")
        ' Clone copies only the columns, so the filtered rows can be added with the same schema.
        showProperties = allProperties.Clone

        For Each row As DataRow In allProperties.Rows

            Dim currentAssignment As New BELMETEC.CALMEVIO.BELMETEC.Assignment

            currentAssignment = BELMETEC.CALMEVIO.BELMETEC.AssignmentDB.getCurrentAssignmentForProperty(row.Item("PropertyID"), "Server")

            ' A property counts as unassigned when its current assignment carries no AssignmentID;
            ' only those rows are kept.
            If currentAssignment.AssignmentID Is Nothing Then
                Dim newRow As DataRow = showProperties.NewRow

                newRow.ItemArray = row.ItemArray

                showProperties.Rows.Add(newRow)
            End If
        Next
    End Sub

    Private Sub bcgWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bcgWorker1.RunWorkerCompleted
        popup.Close()

        ' An exception thrown in DoWork arrives here in e.Error; the popup is already closed by
        ' then.
        If e.Error IsNot Nothing Then
            MsgBox("The properties could not be loaded. Please try again ...", MsgBoxStyle.Exclamation, "Property Preview")
            Return
        End If

        ' With no unassigned properties, the grid stays unbound and no checkbox column is added.
        If showProperties.Rows.Count > 0 Then
            UltraGrid1.DataSource = showProperties
            UltraGrid1.DataBind()
            UltraGrid1.DisplayLayout.Bands(0).Columns("PropertyID").Hidden = True

            UltraGrid1.DisplayLayout.Bands(0).Columns("StreetSuffixID").Hidden = True
            UltraGrid1.DisplayLayout.Bands(0).Columns("CountyID").Hidden = True
            UltraGrid1.DisplayLayout.Bands(0).Columns("tblState.StateID").Hidden = True
            UltraGrid1.DisplayLayout.Bands(0).Columns("tblPropertyAddress.StateID").Hidden = True

            ' The unbound column is appended after the bound columns; VisiblePosition 0 only moves
            ' it to the left on screen and does not change its index.
            UltraGrid1.DisplayLayout.Bands(0).Columns.Add("SelectedProperty", "Select a Property")
            UltraGrid1.DisplayLayout.Bands(0).Columns("SelectedProperty").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox

            UltraGrid1.DisplayLayout.Bands(0).Columns("SelectedProperty").Header.VisiblePosition = 0

            For Each row As UltraGridRow In UltraGrid1.Rows
                row.Cells("SelectedProperty").Value = False
            Next
        End If
    End Sub

    Private Sub UltraGrid1_BeforeCellActivate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CancelableCellEventArgs) Handles UltraGrid1.BeforeCellActivate

        ' Only cells in column index 13 can be activated, which makes every other column
        ' read-only. This relies on the appended checkbox column landing at index 13, meaning the
        ' bound table has thirteen columns.
        If e.Cell.Column.Index = 13 Then

        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub UltraGrid1_CellChange(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles UltraGrid1.CellChange

        ' Reacts only to the checkbox column, found by its header caption.
        If e.Cell.Column.Header.Caption = "Select a Property" Then
            For Each oneRow As UltraGridRow In UltraGrid1.Rows

                ' Clearing every other row's box keeps at most one row checked. PropertyID takes
                ' the ID of the row whose cell just changed.
                If e.Cell.Row.Index <> oneRow.Index Then
                    oneRow.Cells(13).Value = False
                Else
                    PropertyID = e.Cell.Row.Cells("PropertyID").Value
                End If
            Next
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim showMessage As Boolean = False


        Try

            ' Nothing here means no checkbox has been changed since the form opened.
            If PropertyID Is Nothing Then
                theMessage = New frmMessage

                theMessage.BannerText = "Select a Property"
                theMessage.theMessage = "Please select a property - check a check box on the corresponding row"

                Dim location As New Point(0, 0)
                Dim center As Point = Me.PointToScreen(location)
                Dim x As Integer = center.X + Me.Width / 2 - 300 / 2
                Dim y As Integer = center.Y + Me.Height / 2 - 300 / 2
                Dim pad As New Point(x, y)

                theMessage.StartPosition = System.Windows.Forms.FormStartPosition.Manual
                theMessage.Location = pad

                theMessage.ShowDialog()

            Else
                Me.Close()
            End If

        Catch ex As Exception
            ' Any failure is published with the form name, time, stack trace and source, and then
            ' the same selection prompt is shown.
            Dim objErrorMail As New System.Collections.Specialized.NameValueCollection

            objErrorMail.Add("Form Name", Me.Name)
            objErrorMail.Add("Date / Time", Now)
            objErrorMail.Add("Stack Trace", ex.StackTrace)
            objErrorMail.Add("The Source", ex.Source)

            ErrorWriter.Publish(ex, objErrorMail)

            theMessage = New frmMessage

            theMessage.BannerText = "Select a Property"
            theMessage.theMessage = "Please select a property - check a check box on the corresponding row"

            Dim location As New Point(0, 0)
            Dim center As Point = Me.PointToScreen(location)
            Dim x As Integer = center.X + Me.Width / 2 - 300 / 2
            Dim y As Integer = center.Y + Me.Height / 2 - 300 / 2
            Dim pad As New Point(x, y)

            theMessage.StartPosition = System.Windows.Forms.FormStartPosition.Manual
            theMessage.Location = pad

            theMessage.ShowDialog()

        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Marks a cancel with a value that is not a real selection before closing.
        PropertyID = "Canc"
        Me.Close()
    End Sub

    Private Sub frmSelectPropertyForAssignment_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        Try
            ' Closes the processing popup if the form is disposed while it is still showing.
            ' Exceptions are swallowed so disposal does not fail.
            If popup.Visible = True Then
                popup.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
