Imports BELMETEC.CALMEVIO.BELMETEC

Public Class frmUpdateInspector
    Dim theInspector As New FieldInspector
    Dim isLoading As Boolean = False
    Dim ServerDataBasePath As String = ""
    Dim theMessage As frmMessage


    Private Sub frmUpdateInspector_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' isLoading stays True until the inspector list has been bound, so selection changes
        ' raised while the form loads do not fetch an inspector.
        isLoading = True ''''to control loading from firing procedures'''
        Try
            ' In "Server" mode an administrator can pick any active inspector from the list. In
            ' any other mode only the logged-in inspector, held by frmMDIParent, can be edited.
            If frmMDIParent.theDataBase.DataBaseType = "Server" Then
                cbInspectors.Visible = True
                loadInspectors()
                ' This is cleared only after loadInspectors has bound the combo box. Binding
                ' raises SelectedIndexChanged, and without this guard that handler would try to
                ' fetch the "Select One" placeholder, whose ID is 0.
                isLoading = False
            Else
                gbAdmin.Visible = False
                ' With no logged-in inspector there is nothing to edit, so the user is told to log
                ' in and the form closes.
                If frmMDIParent.theFieldInspector.FieldInspectorID Is Nothing Then
                    theMessage = New frmMessage
                    theMessage.BannerText = "Update Inspector Information"
                    theMessage.theMessage = "Please Login."
                    theMessage.ShowDialog()
                    Me.Close()
                Else
                    tbInspectorName.Text = frmMDIParent.theFieldInspector.FieldInspectorName
                    tbPhoneNumber.Text = frmMDIParent.theFieldInspector.PhoneNumber
                    tbPassword.Text = frmMDIParent.theFieldInspector.Password
                    ' theInspector keeps the inspector whose FieldInspectorID btSave_Click passes
                    ' to the update call.
                    theInspector = frmMDIParent.theFieldInspector
                End If
            End If

        Catch ex As Exception
            ' Form name, time, stack trace and source are published with the exception through
            ' ErrorWriter. The user is then pointed to the server database location setting and
            ' the form closes.
            Dim nvc As New System.Collections.Specialized.NameValueCollection()
            nvc.Add("Form Name", Me.Name)
            nvc.Add("Date / Time", Now())
            nvc.Add("Stack Trace", ex.StackTrace)
            nvc.Add("The Source", ex.Source)
            ErrorWriter.Publish(ex, nvc)
            theMessage = New frmMessage
            theMessage.BannerText = "Update Inspector Information"
            theMessage.theMessage = "There was an error. Ensure that the Server Database is accessible. Use the 'Set Server Database Location' function to set the location of the Server Database."
            theMessage.ShowDialog()
            Me.Close()
        End Try
    End Sub
    Sub loadInspectors()
        gbAdmin.Visible = True
        Dim TempInspector As New FieldInspectorCollection
        Dim Inspectors As FieldInspectorCollection
        ' A placeholder with ID 0 goes first in the list, so index 0 means no inspector has been
        ' chosen. btSave_Click rejects that index.
        Dim firstInspector As New FieldInspector
        firstInspector.FieldInspectorID = 0
        firstInspector.FieldInspectorName = "Select One"
        TempInspector = FieldInspector.getAllActiveInspectors

        Inspectors = New FieldInspectorCollection
        Inspectors.add(firstInspector)

        For Each FI As FieldInspector In TempInspector
            Inspectors.add(FI)
        Next
        With cbInspectors
            .DataSource = Inspectors
            .DisplayMember = "FieldInspectorName"
            .ValueMember = "FieldInspectorID"
        End With
    End Sub

    ''' <summary>
    ''' OnMouseWheel passes the wheel event to the form's own handling. Setting Handled to True
    ''' stops the combo box from scrolling through inspectors. The cast assumes the event arguments
    ''' are HandledMouseEventArgs.
    ''' </summary>
    Public Sub cbInspectors_MouseWheel( _
         ByVal sender As Object, ByVal m As MouseEventArgs) _
         Handles cbInspectors.MouseWheel
        OnMouseWheel(m)
        Dim me_ As HandledMouseEventArgs = CType(m, HandledMouseEventArgs)
        me_.Handled = True
    End Sub

    Private Sub cbInspectors_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbInspectors.SelectedIndexChanged
        If Not isLoading Then
            ' The selected ID is looked up on the server in "Server" mode and through
            ' getFieldInspector otherwise. In both cases the three text boxes are filled from the
            ' result.
            If frmMDIParent.theDataBase.DataBaseType = "Server" Then
                theInspector = FieldInspector.getFieldInspectorFromServer(cbInspectors.SelectedValue)
                tbInspectorName.Text = theInspector.FieldInspectorName
                tbPhoneNumber.Text = theInspector.PhoneNumber
                tbPassword.Text = theInspector.Password
            Else
                theInspector = FieldInspector.getFieldInspector(cbInspectors.SelectedValue)
                tbInspectorName.Text = theInspector.FieldInspectorName
                tbPhoneNumber.Text = theInspector.PhoneNumber
                tbPassword.Text = theInspector.Password
            End If
        End If
    End Sub


    Private Sub btSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSave.Click
        If frmMDIParent.theDataBase.DataBaseType = "Server" Then
            ' An index of -1 means nothing is selected and 0 means the placeholder is selected;
            ' both are refused. A missing FieldInspectorID also stops the save.
            If cbInspectors.SelectedIndex <= 0 OrElse theInspector.FieldInspectorID Is Nothing Then
                theMessage = New frmMessage
                theMessage.BannerText = "Update Inspector Information"
                theMessage.theMessage = "Please select an inspector."
                theMessage.ShowDialog()
                Exit Sub
            End If
            Try
                ' Name and phone number are trimmed before saving, but the password is saved
                ' exactly as typed. The inspector's own DataBaseID is passed along, and the server
                ' inspector list is then synchronized.
                FieldInspector.updateInspector(theInspector.FieldInspectorID, tbInspectorName.Text.Trim, True, tbPhoneNumber.Text.Trim, theInspector.DataBaseID, tbPassword.Text)
                BELMETEC.CALMEVIO.BELMETEC.Utilities.SynchronizeInspectorsForServer()
                theMessage = New frmMessage
                theMessage.BannerText = "Update Inspector Information"
                theMessage.theMessage = "Your information was saved."
                theMessage.ShowDialog()
                Me.Close()
            Catch ex As Exception
                Dim nvc As New System.Collections.Specialized.NameValueCollection()
                nvc.Add("Form Name", Me.Name)
                nvc.Add("Date / Time", Now())
                nvc.Add("Stack Trace", ex.StackTrace)
                nvc.Add("The Source", ex.Source)
                ErrorWriter.Publish(ex, nvc)
                theMessage = New frmMessage
                theMessage.BannerText = "Update Inspector Information"
                theMessage.theMessage = "There was an error. Ensure that the Server Database is accessible. Use the 'Set Server Database Location' function to set the location of the Server Database."
                theMessage.ShowDialog()
            End Try
        Else
            Try
                ' Outside server mode the change is written to the server database and then
                ' synchronized. Name and phone number are not trimmed on this path.
                FieldInspector.updateInspectorToServerDataBase(theInspector.FieldInspectorID, tbInspectorName.Text, True, tbPhoneNumber.Text, tbPassword.Text)
                BELMETEC.CALMEVIO.BELMETEC.Utilities.SynchronizeInspectors()
                theMessage = New frmMessage
                theMessage.BannerText = "Update Inspector Information"
                theMessage.theMessage = "Your information was saved."
                theMessage.ShowDialog()
                ' The logged-in inspector held by frmMDIParent is updated only after the save and
                ' synchronize succeed. If either call throws, the session keeps its old values.
                frmMDIParent.theFieldInspector.Password = tbPassword.Text
                frmMDIParent.theFieldInspector.FieldInspectorName = tbInspectorName.Text
                frmMDIParent.theFieldInspector.PhoneNumber = tbPhoneNumber.Text
                Me.Close()
            Catch ex As Exception
                Dim nvc As New System.Collections.Specialized.NameValueCollection()
                nvc.Add("Form Name", Me.Name)
                nvc.Add("Date / Time", Now())
                nvc.Add("Stack Trace", ex.StackTrace)
                nvc.Add("The Source", ex.Source)
                ErrorWriter.Publish(ex, nvc)
                theMessage = New frmMessage
                theMessage.BannerText = "Update Inspector Information"
                theMessage.theMessage = "There was an error. Ensure that the Server Database is accessible. Use the 'Set Server Database Location' function to set the location of the Server Database."
                theMessage.ShowDialog()
            End Try
        End If
    End Sub
End Class
