''' <summary>
''' Shows one property as a user control, with checkboxes to import or overwrite the property and a
''' grid of its assessments, each row carrying its own Import Assessment and Overwrite Assessment
''' cells. The host calls loadAssessments to bind a table. That call sets which cells each row may
''' edit and grows the control to fit the grid, and ExpandCollapse later hides or shows the grid by
''' the height kept in newGridSize. CheckAll and UnCheckAll choose between the property helpers and
''' the row helpers from overwriteAllChecked and allowImportProperty, so the host should set those
''' flags before calling them. Checkbox and cell events keep importProperty and overwriteProperty in
''' step with the boxes, and checking an assessment also checks the property or asks the user about
''' overwriting it.
''' </summary>
Public Class ucPropertyView
    Public PropertyID As String
    Public APropertyID As String
    Public AssessmentID As String
    Public streetAddress As String
    Public fileReference As String
    Public recordOfDateExisting As String
    Public dateOfLastMod As String
    Public showOverwriteProperty As String
    ''' <summary>
    ''' Height added to the control for the grid, and the amount ExpandCollapse takes away on
    ''' collapse; zero means the control did not grow.
    ''' </summary>
    Public newGridSize As Integer = 0
    ''' <summary>
    ''' Mirrors cbOverwriteProperty only while that box has AutoCheck on.
    ''' </summary>
    Public overwriteProperty As Boolean
    Public allowImportProperty As Boolean
    Public importProperty As Boolean
    Public checkAllChecked As Boolean = False
    Public overwriteAllChecked As Boolean = False
    ''' <summary>
    ''' Confirmation dialog built each time it is needed in CellChange and disposed after it closes.
    ''' </summary>
    Private theConfirm As frmConfirm
    Public PropertyAndAssessmentDataSet As DataSet
    Private Sub ucPropertyView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The grid height is the row height times the row count, plus the header height plus 2;
        ' for 3 rows and a 20-pixel header that is 66 + 20 + 2 = 88.
        UltraGrid1.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        UltraGrid1.DisplayLayout.Override.DefaultRowHeight = 22
        UltraGrid1.Size = New Size(UltraGrid1.Size.Width, (UltraGrid1.DisplayLayout.Override.DefaultRowHeight * UltraGrid1.DisplayLayout.Rows.Count) + UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.SizeResolved.Height + 2)
        ' The control grows only when the grid no longer fits, and the 10-pixel margin is included
        ' in newGridSize so a collapse removes the same amount.
        If UltraGrid1.Size.Height > Me.Height Then
            newGridSize = UltraGrid1.Size.Height + 10
            Me.Height = Me.Height + newGridSize
        End If
    End Sub
    Public Sub ExpandCollapse()
        ' Collapsing subtracts newGridSize, so the value must still match what was last added.
        If UltraGrid1.Visible Then
            Me.Height = Me.Height - newGridSize
            UltraGrid1.Visible = False
            btnExpandCollapse.Text = "+"
        Else
            newGridSize = Me.Height
            UltraGrid1.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
            UltraGrid1.DisplayLayout.Override.DefaultRowHeight = 22
            UltraGrid1.Size = New Size(UltraGrid1.Size.Width, (UltraGrid1.DisplayLayout.Override.DefaultRowHeight * UltraGrid1.DisplayLayout.Rows.Count) + UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.SizeResolved.Height + 2)
            ' On expand the recomputed grid height replaces newGridSize, so the next collapse
            ' removes exactly what this branch adds.
            newGridSize = UltraGrid1.Size.Height
            Me.Height = Me.Height + newGridSize
            UltraGrid1.Visible = True
            btnExpandCollapse.Text = "-"
        End If
    End Sub
    Private Sub ucPropertyView_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        Me.BackColor = Color.FromArgb(209, 236, 253)
    End Sub
    Private Sub ucPropertyView_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        Me.BackColor = Color.Gainsboro
    End Sub
    Public Sub CheckAll()
        ' In overwrite-all mode, when the property itself cannot be imported, every row is
        ' switched to overwrite; otherwise the property and the new rows are marked for import.
        If overwriteAllChecked = True And allowImportProperty = False Then
            checkAllAssessmentOverwrites()
        Else
            checkAllProperty()
            checkAllAssessment()
        End If
    End Sub
    Public Sub UnCheckAll()
        ' In this mode both the overwrite and the import cells are cleared on every data row.
        If overwriteAllChecked = False And allowImportProperty = False Then
            unCheckAllAssessmentOverwrites()
            Dim ourRow As Infragistics.Win.UltraWinGrid.UltraGridRow
            For Each ourRow In UltraGrid1.Rows.GetRowEnumerator(Infragistics.Win.UltraWinGrid.GridRowType.DataRow, Nothing, Nothing)
                If ourRow.Cells.Item("Import Assessment").Value = True Then
                    ourRow.Cells.Item("Import Assessment").Value = False
                End If
            Next
        Else
            UnCheckAllProperty()
            UnCheckAllAssessment()
        End If
    End Sub
    Public Sub checkAllProperty()
        If allowImportProperty = True Then
            ' Setting CheckState raises CheckedChanged, but importProperty is also set here
            ' because that handler does nothing while AutoCheck is off.
            If cbImportProperty.CheckState = CheckState.Unchecked Then
                cbImportProperty.CheckState = CheckState.Checked
            End If
            importProperty = True
        End If
    End Sub
    Public Sub UnCheckAllProperty()
        ' Unlike checkAllProperty, this runs whatever the value of allowImportProperty.
        If cbImportProperty.CheckState = CheckState.Checked Then
            cbImportProperty.CheckState = CheckState.Unchecked
        End If
        importProperty = False
    End Sub
    Public Sub checkAllAssessment()
        Dim ourRow As Infragistics.Win.UltraWinGrid.UltraGridRow
        For Each ourRow In UltraGrid1.Rows.GetRowEnumerator(Infragistics.Win.UltraWinGrid.GridRowType.DataRow, Nothing, Nothing)
            ' Only rows with no existing copy (ShowAssessmentOverwrite False) are marked; rows
            ' that already exist keep their current cells.
            If ourRow.Cells.Item("ShowAssessmentOverwrite").Value = False Then
                ourRow.Cells.Item("Import Assessment").Value = True
                ourRow.Cells.Item("Overwrite Assessment").Value = False
            End If
        Next
    End Sub
    Public Sub checkAllAssessmentOverwrites()
        Dim ourRow As Infragistics.Win.UltraWinGrid.UltraGridRow
        For Each ourRow In UltraGrid1.Rows.GetRowEnumerator(Infragistics.Win.UltraWinGrid.GridRowType.DataRow, Nothing, Nothing)

            ' The mode flags are checked again for each row; when they hold, every data row is set
            ' to overwrite whether or not it exists.
            If overwriteAllChecked = True AndAlso allowImportProperty = False Then
                ourRow.Cells.Item("Import Assessment").Value = False
                ourRow.Cells.Item("Overwrite Assessment").Value = True
            End If
        Next
    End Sub
    Public Sub UnCheckAllAssessment()
        Dim ourRow As Infragistics.Win.UltraWinGrid.UltraGridRow
        For Each ourRow In UltraGrid1.Rows.GetRowEnumerator(Infragistics.Win.UltraWinGrid.GridRowType.DataRow, Nothing, Nothing)
            ' A row set to overwrite only loses its overwrite mark on this pass, and its import
            ' cell stays as it is.
            If ourRow.Cells.Item("Overwrite Assessment").Value = False Then
                ourRow.Cells.Item("Import Assessment").Value = False
            Else
                ourRow.Cells.Item("Overwrite Assessment").Value = False
            End If
        Next
    End Sub
    Public Sub unCheckAllAssessmentOverwrites()
        Dim ourRow As Infragistics.Win.UltraWinGrid.UltraGridRow
        For Each ourRow In UltraGrid1.Rows.GetRowEnumerator(Infragistics.Win.UltraWinGrid.GridRowType.DataRow, Nothing, Nothing)
            ' Clears overwrite on all data rows, but only in the same mode CheckAll uses for
            ' overwrites.
            If overwriteAllChecked = False AndAlso allowImportProperty = False Then
                ourRow.Cells.Item("Overwrite Assessment").Value = False
            End If
        Next
    End Sub
    Public Sub ImportCheckedAssessments()
    End Sub
    Private Sub btnExpandCollapse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExpandCollapse.Click
        ExpandCollapse()
    End Sub
    Public Sub loadAssessments(ByVal assessmentTable As DataTable)
        ' The old grid height is kept so the control can be sized by how much the grid grew after
        ' binding.
        Dim ultraGridHeight As Integer = UltraGrid1.Height
        Dim ultraGridNewHeight As Integer = 0
        UltraGrid1.DataSource = assessmentTable
        UltraGrid1.DataBind()
        Dim i As Integer = 0
        Dim ourRow As Infragistics.Win.UltraWinGrid.UltraGridRow
        ' The counter i indexes UltraGrid1.Rows in step with the enumerator, so it relies on data
        ' rows coming in top-level order.
        For Each ourRow In UltraGrid1.Rows.GetRowEnumerator(Infragistics.Win.UltraWinGrid.GridRowType.DataRow, Nothing, Nothing)
            ' A cell 10 text of "True" marks an existing row: cell 0 is locked and cell 7 can be
            ' edited, while new rows get the opposite.
            If UltraGrid1.Rows(i).Cells(10).Text = "True" Then ' Existing Assessment Row
                UltraGrid1.Rows(i).Cells(0).Activation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
                UltraGrid1.Rows(i).Cells(0).Activation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
                UltraGrid1.Rows(i).Cells(7).Activation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
                UltraGrid1.Rows(i).Cells(7).Activation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
            Else ' New Assessment Row
                UltraGrid1.Rows(i).Cells(0).Activation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
                UltraGrid1.Rows(i).Cells(0).Activation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
                UltraGrid1.Rows(i).Cells(7).Activation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
                UltraGrid1.Rows(i).Cells(7).Activation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
            End If
            i = i + 1
        Next
        i = 0
        ultraGridNewHeight = UltraGrid1.Height
        ' The control is first set to a base of 29 pixels plus the grid's growth, and the grid
        ' height is then recomputed from the row count.
        Me.Height = 29 + (ultraGridNewHeight - ultraGridHeight)
        ultraGridNewHeight = Me.Height
        UltraGrid1.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        UltraGrid1.DisplayLayout.Override.DefaultRowHeight = 22
        UltraGrid1.Size = New Size(UltraGrid1.Size.Width, (UltraGrid1.DisplayLayout.Override.DefaultRowHeight * UltraGrid1.DisplayLayout.Rows.Count) + UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.SizeResolved.Height + 2)
        ultraGridNewHeight = UltraGrid1.Size.Height
        ' The expand button is shown only when the grid is taller than the control; otherwise
        ' newGridSize is 0 so ExpandCollapse has nothing to subtract.
        If ultraGridNewHeight > Me.Height Then
            Me.Height = Me.Height + (ultraGridNewHeight + 10)
            newGridSize = ultraGridNewHeight + 10
            btnExpandCollapse.Visible = True
        Else
            newGridSize = 0
            btnExpandCollapse.Visible = False
        End If
        Dim ourColumn As Infragistics.Win.UltraWinGrid.UltraGridColumn
        ' Renames the bound column's header for display only; the column key stays the same.
        For Each ourColumn In UltraGrid1.DisplayLayout.Bands(0).Columns
            If ourColumn.Header.Caption = "Date of Assessment" Then
                ourColumn.Header.Caption = "Inspection Date"
            End If
        Next
    End Sub
    Private Sub cbImportProperty_MouseMove(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbImportProperty.MouseMove
        ' AutoCheck off means the host has locked this box, so the tooltip explains why instead of
        ' offering the action.
        If cbImportProperty.AutoCheck = False Then
            ToolTip.Enabled = True
            ToolTip.ToolTipTitle = "This property already exists in the database. To import it, check the Overwrite box."
        Else
            ToolTip.Enabled = True
            ToolTip.ToolTipTitle = "Import this Property"
        End If
    End Sub
    Private Sub cbOverwriteProperty_MouseMove(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbOverwriteProperty.MouseMove
        If cbOverwriteProperty.AutoCheck = False Then
            ToolTip.Enabled = True
            ToolTip.ToolTipTitle = "This property does not exist in the database. To import it, check the Import box."
        Else
            ToolTip.Enabled = True
            ToolTip.ToolTipTitle = "Overwrite this property"
        End If
    End Sub
    Private Sub ultraGrid1_InitializeRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles UltraGrid1.InitializeRow
        ' Runs for each row as it binds: existing rows may only be overwritten, and new rows have
        ' overwrite disabled and forced False.
        If e.Row.Cells.Item("ShowAssessmentOverwrite").Value = True Then
            e.Row.Cells.Item("Import Assessment").Activation = Infragistics.Win.UltraWinGrid.Activation.Disabled
            e.Row.ToolTipText = "This assessment already exists in the database. To import it, check the Overwrite box."
        Else
            e.Row.ToolTipText = "Import Assessment"
            e.Row.Cells.Item("Overwrite Assessment").Activation = Infragistics.Win.UltraWinGrid.Activation.Disabled
            e.Row.Cells.Item("Overwrite Assessment").Value = False
        End If
    End Sub
    Private Sub ultraGrid1_CellChange(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles UltraGrid1.CellChange
        If e.Cell.Column.Key = "Import Assessment" Then
            If e.Cell.Column.IsReadOnly = False Then
                ' CellChange fires before the edit is committed, so the pending value is read from
                ' the editor text rather than from the cell.
                If cbImportProperty.CheckState = CheckState.Unchecked And e.Cell.Column.Editor.CurrentEditText = "True" Then
                    If allowImportProperty = True Then
                        cbImportProperty.CheckState = CheckState.Checked
                    Else
                        theConfirm = New frmConfirm
                        theConfirm.BannerText = "Import SDE Data"
                        theConfirm.bt1Text = "Yes"
                        theConfirm.bt2Text = "No"
                        theConfirm.theQuestion = "Do you want to overwrite the existing Property Data for this Assessment?"
                        ' The dialog is placed relative to the parent's centre; for a parent at
                        ' screen point (100,50) sized 800x600 this gives (100+400-150, 50+300-150)
                        ' = (350,200).
                        Dim mainFormLocation As Point = ParentForm.PointToScreen(New Point(0, 0))
                        Dim xCoord As Integer = CType((mainFormLocation.X + (ParentForm.Width / 2)) - 150, Integer)
                        Dim yCoord As Integer = CType((mainFormLocation.Y + (ParentForm.Height / 2)) - 150, Integer)
                        Dim formPoint As New System.Drawing.Point(xCoord, yCoord)
                        theConfirm.Location = formPoint
                        theConfirm.ShowDialog()
                        ' The user's answer sets the overwrite box, which in turn updates
                        ' overwriteProperty through its CheckedChanged handler.
                        If (theConfirm.theResult = True) Then
                            cbOverwriteProperty.CheckState = CheckState.Checked
                        Else
                            cbOverwriteProperty.CheckState = CheckState.Unchecked
                        End If
                        theConfirm.Dispose()
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub cbImportProperty_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbImportProperty.CheckedChanged
        ' Runs only when the user can toggle the box, so changes made by the host while AutoCheck
        ' is off leave the rows alone.
        If (cbImportProperty.AutoCheck = True) Then
            ' CheckState converts to Boolean with Unchecked as False and both Checked and
            ' Indeterminate as True.
            Dim bCheckedState As Boolean = cbImportProperty.CheckState
            If bCheckedState = True Then
                importProperty = True
            Else
                importProperty = False
                ' Unchecking the property also clears the import cell on every top-level row,
                ' because assessments are not imported without their property.
                Dim Row As Infragistics.Win.UltraWinGrid.UltraGridRow
                Dim rowEnum As Infragistics.Win.UltraWinGrid.RowEnumerator
                rowEnum = Me.UltraGrid1.Rows.GetEnumerator
                While rowEnum.MoveNext
                    Row = rowEnum.Current
                    If (Row.Band.Index = 0) Then
                        If (Row.Cells.Item("Import Assessment").Value = True) Then
                            Row.Cells.Item("Import Assessment").Value = False
                        End If
                    End If
                End While
            End If
        End If
    End Sub
    Private Sub cbOverwriteProperty_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbOverwriteProperty.CheckedChanged
        If (cbOverwriteProperty.AutoCheck = True) Then
            ' Copies Checked directly, so an indeterminate state counts as overwrite.
            overwriteProperty = cbOverwriteProperty.Checked
        End If
    End Sub
End Class
