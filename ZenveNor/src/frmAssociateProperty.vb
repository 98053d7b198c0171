''' <summary>
''' A picker dialog that lists the properties for a structure type in a grid and returns the user's
''' choice through PropertyID. The caller sets StructureType before the form loads. Load fills the
''' grid and adds a checkbox column. CellChange keeps at most one box checked and records that row's
''' ID, and the buttons close the form. PropertyID ends as a row's ID, as "New" when no properties
''' exist or the user opts out, or as "CancThis" when the form closes with nothing chosen.
''' </summary>
Public Class frmAssociateProperty
    Public StructureType As String
    Public PropertyID As String
    Private theMessage As frmMessage
    Private Sub frmAssociateProperty_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing with no row checked, including through the window's close box, reports a cancel,
        ' so the caller never reads Nothing.
        If PropertyID Is Nothing Then
            PropertyID = "CancThis"
        End If
    End Sub
    Private Sub frmAssociateProperty_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The default-values option starts unchecked and is enabled only when at least one default
        ' value record exists.
        cbdvLoadDefaultValues.CheckState = CheckState.Unchecked
        Dim dvCol As BELMETEC.CALMEVIO.BELMETEC.DefaultValuesCollection = BELMETEC.CALMEVIO.BELMETEC.DefaultValuesDB.getAllDefaultValues
        If dvCol.Count = 0 Then
            'nothing there, so disable this
            cbdvLoadDefaultValues.Enabled = False
        Else
            cbdvLoadDefaultValues.Enabled = True
        End If

        Dim tmpDataTable As New DataTable
        tmpDataTable = BELMETEC.CALMEVIO.BELMETEC.Utilities.getAllProperties(Me.StructureType)
        If tmpDataTable.Rows.Count > 0 Then
            UltraGrid1.DataSource = tmpDataTable
            UltraGrid1.DataBind()
            ' The ID columns are hidden. The two StateID columns are addressed by their
            ' table-qualified names.
            UltraGrid1.DisplayLayout.Bands(0).Columns("PropertyID").Hidden = True
            UltraGrid1.DisplayLayout.Bands(0).Columns("StreetSuffixID").Hidden = True
            UltraGrid1.DisplayLayout.Bands(0).Columns("CountyID").Hidden = True

            UltraGrid1.DisplayLayout.Bands(0).Columns("tblState.StateID").Hidden = True

            UltraGrid1.DisplayLayout.Bands(0).Columns("tblPropertyAddress.StateID").Hidden = True

            ' BeforeCellActivate and CellChange find this column by index 12, so that index must
            ' still match if the query's column set changes.
            UltraGrid1.DisplayLayout.Bands(0).Columns.Add("SelectedProperty", "Select a Property")
            UltraGrid1.DisplayLayout.Bands(0).Columns("SelectedProperty").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox
            UltraGrid1.DisplayLayout.Bands(0).Columns("SelectedProperty").Header.VisiblePosition = 0

            Dim row As Infragistics.Win.UltraWinGrid.UltraGridRow
            For Each row In UltraGrid1.Rows
                row.Cells("SelectedProperty").Value = False
            Next
        Else
            ' With no properties to pick, the form returns "New" and closes while it is still
            ' loading.
            PropertyID = "New"
            Me.Close()
        End If
    End Sub

    Private Sub btSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSelected.Click
        Try
            ' PropertyID is Nothing when no box is checked, so Length throws and the Catch shows
            ' the same prompt.
            If PropertyID.Length < 1 Then
                Dim tl As Point
                Dim tl1 As Point = Me.PointToScreen(New Point(0, 0))
                ' The prompt's top-left corner sits 150 pixels up and left of the form's centre.
                ' For example, a form at screen (100,200) sized 800x600 gives (350,350).
                Dim x1 As Integer = tl1.X + (Me.Width / 2) - 150
                Dim y1 As Integer = tl1.Y + (Me.Height / 2) - 150
                tl = New System.Drawing.Point(x1, y1)
                theMessage = New frmMessage
                theMessage.BannerText = "Pick a Property"
                theMessage.theMessage = "Please select a property - check a check box on the corresponding row."
                theMessage.StartPosition = FormStartPosition.Manual
                theMessage.Location = tl
                theMessage.ShowDialog()
            Else
                Me.Close()
            End If
        Catch ex As Exception
            Dim tmp As Point
            Dim tmp1 As Point = Me.PointToScreen(New Point(0, 0))
            Dim x1 As Integer = tmp1.X + (Me.Width / 2) - 150
            Dim y1 As Integer = tmp1.Y + (Me.Height / 2) - 150
            tmp = New System.Drawing.Point(x1, y1)
            theMessage = New frmMessage
            theMessage.BannerText = "Pick a Property"
            theMessage.theMessage = "Please select a property - check a check box on the corresponding row."
            theMessage.StartPosition = FormStartPosition.Manual
            theMessage.Location = tmp
            theMessage.ShowDialog()
        End Try
    End Sub

    Private Sub btNoSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNoSelection.Click
        PropertyID = "New"
        Me.Close()
    End Sub

    Private Sub UltraGrid1_BeforeCellActivate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CancelableCellEventArgs) Handles UltraGrid1.BeforeCellActivate
        'used to disallow editing for every column except selection
        Dim theCellColumn As Integer = e.Cell.Column.Index
        ' Cancelling activation on every other column leaves only the checkbox cells editable.
        If theCellColumn <> 12 Then
            e.Cancel = True
        End If
    End Sub

    Private Sub UltraGrid1_CellChange(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles UltraGrid1.CellChange
        'allow ONE only so test if a users wants to change any check boxes and disallow if necessary
        If e.Cell.Column.Header.Caption = "Select a Property" Then
            Dim row As Infragistics.Win.UltraWinGrid.UltraGridRow
            For Each row In UltraGrid1.Rows
                ' Every other row is unchecked, which keeps the choice to one row.
                If e.Cell.Row.Index <> row.Index Then
                    row.Cells(12).Value = False
                ElseIf CBool(e.Cell.Text) Then
                    'its the one, so get the propertyID
                    PropertyID = e.Cell.Row.Cells("PropertyID").Value
                Else
                    ' Unchecking the chosen row clears the selection, so Selected prompts again
                    ' and closing reports a cancel.
                    PropertyID = Nothing
                End If
            Next
        End If
    End Sub
End Class
