' Finds other stored properties whose first two address lines match IncomingProperty and lists
' them in a grid where at most one row can be checked. LoadData shows a processing popup and
' starts the background worker. DoWork fills theData and MatchedProperties off the UI thread.
' RunWorkerCompleted then binds the table, closes the popup and hides the control when nothing
' matched. The "Check to Select" caption set on completion is what CellChange looks for, so the
' single-selection rule only applies after a load has finished.
Imports BELMETEC.CALMEVIO.BELMETEC
Imports System.Runtime.InteropServices

Public Class ucPossibleMatches

	Public IncomingProperty As New TheProperty
	''' <summary>
	''' Columns are Checked, theID, Percentage and Address; the same table is reused across loads
	''' and cleared at the start of each DoWork.
	''' </summary>
	Private theData As DataTable = CreateDataTable()
	''' <summary>
	''' Keyed by property ID, holding the matched TheProperty objects from the latest load.
	''' </summary>
	Private MatchedProperties As New Hashtable
    Private popup As New frmProcessing


	''' <summary>
	''' Lists, in the background, the other properties whose street number and street name match
	''' IncomingProperty's; the percentage also counts matching suffix, city and zip.
	''' </summary>
	Public Sub LoadData()
		' Skipping while busy keeps a second run from clearing theData while the first is still
		' filling it.
		If bcgWorker.IsBusy Then Exit Sub
		' A closed form is disposed and cannot be shown again, so a fresh one is made.
		If popup.IsDisposed Then popup = New frmProcessing
		popup.BannerText = "Matching Addresses..."
		popup.Show()
		bcgWorker.RunWorkerAsync()
	End Sub

	''' <summary>
	''' Trimmed, case-insensitive equality; a blank first value never matches, so two properties
	''' that both lack AddressLine2 are not paired.
	''' </summary>
	Private Shared Function SameText(ByVal a As String, ByVal b As String) As Boolean
		Return Trim(a) <> "" AndAlso String.Compare(Trim(a), Trim(b), True) = 0
	End Function

	Private Function CreateDataTable() As DataTable

		Dim t As New DataTable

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
		' Only column 0, the checkbox, can be activated, so other cells stay read-only.
		If e.Cell.Column.Index <> 0 Then
			e.Cancel = True
		End If

	End Sub

	Private Sub UltraGrid1_CellChange(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles UltraGrid1.CellChange


		If e.Cell.Column.Header.Caption = "Check to Select" Then
			Dim aRow As Infragistics.Win.UltraWinGrid.UltraGridRow
			For Each aRow In Me.UltraGrid1.Rows
				' Unchecking every other row keeps at most one row selected.
				If e.Cell.Row.Index <> aRow.Index Then
					aRow.Cells(0).Value = "False"
				End If
			Next
		End If

	End Sub

	Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bcgWorker.DoWork
		theData.Rows.Clear()
		MatchedProperties.Clear()
		Dim a As ThePropertyAddress = IncomingProperty.ThePropertyAddress
		For Each p As TheProperty In ThePropertyDB.getAllProperties()
			Dim b As ThePropertyAddress = p.ThePropertyAddress
			' Excluding the incoming property's own ID keeps it from matching itself.
			If p.ThePropertyID <> IncomingProperty.ThePropertyID AndAlso SameText(a.AddressLine1, b.AddressLine1) AndAlso SameText(a.AddressLine2, b.AddressLine2) Then
				' The two required line matches count as 2 of 5; for example, if suffix and city
				' also match but zip differs, hits is 4 and is formatted as "80%".
				Dim hits As Integer = 2 + If(a.StreetSuffixID = b.StreetSuffixID, 1, 0) + If(SameText(a.City, b.City), 1, 0) + If(SameText(a.Zip, b.Zip), 1, 0)
				theData.Rows.Add(False, p.ThePropertyID, Format(hits / 5, "0%"), b.AddressLine1 & " " & b.AddressLine2 & ", " & b.City & " " & b.Zip)
				MatchedProperties(p.ThePropertyID) = p
			End If
		Next
	End Sub

	Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bcgWorker.RunWorkerCompleted

		popup.Close()
		UltraGrid1.DataSource = theData
		UltraGrid1.DisplayLayout.Bands(0).Columns("Checked").Header.Caption = "Check to Select"
		UltraGrid1.DisplayLayout.Bands(0).Columns("theID").Hidden = True
		' The control appears only when at least one match exists.
		Me.Visible = theData.Rows.Count > 0
	End Sub

	Private Sub ucPossibleMatches_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
		' Errors while closing the popup during disposal are ignored.
		Try

            If popup.Visible Then
                popup.Close()

            End If


		Catch ex As Exception

		End Try

	End Sub
End Class
