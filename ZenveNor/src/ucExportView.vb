' A user control that shows one property with a collapsible grid of its assessments and check
' boxes choosing what to export. Collapsed, the control is 29 pixels high. Expanding sizes the
' grid to fit its rows and grows the control by that height, which is kept in newGridSize so the
' button click can subtract it again. The exportProperty flag follows cbExportProperty: ticking an
' assessment checks the property, and unchecking the property clears the first cell of each row
' whose sixth cell matches PropertyID.
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Public Class ucExportView

#Region "Shared Variables"
    Public PropertyID As String
    Public APropertyID As String
    Public AssessmentID As String
    Public streetAddress As String
    Public fileReference As String
    Public recordOfDateExisting As String
    Public dateOfLastMod As String
    Public showOverwriteProperty As String
    ''' <summary>
    ''' Grid height last added to the control. The expand code adds it and btnExpandCollapse_Click
    ''' subtracts it, so it must still hold that height when the click collapses the control.
    ''' </summary>
    Public newGridSize As Integer = 0
    Public overwriteProperty As Boolean
    Public allowExportProperty As Boolean
    ''' <summary>
    ''' Kept in step with cbExportProperty by every method that changes the box, and also by its
    ''' CheckedChanged handler.
    ''' </summary>
    Public exportProperty As Boolean
    Private theConfirm As frmConfirm
    Public PropertyAndAssessmentDataSet As DataSet

