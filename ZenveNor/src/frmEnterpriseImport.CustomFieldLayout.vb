' Moves the second custom-field slot into an empty first slot and stops mouse-wheel scrolling from
' changing the header combo box. rearrangeCustomFields finishes by reloading the custom-field
' panel.
Partial Public Class frmEnterpriseImport
    Inherits System.Windows.Forms.Form

    Private Sub rearrangeCustomFields()

        ' Shifts only when slot 1 is hidden and slot 2 is shown.
        If Not cbCustom1.Visible And cbCustom2.Visible Then
            lbCustom1.Text = lbCustom2.Text
            lbCustom2.Text = ""
            lbCustom1.Visible = True
            lbCustom2.Visible = False
            tbCustom1.Text = tbCustom2.Text
            tbCustom2.Text = ""
            tbCustom1.Visible = True
            tbCustom2.Visible = False
            ' DataSource is cleared first because Items.Clear is not allowed on a bound combo box.
            cbCustom1.DataSource = Nothing
            cbCustom1.Items.Clear()
            cbCustom1.DataSource = cbCustom2.DataSource
            cbCustom1.SelectedIndex = cbCustom2.SelectedIndex
            cbCustom2.DataSource = Nothing
            cbCustom2.Items.Clear()

            cbCustom1.Visible = True
            cbCustom2.Visible = False
            btRemoveCF1.Visible = True
            btRemoveCF2.Visible = False
        End If

        ReLoadCustomFieldPanel()

    End Sub

    Public Sub cbHeaders_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbHeaders.MouseWheel
        MyBase.OnMouseWheel(m)
        ' Marking the wheel event handled keeps the selection from changing.
        Dim e As HandledMouseEventArgs = CType(m, HandledMouseEventArgs)
        e.Handled = True

    End Sub
End Class
