''' <summary>
''' Form that collects a new field inspector's name, password, phone number and active flag and
''' saves them through FieldInspector.addInspector, together with a newly generated GUID string and
''' the current database ID from frmMDIParent. Missing fields, success and failure are each reported
''' in a modal frmMessage dialog. A failure is also logged through ErrorWriter.Publish with form and
''' exception details, and the form stays open so the save can be retried.
''' </summary>
Public Class frmAddInspector
    Private theMessage As frmMessage

    Private Sub btSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSave.Click

        'Validate that the require data is populated
        If tbInspectorName.Text.Trim.Length < 1 Or _
            tbPassword.Text.Trim.Length < 1 Then

            ' Name and password count as missing when empty or only whitespace; the phone number
            ' is optional.
            theMessage = New frmMessage
            theMessage.BannerText = "Add New Inspector"
            theMessage.theMessage = "Please enter all required fields."
            theMessage.ShowDialog()
            Exit Sub

        End If

        Try
            'Generate GUID
            Dim theGUID As System.Guid
            theGUID = New System.Guid
            theGUID = Guid.NewGuid
            Dim theGUIDstring As String
            theGUIDstring = theGUID.ToString

            BELMETEC.CALMEVIO.BELMETEC.FieldInspector.addInspector(theGUIDstring, _
                                                    tbInspectorName.Text, _
                                                    cbActive.Checked, _
                                                    tbPhoneNumber.Text, _
                                                    frmMDIParent.theDataBase.DataBaseID, _
                                                    tbPassword.Text)


            theMessage = New frmMessage
            theMessage.BannerText = "Add New Inspector"
            theMessage.theMessage = "The inspector was saved."
            theMessage.ShowDialog()

            Me.Close()

        Catch ex As Exception

            'Collect environment information

            Dim envInfo As New System.Collections.Specialized.NameValueCollection
            envInfo.Add("Form Name", Me.Name)
            envInfo.Add("Date / Time", Now)
            ' Stack trace and source go into the collection because Publish writes only the
            ' exception message itself.
            envInfo.Add("Stack Trace", ex.StackTrace)
            envInfo.Add("The Source", ex.Source)

            'Write Error to logs
            ErrorWriter.Publish(ex, envInfo)

            theMessage = New frmMessage
            theMessage.BannerText = "Add New Inspector"
            theMessage.theMessage = "The inspector was not saved, verify that the Server database is available."
            theMessage.ShowDialog()
        End Try

    End Sub

End Class
