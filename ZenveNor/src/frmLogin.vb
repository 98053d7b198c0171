Imports BELMETEC.CALMEVIO.BELMETEC
Public Class frmLogin
    Dim theInspector As New FieldInspector
    ''' <summary>
    ''' One message dialog is reused for every notice on this form; each use sets theMessage and
    ''' BannerText before calling ShowDialog.
    ''' </summary>
    Dim showMessage As New frmMessage
    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadInspectors()
    End Sub

    ''' <summary>
    ''' Fills the inspector drop-down with a placeholder entry at index 0, followed by each locally
    ''' stored inspector except the one named "Unassigned".
    ''' </summary>
    Private Sub LoadInspectors()
        Dim theAllInspector As New FieldInspector
        Dim LocalInspectors As New FieldInspectorCollection
        Dim DisplayInspectors As FieldInspectorCollection

        ' The placeholder's ID of 0 and its position at index 0 are what btLogin_Click checks to
        ' reject an empty choice.
        theAllInspector.FieldInspectorID = 0
        theAllInspector.FieldInspectorName = "Select One"
        LocalInspectors = FieldInspector.getAllInspectorsLocal()
        DisplayInspectors = New FieldInspectorCollection
        DisplayInspectors.add(theAllInspector)

        For Each inspector As FieldInspector In LocalInspectors
            If inspector.FieldInspectorName <> "Unassigned" Then
                DisplayInspectors.add(inspector)
            End If
        Next
        ' The placeholder always counts as one entry, so at least one real inspector must exist. A
        ' local list holding only "Unassigned" leaves a Count of 1, shows the sync message and
        ' closes the form.
        If DisplayInspectors.Count > 1 Then
            With cbInspectors
                .DataSource = DisplayInspectors
                .DisplayMember = "FieldInspectorName"
                ' SelectedValue then yields FieldInspectorID, which btLogin_Click uses to look up
                ' the chosen inspector.
                .ValueMember = "FieldInspectorID"
            End With
        Else
            showMessage.theMessage = "There are no inspectors in the database. Please perform a synchronization with the 'Server' database."
            showMessage.BannerText = "Inspector Login"
            showMessage.ShowDialog()
            Me.Close()
        End If
    End Sub

    Private Sub btLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLogin.Click
        ' Index 0 is the "Select One" placeholder, so only a real inspector passes.
        If cbInspectors.SelectedIndex > 0 Then
            Dim aFieldInspector As New FieldInspector
            aFieldInspector = FieldInspector.getFieldInspector(cbInspectors.SelectedValue)
            If aFieldInspector.Password = tbPassword.Text Then
                ' A successful login hands the inspector to the MDI parent form before this form
                ' closes.
                frmMDIParent.theFieldInspector = aFieldInspector
                showMessage.theMessage = "You have logged in."
                showMessage.BannerText = "Inspector Login"
                showMessage.ShowDialog()
                Me.Close()
            Else
                showMessage.theMessage = "The password you have entered is incorrect."
                showMessage.BannerText = "Inspector Login"
                showMessage.ShowDialog()
            End If
        Else
            showMessage.theMessage = "Please select an inspector from the drop down list."
            showMessage.BannerText = "Inspector Login"
            showMessage.ShowDialog()
            tbPassword.Text = ""
            tbPassword.Focus()
        End If
    End Sub

    Private Sub tbPassword_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles tbPassword.KeyUp
        ' Pressing Enter in the password box runs the same path as clicking the login button.
        If e.KeyValue = Keys.Return Then
            btLogin_Click(Me, System.EventArgs.Empty)
        End If
    End Sub

    Public Sub cbInspectors_MouseWheel(ByVal sender As Object, ByVal m As MouseEventArgs) Handles cbInspectors.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim me_ As HandledMouseEventArgs = DirectCast(m, HandledMouseEventArgs)
        ' Marking the wheel event handled stops scrolling over the combo box from changing the
        ' selected inspector.
        me_.Handled = True
    End Sub
End Class
