' Residential form handlers that run when focus leaves each name, address, phone and location
' field, passing the form, a field key and the shared ThisProperty record to
' ValidationRules.validationCheck. The street suffix, state and county combo boxes also compare
' what was typed against their bound list items: a match replaces the text with the list's own
' spelling, and no match shows a frmMessage dialog and clears the box. The two property address
' lines and the property suffix also rebuild the form's Name from the address text and refresh the
' MDI parent's status bar. Latitude and longitude get a second, state-dependent check whenever a
' state is set.
Partial Public Class frmNewResidential
    Inherits System.Windows.Forms.Form

    'maintains the property record being worked on for validations

    'maintains the message form

    'maintains toolstrip information

#Region "Validations"

    ''' <summary>
    ''' Runs the general latitude rule first, then the state-dependent one, so the second check only
    ''' sees a value that already passed.
    ''' </summary>
    Private Sub tbLatitude_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLatitude.Leave
        ValidationRules.validationCheck(Me, "tbLatitude", ThisProperty, Nothing)

        ' The state check runs only for a state value from 1 to 59, with CheckLatLong on and no
        ' error already shown for tbLatitude; for example a value of 0 skips it. VB's And does not
        ' short-circuit, so GetError is still called when the state test fails.
        If cbState.SelectedValue > 0 And cbState.SelectedValue < 60 And CheckLatLong = True And ErrorProvider2.GetError(Me.tbLatitude) = "" Then
            ValidationRules.validationCheck(Me, "tbLatitudeVState", ThisProperty, Nothing)
        End If
    End Sub

    Private Sub tbFirstName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbFirstName.Leave
        ValidationRules.validationCheck(Me, "tbFirstName", ThisProperty, Nothing)
    End Sub

    Private Sub tbLastName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLastName.Leave
        ValidationRules.validationCheck(Me, "tbLastName", ThisProperty, Nothing)
    End Sub

    ''' <summary>
    ''' Besides validating, this handler keeps the form's Name in step with the address so the
    ''' status bar shows it.
    ''' </summary>
    Private Sub tbAddressLine1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbAddressLine1.Leave
        ValidationRules.validationCheck(Me, "tbAddressLine1", ThisProperty, Nothing)

        'this is for the tool strip
        Dim strStreetSuffixText As String = cbStreetSuffix.Text
        ' The suffix box's prompt text contains "Select", so it is left out of the name until a
        ' real suffix is picked.
        If strStreetSuffixText.Contains("Select") Then
            strStreetSuffixText = ""
        End If
        ' Builds "frmNewResidential:", the guidForToolStrip value, ":", then both address lines
        ' and the suffix, each separated by a space. For example, lines "12" and "Oak" with suffix
        ' "St" give "12 Oak St" after the second colon.
        Me.Name = "frmNewResidential:" & guidForToolStrip & ":" & tbAddressLine1.Text & " " & tbAddressLine2.Text & " " & strStreetSuffixText
        ' The status bar is reloaded right after the rename, so it is built from the new Name.
        frmMDIParent.loadStatusBar()

    End Sub

    ''' <summary>
    ''' Repeats the rename done for tbAddressLine1, so leaving either address line refreshes the
    ''' name.
    ''' </summary>
    Private Sub tbAddressLine2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbAddressLine2.Leave
        ValidationRules.validationCheck(Me, "tbAddressLine2", ThisProperty, Nothing)

        'this is for the tool strip
        Dim strStreetSuffixText As String = cbStreetSuffix.Text
        If strStreetSuffixText.Contains("Select") Then
            strStreetSuffixText = ""
        End If
        Me.Name = "frmNewResidential:" & guidForToolStrip & ":" & tbAddressLine1.Text & " " & tbAddressLine2.Text & " " & strStreetSuffixText
        frmMDIParent.loadStatusBar()

    End Sub

    ''' <summary>
    ''' Renames the form as the address lines do, then checks the typed suffix against the list. No
    ''' ValidationRules call is made for this box.
    ''' </summary>
    Private Sub cbStreetSuffix_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbStreetSuffix.Leave
        'this is for the tool strip
        Dim strStreetSuffixText As String = cbStreetSuffix.Text
        If strStreetSuffixText.Contains("Select") Then
            strStreetSuffixText = ""
        End If
        Me.Name = "frmNewResidential:" & guidForToolStrip & ":" & tbAddressLine1.Text & " " & tbAddressLine2.Text & " " & strStreetSuffixText
        frmMDIParent.loadStatusBar()


        ' idx tracks the position of the item being compared so a match can be selected by index.
        Dim idx As Integer = 0
        Dim bolMessage As Boolean = False

        Try
            Dim SSA As BELMETEC.CALMEVIO.BELMETEC.StreetSuffix
            Dim strSuffix As String = ""

            ' bolMessage holds the result for the last item compared. With an empty list the loop
            ' never runs and no message appears.
            For Each SSA In cbStreetSuffix.Items
                strSuffix = SSA.StreetSuffix.ToString
                ' The comparison ignores case. For example, typing "st" matches an item "St" at
                ' position 3: SelectedIndex becomes 3 and the text becomes "St".
                If cbStreetSuffix.Text.ToUpper <> SSA.StreetSuffix.ToUpper Then
                    bolMessage = True
                Else
                    bolMessage = False
                    ' Setting SelectedIndex makes SelectedValue follow the match, and the suffix
                    ' ID stored below is read from SelectedValue.
                    cbStreetSuffix.SelectedIndex = idx
                    cbStreetSuffix.Text = strSuffix
                    Exit For
                End If
                idx += 1
            Next

            ' Reached with bolMessage True only when no item matched. The dialog is modal, and the
            ' box is cleared only after it closes.
            If bolMessage Then
                Dim theMessage = New frmMessage
                theMessage.BannerText = "Residential Assessment"
                theMessage.theMessage = "'" & cbStreetSuffix.Text & "' is not a correct street suffix. Please select a correct street suffix name from the list."
                theMessage.ShowDialog()
                ' Clearing both the index and the text leaves SelectedValue as Nothing, so the
                ' stored suffix ID becomes 0.
                cbStreetSuffix.SelectedIndex = -1
                cbStreetSuffix.Text = ""
            End If
        Catch ex As Exception
            ' Any exception while reading the items shows this message. The selection is left as
            ' it was, and the ID below is still stored from it.
            Dim theMessage = New frmMessage
            theMessage.BannerText = "Residential Assessment"
            theMessage.theMessage = "Error: Unable to determine value for street suffix. Please select a correct street suffix name from the list."
            theMessage.ShowDialog()
        End Try

        ' The suffix ID is stored on ThisProperty after the typed text is checked. With no
        ' selection, SelectedValue is Nothing and CInt gives 0.
        ThisProperty.ThePropertyAddress.StreetSuffixID = CInt(cbStreetSuffix.SelectedValue)

    End Sub

    Private Sub tbCity_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCity.Leave
        ValidationRules.validationCheck(Me, "tbCity", ThisProperty, Nothing)
    End Sub

    ''' <summary>
    ''' Validates the state, then re-runs the longitude and latitude checks, because a new state can
    ''' change their state-dependent result.
    ''' </summary>
    Private Sub cbState_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbState.Leave
        ValidationRules.validationCheck(Me, "cbState", ThisProperty, Nothing)

        ' Longitude uses the same gate as latitude: a state value from 1 to 59, CheckLatLong on,
        ' and no existing error on tbLongitude.
        If cbState.SelectedValue > 0 And cbState.SelectedValue < 60 And CheckLatLong = True And ErrorProvider2.GetError(Me.tbLongitude) = "" Then
            ValidationRules.validationCheck(Me, "tbLongitudeVState", ThisProperty, Nothing)
        End If

        ' These checks run before the typed state text is compared to the list below, so they use
        ' whatever SelectedValue holds at that point.
        If cbState.SelectedValue > 0 And cbState.SelectedValue < 60 And CheckLatLong = True And _
        ErrorProvider2.GetError(Me.tbLatitude) = "" Then
            ValidationRules.validationCheck(Me, "tbLatitudeVState", ThisProperty, Nothing)
        End If

        Dim idx As Integer = 0
        Dim bolMessage As Boolean = False


        ' Each item is tested first against the full state name and then against its abbreviation.
        ' The loop exits on the first hit of either.
        For Each STA As BELMETEC.CALMEVIO.BELMETEC.State In cbState.Items
            ' The full-name test is case-sensitive: the text must equal STA.State exactly.
            If cbState.Text <> STA.State.ToString Then
                bolMessage = True
            Else
                bolMessage = False
                Exit For
            End If

            ' The typed text is upper-cased but StateAbb is not, so a hit needs the stored
            ' abbreviation to be upper case. A hit replaces the abbreviation with the full name.
            If cbState.Text.ToUpper = STA.StateAbb.ToString Then
                bolMessage = False
                cbState.Text = STA.State.ToString
                Exit For
            End If
            idx += 1
        Next

        ' Only Text is cleared here. SelectedIndex is not reset, unlike in the suffix handler.
        If bolMessage Then
            Dim theMessage = New frmMessage
            theMessage.BannerText = "Residential Assessment"
            theMessage.theMessage = "'" & cbState.Text & "' is not a correct state. Please select a correct state name from the list."
            theMessage.ShowDialog()
            cbState.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Checks the county with validationCheck, then compares the typed name to the county items
    ''' without regard to case.
    ''' </summary>
    Private Sub cbCounty_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbCounty.Leave
        ValidationRules.validationCheck(Me, "cbCounty", ThisProperty, Nothing)

        Dim idx As Integer = 0
        Dim bolMessage As Boolean = False

        Try
            Dim CTA As BELMETEC.CALMEVIO.BELMETEC.County
            Dim strCounty As String = ""

            ' A case-insensitive match replaces the text with the list's spelling and leaves
            ' SelectedIndex untouched.
            For Each CTA In cbCounty.Items
                strCounty = CTA.County.ToString
                If cbCounty.Text.ToUpper <> CTA.County.ToUpper Then
                    bolMessage = True
                Else
                    bolMessage = False
                    cbCounty.Text = strCounty
                    Exit For
                End If
                idx += 1
            Next

            If bolMessage Then
                Dim theMessage = New frmMessage
                theMessage.BannerText = "Residential Assessment"
                theMessage.theMessage = "'" & cbCounty.Text & "' is not a correct county name. Please select a correct county name from the list."
                theMessage.ShowDialog()
                cbCounty.Text = ""
            End If
        Catch ex As Exception
            ' Any exception while walking the county items gives this message, which asks the user
            ' to select a state first.
            Dim theMessage = New frmMessage
            theMessage.BannerText = "Residential Assessment"
            theMessage.theMessage = "Error: Unable to determine county. Please make sure you have a state selected before trying to edit a county name."
            theMessage.ShowDialog()
        End Try

    End Sub

    Private Sub tbZip_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbZip.Leave
        ValidationRules.validationCheck(Me, "tbZip", ThisProperty, Nothing)
    End Sub

    Private Sub tbPhoneNumber_Leave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles tbPhoneNumber.Leave
        ValidationRules.validationCheck(Me, "tbPhoneNumber", ThisProperty, Nothing)
    End Sub

    Private Sub tbCellPhone_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbCellPhone.Leave
        ValidationRules.validationCheck(Me, "tbCellPhone", ThisProperty, Nothing)
    End Sub

    Private Sub tbOwnerFirstName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbOwnerFirstName.Leave
        ValidationRules.validationCheck(Me, "tbOwnerFirstName", ThisProperty, Nothing)
    End Sub

    Private Sub tbOwnerLastName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbOwnerLastName.Leave
        ValidationRules.validationCheck(Me, "tbOwnerLastName", ThisProperty, Nothing)
    End Sub

    Private Sub tbOwnerAddressLine1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbOwnerAddressLine1.Leave
        ValidationRules.validationCheck(Me, "tbOwnerAddressLine1", ThisProperty, Nothing)
    End Sub

    Private Sub tbOwnerAddressLine2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbOwnerAddressLine2.Leave
        ValidationRules.validationCheck(Me, "tbOwnerAddressLine2", ThisProperty, Nothing)
    End Sub

    Private Sub cbOwnerStreetSuffix_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbOwnerStreetSuffix.Leave
        ' The owner suffix also goes through validationCheck; its ID is stored once the typed
        ' text is checked, as for the property suffix.
        ValidationRules.validationCheck(Me, "cbOwnerStreetSuffix", ThisProperty, Nothing)

        Dim idx As Integer = 0
        Dim bolMessage As Boolean = False

        Try
            Dim SSA As BELMETEC.CALMEVIO.BELMETEC.StreetSuffix
            Dim strSuffix As String = ""

            ' Follows the property suffix loop but sets only Text on a match, not SelectedIndex.
            For Each SSA In cbOwnerStreetSuffix.Items
                strSuffix = SSA.StreetSuffix.ToString
                If cbOwnerStreetSuffix.Text.ToUpper <> SSA.StreetSuffix.ToUpper Then
                    bolMessage = True
                Else
                    bolMessage = False
                    ' Because only Text changes here, the ID stored below comes from SelectedValue
                    ' as the combo box sets it, not from idx.
                    cbOwnerStreetSuffix.Text = strSuffix
                    Exit For
                End If
                idx += 1
            Next


            If bolMessage Then
                Dim theMessage = New frmMessage
                theMessage.BannerText = "Residential Assessment"
                theMessage.theMessage = "'" & cbOwnerStreetSuffix.Text & "' is not a correct street suffix. Please select a correct street suffix name from the list."
                theMessage.ShowDialog()
                ' Resetting the index along with the text makes SelectedValue Nothing, so
                ' OwnerAddress.StreetSuffixID becomes 0.
                cbOwnerStreetSuffix.SelectedIndex = -1
                cbOwnerStreetSuffix.Text = ""
            End If
        Catch ex As Exception
            Dim theMessage = New frmMessage
            theMessage.BannerText = "Residential Assessment"
            theMessage.theMessage = "Error: Unable to determine value for street suffix. Please select a correct street suffix name from the list."
            theMessage.ShowDialog()
        End Try
        ' The owner suffix ID is stored even when the catch block above has run.
        ThisProperty.OwnerAddress.StreetSuffixID = CInt(cbOwnerStreetSuffix.SelectedValue)

    End Sub

    Private Sub tbOwnerCity_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbOwnerCity.Leave
        ValidationRules.validationCheck(Me, "tbOwnerCity", ThisProperty, Nothing)
    End Sub

    ''' <summary>
    ''' Same full-name and abbreviation matching as cbState_Leave, without the latitude and
    ''' longitude re-checks.
    ''' </summary>
    Private Sub cbOwnerState_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbOwnerState.Leave
        ValidationRules.validationCheck(Me, "cbOwnerState", ThisProperty, Nothing)

        Dim idx As Integer = 0
        Dim bolMessage As Boolean = False

        ' The full name must match exactly. The abbreviation must equal the upper-cased text, and
        ' a hit swaps in the full name.
        For Each STA As BELMETEC.CALMEVIO.BELMETEC.State In cbOwnerState.Items
            If cbOwnerState.Text <> STA.State.ToString Then
                bolMessage = True
            Else
                bolMessage = False
                Exit For
            End If

            If cbOwnerState.Text.ToUpper = STA.StateAbb.ToString Then
                bolMessage = False
                cbOwnerState.Text = STA.State.ToString
                Exit For
            End If
            idx += 1
        Next

        If bolMessage Then
            Dim theMessage = New frmMessage
            theMessage.BannerText = "Residential Assessment"
            theMessage.theMessage = "'" & cbOwnerState.Text & "' is not a correct state. Please select a correct state name from the list."
            theMessage.ShowDialog()
            cbOwnerState.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Mirrors cbCounty_Leave for the owner's address, with the same case-insensitive match and the
    ''' same messages.
    ''' </summary>
    Private Sub cbOwnerCounty_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbOwnerCounty.Leave
        ValidationRules.validationCheck(Me, "cbOwnerCounty", ThisProperty, Nothing)

        Dim idx As Integer = 0
        Dim bolMessage As Boolean = False

        Try
            Dim CTA As BELMETEC.CALMEVIO.BELMETEC.County
            Dim strCounty As String = ""

            ' The last item compared decides bolMessage when nothing matches. An empty item list
            ' gives no message.
            For Each CTA In cbOwnerCounty.Items
                strCounty = CTA.County.ToString
                If cbOwnerCounty.Text.ToUpper <> CTA.County.ToUpper Then
                    bolMessage = True
                Else
                    bolMessage = False
                    cbOwnerCounty.Text = strCounty
                    Exit For
                End If
                idx += 1
            Next


            If bolMessage Then
                Dim theMessage = New frmMessage
                theMessage.BannerText = "Residential Assessment"
                theMessage.theMessage = "'" & cbOwnerCounty.Text & "' is not a correct county name. Please select a correct county name from the list."
                theMessage.ShowDialog()
                cbOwnerCounty.Text = ""
            End If
        Catch ex As Exception
            Dim theMessage = New frmMessage
            theMessage.BannerText = "Residential Assessment"
            theMessage.theMessage = "Error: Unable to determine county. Please make sure you have a state selected before trying to edit a county name."
            theMessage.ShowDialog()
        End Try

    End Sub

    Private Sub tbOwnerZip_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbOwnerZip.Leave
        ValidationRules.validationCheck(Me, "tbOwnerZip", ThisProperty, Nothing)
    End Sub

    Private Sub tbOwnerPhone_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbOwnerPhone.Leave
        ValidationRules.validationCheck(Me, "tbOwnerPhone", ThisProperty, Nothing)
    End Sub

    Private Sub tbCareOf_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCareOf.Leave
        ValidationRules.validationCheck(Me, "tbCareOf", ThisProperty, Nothing)
    End Sub

#End Region

End Class
