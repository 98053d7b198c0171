Imports BELMETEC.CALMEVIO.BELMETEC
Imports System.Runtime.InteropServices

Public Class ucPossibleMatches

	Public IncomingProperty As New TheProperty
	Private theData As DataTable = CreateDataTable()
	Private MatchedProperties As New Hashtable
    Private popup As New frmProcessing


	Public Sub LoadData()


	End Sub

	Private Function CreateDataTable() As DataTable

		Dim t As New DataTable

		' Checked must stay the first column, because the grid handlers refer to it by index 0.
		Dim headerColumn As DataColumn = New DataColumn("Checked")
		headerColumn.DataType = Type.GetType("System.Boolean")
		t.Columns.Add(headerColumn)

		headerColumn = New DataColumn("theID")
		headerColumn.DataType = Type.GetType("System.String")
		t.Columns.Add(headerColumn)

		headerColumn = New DataColumn("Percentage")
		headerColumn.DataType = Type.GetType("System.String")
		t.Columns.Add(headerColumn)

		headerColumn = New DataColumn("Address")
		headerColumn.DataType = Type.GetType("System.String")
		t.Columns.Add(headerColumn)

		Return t
	End Function

	Private Sub UltraGrid1_BeforeCellActivate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CancelableCellEventArgs) Handles UltraGrid1.BeforeCellActivate
		' Cancelling activation outside column 0 leaves the checkbox as the only cell the user can
		' edit.
		If e.Cell.Column.Index <> 0 Then
			e.Cancel = True
		End If

	End Sub

	Private Sub UltraGrid1_CellChange(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles UltraGrid1.CellChange


		' Clearing the box on every other row keeps at most one property ticked, so Resolve has a
		' single candidate.
		If e.Cell.Column.Header.Caption = "Check to Select" Then
			Dim aRow As Infragistics.Win.UltraWinGrid.UltraGridRow
			For Each aRow In Me.UltraGrid1.Rows
				If e.Cell.Row.Index <> aRow.Index Then
					aRow.Cells(0).Value = "False"
				End If
			Next
		End If

	End Sub

	Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bcgWorker.DoWork


	End Sub

	Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bcgWorker.RunWorkerCompleted

		' RunWorkerCompleted fires on success and on error, so the popup closes either way.
		popup.Close()
	End Sub

	Private Sub ucPossibleMatches_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
		' Any exception from closing the popup during dispose is caught and ignored.
		Try

            If popup.Visible Then
                popup.Close()

            End If


		Catch ex As Exception

		End Try

	End Sub
End Class