#End Region

    Public Sub New()
        InitializeComponent()
        AddHandler UltraGrid1.MouseEnterElement, AddressOf ultraGrid1_MouseEnterElement
    End Sub

    Public Sub ExpandCollapse()
        If UltraGrid1.Visible = True Then
            ' This collapse sets the height straight to 29 rather than subtracting newGridSize, so
            ' it ends at the same height whatever was added before.
            If Me.Height <> 29 Then
                Me.Height = 29
                UltraGrid1.Visible = False
                btnExpandCollapse.Text = "+"
            End If
        Else
            newGridSize = Me.Height

            ' With row borders removed, the grid is sized from the 24-pixel row height and the
            ' header alone.
            UltraGrid1.DisplayLayout.Override.BorderStyleRow = UIElementBorderStyle.None

            UltraGrid1.DisplayLayout.Override.DefaultRowHeight = 24

            ' Height is rows times 24, plus the header, plus 2. For example, 3 rows under a
            ' 20-pixel header give 72 + 20 + 2 = 94.
            UltraGrid1.Size() = New Size(UltraGrid1.Size.Width,
                               (UltraGrid1.DisplayLayout.Override.DefaultRowHeight * UltraGrid1.DisplayLayout.Rows.Count) _
                               + UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.SizeResolved.Height + 2)

            Me.newGridSize = UltraGrid1.Size.Height

            ' Adds the grid's height to the control's current height, so the control grows by
            ' exactly the grid's height.
            Me.Height = Me.Height + newGridSize
            UltraGrid1.Visible = True
            btnExpandCollapse.Text = "-"

        End If
    End Sub
    Private Sub ucExportView_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        newGridSize = Me.Height

        Me.UltraGrid1.DisplayLayout.Override.BorderStyleRow = UIElementBorderStyle.None

        Me.UltraGrid1.DisplayLayout.Override.DefaultRowHeight = 24

        Me.UltraGrid1.Size() = New Size(Me.UltraGrid1.Size.Width,
                           (Me.UltraGrid1.DisplayLayout.Override.DefaultRowHeight * Me.UltraGrid1.DisplayLayout.Rows.Count) _
                           + UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.SizeResolved.Height + 2)

        newGridSize = UltraGrid1.Size.Height
        ' The control grows only when the fitted grid is taller than the control's height at load.
        If newGridSize > Me.Height Then
            Me.Height = Me.Height + newGridSize
        End If
    End Sub
    ''' <summary>
    ''' One handler for the control and its labels and picture, so the highlight holds while the
    ''' pointer moves between them.
    ''' </summary>
    Private Sub ucExportView_MouseEnter(sender As Object, e As EventArgs) Handles lblOwnersName.MouseEnter, lblPropertyAddress.MouseEnter, lblCity.MouseEnter, lblCounty.MouseEnter, Me.MouseEnter, pbStructureType.MouseEnter
        Me.BackColor = Color.FromArgb(209, 236, 253)
    End Sub

    Private Sub ucExportView_MouseLeave(sender As Object, e As EventArgs) Handles lblOwnersName.MouseLeave, lblPropertyAddress.MouseLeave, lblCity.MouseLeave, lblCounty.MouseLeave, Me.MouseLeave, pbStructureType.MouseLeave
        Me.BackColor = Color.Gainsboro
    End Sub
    Private Sub pbStructureType_MouseHover(sender As Object, e As EventArgs) Handles pbStructureType.MouseHover
        ' Both spellings of the non-residential text get the same title. Any other text leaves the
        ' previous title in place.
        If lblStructureType.Text = "Residential" Then
            ToolTipStructureType.ToolTipTitle = "Residential"
        ElseIf lblStructureType.Text = "NonResidential" Or lblStructureType.Text = "Non-Residential" Then
            ToolTipStructureType.ToolTipTitle = "Non-Residential"
        End If
    End Sub
    Private Sub btnExpandCollapse_Click(sender As Object, e As EventArgs) Handles btnExpandCollapse.Click
        If UltraGrid1.Visible = True Then
            ' Undoes the growth recorded in newGridSize by the last expand or by loadAssessments.
            Me.Height = Me.Height - newGridSize
            UltraGrid1.Visible = False
            btnExpandCollapse.Text = "+"
        Else
            newGridSize = Me.Height

            UltraGrid1.DisplayLayout.Override.BorderStyleRow = UIElementBorderStyle.None

            UltraGrid1.DisplayLayout.Override.DefaultRowHeight = 24

            UltraGrid1.Size() = New Size(UltraGrid1.Size.Width,
                               (UltraGrid1.DisplayLayout.Override.DefaultRowHeight * UltraGrid1.DisplayLayout.Rows.Count) _
                               + UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.SizeResolved.Height + 2)

            Me.newGridSize = UltraGrid1.Size.Height

            Me.Height = Me.Height + newGridSize
            UltraGrid1.Visible = True
            btnExpandCollapse.Text = "-"
        End If
    End Sub
    ''' <summary>
    ''' Ticks the first cell of every data row whose sixth cell equals PropertyID, and checks the
    ''' property box if it was unchecked. A grid with no rows still checks the property box.
    ''' </summary>
    Public Sub CheckAll()

        For Each row As UltraGridRow In Me.UltraGrid1.DisplayLayout.Bands(0).GetRowEnumerator(GridRowType.DataRow)
            If row.Cells(5).Value = PropertyID Then

                row.Cells(0).Value = True
                If cbExportProperty.CheckState = CheckState.Unchecked Then
                    cbExportProperty.CheckState = CheckState.Checked
                    exportProperty = True
                End If
            End If

        Next

        If Me.UltraGrid1.Rows.Count = 0 Then
            If cbExportProperty.CheckState = CheckState.Unchecked Then
                cbExportProperty.CheckState = CheckState.Checked
                exportProperty = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Clearing the box raises cbExportProperty_CheckedChanged, which also clears the first cell of
    ''' matching assessment rows.
    ''' </summary>
    Public Sub UnCheckAll()
        UnCheckAllProperty()
    End Sub
    Public Sub UnCheckAllProperty()
        If cbExportProperty.CheckState = CheckState.Checked Then
            cbExportProperty.CheckState = CheckState.Unchecked
        End If
        exportProperty = False
    End Sub
    Public Sub loadAssessments(assessmentTable As DataTable)
        Dim origHeight As Integer = Me.UltraGrid1.Height
        Dim newHeight As Integer = 0

        UltraGrid1.DataSource = assessmentTable
        Me.UltraGrid1.DataBind()

        newHeight = UltraGrid1.Height
        ' Shifts the control's height by however much binding changed the grid's height.
        Me.Height = Me.Height + (newHeight - origHeight)

        ' Resets the control to its 29-pixel collapsed height and then measures the grid with the
        ' same formula that expanding uses.
        If Me.Height <> 29 Then
            Me.Height = 29
            newHeight = Me.Height

            UltraGrid1.DisplayLayout.Override.BorderStyleRow = UIElementBorderStyle.None

            UltraGrid1.DisplayLayout.Override.DefaultRowHeight = 24

            UltraGrid1.Size() = New Size(UltraGrid1.Size.Width,
                               (UltraGrid1.DisplayLayout.Override.DefaultRowHeight * UltraGrid1.DisplayLayout.Rows.Count) _
                               + UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.SizeResolved.Height + 2)

            newHeight = UltraGrid1.Size.Height
            ' The expand button is shown only when the fitted grid is taller than 29 pixels. When
            ' it is, newGridSize is set so that a later collapse can subtract it.
            If newHeight > Me.Height Then
                Me.Height = Me.Height + newHeight
                newGridSize = newHeight
                btnExpandCollapse.Visible = True
            Else
                btnExpandCollapse.Visible = False
            End If
        End If

        'Changes grid label from  assessment date to inspection date
        For Each Item As UltraGridColumn In UltraGrid1.DisplayLayout.Bands(0).Columns
            If Item.Header.Caption = "Assessment Date" Then
                Item.Header.Caption = "Inspection Date"
            End If
        Next
    End Sub
    Private Sub ultraGrid1_CellChange(sender As Object, e As CellEventArgs) Handles UltraGrid1.CellChange
        If e.Cell.Column.Key = "Export Assessment" Then
            If e.Cell.Column.IsReadOnly = False Then
                ' Reads the editor's pending text, since this handler runs while the edit is still
                ' in progress. Ticking any editable assessment box turns on export for the
                ' property, but unticking one leaves the property checked.
                If cbExportProperty.CheckState = CheckState.Unchecked And e.Cell.Column.Editor.CurrentEditText = "True" Then
                    cbExportProperty.CheckState = CheckState.Checked
                    exportProperty = True
                End If
            End If
        End If

    End Sub
    Private Sub cbExportProperty_MouseMove(sender As Object, e As EventArgs) Handles cbExportProperty.MouseMove
        ' The title is set only while the box can be toggled by clicking.
        If cbExportProperty.AutoCheck = True Then
            Me.ToolTip.Enabled = True
            Me.ToolTip.ToolTipTitle = "Export this Property"
        End If
    End Sub
    ''' <summary>
    ''' The grid shares the ToolTip manager with the property check box; over an assessment's
    ''' export box it names that box, elsewhere in the grid it stays quiet.
    ''' </summary>
    Private Sub ultraGrid1_MouseEnterElement(ByVal sender As Object, ByVal e As Infragistics.Win.UIElementEventArgs)
        ' GetContext returns Nothing over parts of the grid that are not inside a cell, such as
        ' headers and empty space.
        Dim cell As UltraGridCell = e.Element.GetContext(GetType(UltraGridCell))
        Me.ToolTip.Enabled = cell IsNot Nothing AndAlso cell.Column.Key = "Export Assessment"
        Me.ToolTip.ToolTipTitle = "Export this Assessment"
    End Sub
    ''' <summary>
    ''' This also runs when the box is changed in code by CheckAll, UnCheckAllProperty or the
    ''' cell-change handler, so exportProperty ends up matching the box in every case.
    ''' </summary>
    Private Sub cbExportProperty_CheckedChanged(sender As Object, e As EventArgs) Handles cbExportProperty.CheckedChanged
        If cbExportProperty.CheckState = CheckState.Unchecked Then
            exportProperty = False
            ' Unchecking the property also clears the first cell of each data row whose sixth cell
            ' equals PropertyID, so no assessment stays marked for export without its property.
            For Each row As UltraGridRow In Me.UltraGrid1.DisplayLayout.Bands(0).GetRowEnumerator(GridRowType.DataRow)
                If row.Cells(5).Value = PropertyID Then
                    row.Cells(0).Value = False
                    exportProperty = False
                End If
            Next
        Else
            exportProperty = True
        End If

    End Sub
End Class
