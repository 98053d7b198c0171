' Validates and normalises the building and owner address fields of the commercial assessment form
' as the user leaves or changes each control, and keeps the owner address in step with the
' building address. Each Leave handler first passes its control's name to
' ValidationRules.validationCheckNon, with ThisProperty and usually ThisAssessment. The state,
' county and street suffix combo boxes then match the typed text against their bound items, and
' either rewrite it to the stored spelling or show a frmMessage and clear it. A state change
' repopulates the matching county list through populateCounties. While cbSame is checked, the
' TextChanged and SelectedIndexChanged handlers copy each building field into its owner
' counterpart, and OwnerAddressInactive and OwnerAddressActive lock or unlock the owner controls.
Imports System.Data.SqlClient
Imports BELMETEC.CALMEVIO.BELMETEC

Imports Microsoft.ApplicationBlocks.ExceptionManagement
Imports ZenveNor.Main


Partial Public Class frmNewCommercial
    Inherits System.Windows.Forms.Form


#Region "validation"




#Region "Property Methods"

    ''' <summary>
    ''' Runs the general rule for the state box, then cross-checks the coordinate boxes against the
    ''' chosen state, then forces the typed text onto a known state.
    ''' </summary>
    Private Sub cbState_Leave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cbState.Leave
        ValidationRules.validationCheckNon(Me, "cbState", ThisProperty)
        ' The coordinate check runs only when the selected value is above 0 and below 60,
        ' CheckLatLong is True, and ErrorProvider2 shows no error on the box, so a box that is
        ' already flagged is not checked again. VB's And evaluates every operand.
        If cbState.SelectedValue > 0 And cbState.SelectedValue < 60 And CheckLatLong = True And ErrorProvider2.GetError(tbLongitude) = "" Then
            ValidationRules.validationCheckNon(Me, "tbLongitudeVState", ThisProperty, ThisAssessment)
        End If

        If cbState.SelectedValue > 0 And cbState.SelectedValue < 60 And CheckLatLong = True And ErrorProvider2.GetError(tbLatitude) = "" Then
            ValidationRules.validationCheckNon(Me, "tbLatitudeVState", ThisProperty, ThisAssessment)
        End If

        Dim IndexCounter As Integer = 0
        Dim FoundMatch As Boolean = False
        ' For each item, a case-sensitive match on the full name ends the loop with FoundMatch
        ' False and leaves the text alone. Otherwise, input that equals the item's StateAbb once
        ' upper-cased is replaced by that item's full name. Typing "tx" when an item's StateAbb is
        ' "TX" rewrites the box to that item's State. FoundMatch ends True only when every item
        ' fails both tests. With no items it stays False and no message appears.
        For Each objState As State In cbState.Items
            If cbState.Text <> objState.State.ToString Then
                FoundMatch = True
            Else
                FoundMatch = False
                Exit For
            End If
            If cbState.Text.ToUpper = objState.StateAbb.ToString Then
                FoundMatch = False
                cbState.Text = objState.State.ToString
                Exit For
            End If
            IndexCounter = IndexCounter + 1
        Next

        ' Clearing the text raises TextChanged, so cbState_TextChanged repopulates cbCounty for
        ' the now empty state.
        If FoundMatch = True Then

            Dim theMessage As Object = New frmMessage
            theMessage.BannerText = "Commercial Assessment"
            theMessage.theMessage = "'" & cbState.Text & "' is not a correct state. Please select a correct state name from the list."
            theMessage.ShowDialog()

            cbState.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Matches the typed county against the list without regard to case, then rewrites the box with
    ''' the stored spelling. Typing "lake" against an item "Lake" leaves "Lake" in the box.
    ''' </summary>
    Private Sub cbCounty_Leave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cbCounty.Leave
        ValidationRules.validationCheckNon(Me, "cbCounty", ThisProperty, ThisAssessment)
        Dim IndexCounter As Integer = 0
        Dim FoundMatch As Boolean = False
        Dim theCounty As String = ""
        Try
            For Each objCounty As County In cbCounty.Items
                theCounty = objCounty.County.ToString
                ' FoundMatch is True after the loop only if no item matched. An empty item list
                ' leaves it False, so nothing is cleared.
                If cbCounty.Text.ToUpper <> objCounty.County.ToUpper Then
                    FoundMatch = True
                Else
                    FoundMatch = False
                    cbCounty.Text = theCounty
                    Exit For
                End If
                IndexCounter = IndexCounter + 1
            Next

            If FoundMatch = True Then

                Dim theMessage As Object = New frmMessage
                theMessage.BannerText = "Residential Assessment"
                theMessage.theMessage = "'" & cbCounty.Text & "' is not a correct county name. Please select a correct county name from the list."
                theMessage.ShowDialog()

                cbCounty.Text = ""
            End If
        Catch exp As Exception
            Dim theMessage As Object = New frmMessage
            theMessage.BannerText = "Residential Assessment"
            theMessage.theMessage = "Error: Unable to determine county. Please make sure you have a state selected before trying to edit a county name."
            theMessage.ShowDialog()

        End Try

    End Sub

#End Region

    ''' <summary>
    ''' The zip is written to ThisProperty.ThePropertyAddress.Zip after validation, whatever that
    ''' validation found.
    ''' </summary>
    Private Sub tbZip_Leave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles tbZip.Leave
        ValidationRules.validationCheckNon(Me, "tbZip", ThisProperty, ThisAssessment)
        ThisProperty.ThePropertyAddress.Zip = tbZip.Text
    End Sub

    ''' <summary>
    ''' Like the other single-call Leave handlers below, this one leaves all checking to
    ''' validationCheckNon, keyed by the control's own name as a string. Renaming the control
    ''' without changing that string would break the link.
    ''' </summary>
    Private Sub tbPhoneNumber_Leave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles tbPhoneNumber.Leave
        ValidationRules.validationCheckNon(Me, "tbPhoneNumber", ThisProperty, ThisAssessment)

    End Sub

    Private Sub tbCellPhone_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbCellPhone.Leave
        ValidationRules.validationCheckNon(Me, "tbCellPhone", ThisProperty, ThisAssessment)
    End Sub

    Private Sub tbOwnerFirstName_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbOwnerFirstName.Leave
        ValidationRules.validationCheckNon(Me, "tbOwnerFirstName", ThisProperty, ThisAssessment)

    End Sub
    Private Sub tbOwnerLastName_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbOwnerLastName.Leave
        ValidationRules.validationCheckNon(Me, "tbOwnerLastName", ThisProperty, ThisAssessment)

    End Sub

    Private Sub tbOwnerAddressLine1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbOwnerAddressLine1.Leave
        ValidationRules.validationCheckNon(Me, "tbOwnerAddressLine1", ThisProperty, ThisAssessment)

    End Sub

    Private Sub tbOwnerAddressLine2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbOwnerAddressLine2.Leave
        ValidationRules.validationCheckNon(Me, "tbOwnerAddressLine2", ThisProperty, ThisAssessment)
    End Sub

    ''' <summary>
    ''' Same case-insensitive match-and-rewrite as the county check, but it also records the chosen
    ''' suffix's value on the owner address.
    ''' </summary>
    Private Sub cbOwnerStreetSuffix_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOwnerStreetSuffix.Leave
        ValidationRules.validationCheckNon(Me, "cbOwnerStreetSuffix", ThisProperty, ThisAssessment)
        Dim IndexCounter As Integer = 0
        Dim FoundMatch As Boolean = False
        Dim StreetSuf As String = ""
        Try
            For Each objStreetSuf As StreetSuffix In cbOwnerStreetSuffix.Items
                StreetSuf = objStreetSuf.StreetSuffix.ToString
                If cbOwnerStreetSuffix.Text.ToUpper <> objStreetSuf.StreetSuffix.ToUpper Then
                    FoundMatch = True
                Else
                    FoundMatch = False
                    cbOwnerStreetSuffix.Text = StreetSuf
                    Exit For
                End If
                IndexCounter = IndexCounter + 1
            Next

            If FoundMatch = True Then

                Dim theMessage As Object = New frmMessage
                theMessage.BannerText = "Commercial Assessment"
                theMessage.theMessage = "'" & cbOwnerStreetSuffix.Text & "' is not a correct street suffix. Please select a correct street suffix name from the list."
                theMessage.ShowDialog()

                ' Resetting SelectedIndex to -1 as well as the text leaves SelectedValue as
                ' Nothing, so no earlier suffix survives the clear.
                cbOwnerStreetSuffix.SelectedIndex = -1
                cbOwnerStreetSuffix.Text = ""
            End If

        Catch exp As Exception
            Dim theMessage As Object = New frmMessage
            theMessage.BannerText = "Commercial Assessment"
            theMessage.theMessage = "Error: Unable to determine value for street suffix. Please select a correct street suffix name from the list."
            theMessage.ShowDialog()
        End Try
        ' Runs after a match, after no match and after an exception alike. When nothing is
        ' selected, CInt(Nothing) stores 0 as StreetSuffixID.
        ThisProperty.OwnerAddress.StreetSuffixID = CInt(cbOwnerStreetSuffix.SelectedValue)

    End Sub

    Private Sub tbOwnerCity_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbOwnerCity.Leave
        ValidationRules.validationCheckNon(Me, "tbOwnerCity", ThisProperty, ThisAssessment)
    End Sub

    ''' <summary>
    ''' Same full-name and abbreviation matching as cbState_Leave, but with no coordinate
    ''' cross-check.
    ''' </summary>
    Private Sub cbOwnerState_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOwnerState.Leave
        ValidationRules.validationCheckNon(Me, "cbOwnerState", ThisProperty, ThisAssessment)
        Dim IndexCounter As Integer = 0
        Dim FoundMatch As Boolean = False
        ' An exact full-name match keeps the text as typed. An upper-cased abbreviation match
        ' replaces it with the item's State. Only a miss on every item leads to the message.
        For Each objState As State In cbOwnerState.Items
            If cbOwnerState.Text <> objState.State.ToString Then
                FoundMatch = True
            Else
                FoundMatch = False
                Exit For
            End If
            If cbOwnerState.Text.ToUpper = objState.StateAbb.ToString Then
                FoundMatch = False
                cbOwnerState.Text = objState.State.ToString
                Exit For
            End If
            IndexCounter = IndexCounter + 1
        Next

        If FoundMatch = True Then
            Dim theMessage As Object = New frmMessage
            theMessage.BannerText = "Residential Assessment"
            theMessage.theMessage = "'" & cbOwnerState.Text & "' is not a correct state. Please select a correct state name from the list."
            theMessage.ShowDialog()
            cbOwnerState.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Same case-insensitive county match as cbCounty_Leave, applied to the owner county list that
    ''' cbOwnerState's handlers fill.
    ''' </summary>
    Private Sub cbOwnerCounty_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOwnerCounty.Leave
        ValidationRules.validationCheckNon(Me, "cbOwnerCounty", ThisProperty, ThisAssessment)
        Dim IndexCounter As Integer = 0
        Dim FoundMatch As Boolean = False
        Dim theCounty As String = ""
        Try
            For Each objCounty As County In cbOwnerCounty.Items
                theCounty = objCounty.County.ToString
                If cbOwnerCounty.Text.ToUpper <> objCounty.County.ToUpper Then
                    FoundMatch = True
                Else
                    FoundMatch = False
                    cbOwnerCounty.Text = theCounty
                    Exit For
                End If
                IndexCounter = IndexCounter + 1
            Next

            If FoundMatch = True Then

                Dim theMessage As Object = New frmMessage
                theMessage.BannerText = "Residential Assessment"
                theMessage.theMessage = "'" & cbOwnerCounty.Text & "' is not a correct county name. Please select a correct county name from the list."
                theMessage.ShowDialog()

                cbOwnerCounty.Text = ""
            End If
        Catch exp As Exception
            Dim theMessage As Object = New frmMessage
            theMessage.BannerText = "Residential Assessment"
            theMessage.theMessage = "Error: Unable to determine county. Please make sure you have a state selected before trying to edit a county name."
            theMessage.ShowDialog()

        End Try
    End Sub

    ''' <summary>
    ''' The owner zip is only validated here. Unlike tbZip_Leave, it is not written back to the
    ''' property's owner address.
    ''' </summary>
    Private Sub tbOwnerZip_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbOwnerZip.Leave
        ValidationRules.validationCheckNon(Me, "tbOwnerZip", ThisProperty, ThisAssessment)
    End Sub

    Private Sub tbOwnerPhone_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbOwnerPhone.Leave
        ValidationRules.validationCheckNon(Me, "tbOwnerPhone", ThisProperty, ThisAssessment)
    End Sub

    Private Sub tbCareOf_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbCareOf.Leave

        ValidationRules.validationCheckNon(Me, "tbCareOf", ThisProperty, ThisAssessment)
    End Sub

    ''' <summary>
    ''' StopEvents True skips the whole mode switch, but the final cbSameChecked validation still
    ''' runs.
    ''' </summary>
    Private Sub cbSame_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSame.CheckedChanged
        If StopEvents = False Then
            If cbSame.Checked = True Then
                ' Every building field must be filled, including the second address line. A combo
                ' box whose SelectedValue compares equal to 0 also blocks the copy.
                If tbAddressLine1.Text = "" Or tbAddressLine2.Text = "" Or tbFirstName.Text = "" Or tbLastName.Text = "" Or tbCity.Text = "" Or tbZip.Text = "" Or cbState.SelectedValue = 0 Or cbStreetSuffix.SelectedValue = 0 Or cbCounty.SelectedValue = 0 Then
                    theMessage = New frmMessage
                    theMessage.BannerText = "Add / Edit Residential Structure"
                    theMessage.theMessage = "Please complete the Building Address Information first."
                    theMessage.ShowDialog()
                    ' Unchecking raises CheckedChanged again. With StopEvents still False, that
                    ' nested call takes the Else branch and unlocks and validates the owner fields
                    ' before this call resumes.
                    cbSame.Checked = False
                Else
                    ' Copies the building address into the owner fields and locks them. It runs
                    ' only after every required building field has passed the check above.
                    OwnerAddressInactive()
                End If

            Else
                ' Unlocks the owner fields, keeping whatever values were copied into them, and
                ' reruns each owner rule so error marks match the now editable values.
                OwnerAddressActive()
                ValidationRules.validationCheckNon(Me, "tbOwnerFirstName", ThisProperty, ThisAssessment)
                ValidationRules.validationCheckNon(Me, "tbOwnerLastName", ThisProperty, ThisAssessment)
                ValidationRules.validationCheckNon(Me, "tbOwnerAddressLine1", ThisProperty, ThisAssessment)
                ValidationRules.validationCheckNon(Me, "tbOwnerAddressLine2", ThisProperty, ThisAssessment)
                ValidationRules.validationCheckNon(Me, "cbOwnerStreetSuffix", ThisProperty, ThisAssessment)
                ValidationRules.validationCheckNon(Me, "tbOwnerCity", ThisProperty, ThisAssessment)
                ValidationRules.validationCheckNon(Me, "cbOwnerState", ThisProperty, ThisAssessment)
                ValidationRules.validationCheckNon(Me, "cbOwnerCounty", ThisProperty, ThisAssessment)
                ValidationRules.validationCheckNon(Me, "tbOwnerZip", ThisProperty, ThisAssessment)
                ValidationRules.validationCheckNon(Me, "tbOwnerPhone", ThisProperty, ThisAssessment)
                ValidationRules.validationCheckNon(Me, "tbOwnerPhone", ThisProperty, ThisAssessment)
            End If

        End If
        ' Runs on every CheckedChanged, including the nested one raised when the box is unchecked
        ' above.
        ValidationRules.validationCheckNon(Me, "cbSameChecked", ThisProperty, ThisAssessment)
    End Sub
#Region "AutoCompleteChecks"


    ''' <summary>
    ''' Forwarding to the form's OnMouseWheel raises the form's own MouseWheel with these arguments.
    ''' Setting Handled then stops the combo box from changing its selection when the wheel turns
    ''' over it.
    ''' </summary>
    Public Sub cbState_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbState.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim mouseEventArgs As HandledMouseEventArgs = m
        mouseEventArgs.Handled = True
    End Sub

    Private Sub cbState_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbState.SelectedIndexChanged
        ' Selected indices 0 and 60 skip the rule check. Every selection change refills cbCounty
        ' for the new state.
        If (cbState.SelectedIndex <> 60 And cbState.SelectedIndex <> 0) Then
            ValidationRules.validationCheckNon(Me, "cbState", ThisProperty)
        End If
        populateCounties(cbCounty)

    End Sub


    ''' <summary>
    ''' Refills the county list on every text change, whether typed or set in code, as when
    ''' cbState_Leave clears an unknown state.
    ''' </summary>
    Private Sub cbState_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbState.TextChanged
        populateCounties(cbCounty)
    End Sub

    Public Sub cbCounty_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbCounty.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim mouseEventArgs As HandledMouseEventArgs = m
        mouseEventArgs.Handled = True
    End Sub
    Private Sub cbCounty_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbCounty.SelectedIndexChanged
        ' Selected indices 0 and 3252 skip the rule check. This check uses the two-argument call,
        ' without ThisAssessment.
        If (cbCounty.SelectedIndex <> 3252) And (cbCounty.SelectedIndex <> 0) Then
            ValidationRules.validationCheckNon(Me, "cbCounty", ThisProperty)
        End If

        If cbSame.Checked Then
            ' Mirrors by position, so it picks the same county only if cbOwnerCounty holds the
            ' same items in the same order as cbCounty.
            cbOwnerCounty.SelectedIndex = cbCounty.SelectedIndex
        End If
    End Sub

    Public Sub cbOwnerCounty_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbOwnerCounty.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim mouseEventArgs As HandledMouseEventArgs = m
        mouseEventArgs.Handled = True
    End Sub

    ''' <summary>
    ''' The owner county is never mirrored back. Only the building side pushes values to the owner
    ''' side.
    ''' </summary>
    Private Sub cbOwnerCounty_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbOwnerCounty.SelectedIndexChanged
        If (cbOwnerCounty.SelectedIndex <> 3252) And (cbOwnerCounty.SelectedIndex <> 0) Then
            ValidationRules.validationCheckNon(Me, "cbOwnerCounty", ThisProperty)
        End If

    End Sub

    Public Sub cbOwnerState_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbOwnerState.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim mouseEventArgs As HandledMouseEventArgs = m
        mouseEventArgs.Handled = True
    End Sub
    ''' <summary>
    ''' Selected indices 0 and 60 skip the rule check. Any change refills cbOwnerCounty, which
    ''' OwnerAddressInactive depends on before it copies the county value.
    ''' </summary>
    Private Sub cbOwnerState_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbOwnerState.SelectedIndexChanged
        If (cbOwnerState.SelectedIndex <> 60 And cbOwnerState.SelectedIndex <> 0) Then
            ValidationRules.validationCheckNon(Me, "cbOwnerState", ThisProperty)
        End If

        populateCounties(cbOwnerCounty)
    End Sub

    Private Sub cbOwnerState_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOwnerState.TextChanged
        populateCounties(cbOwnerCounty)
    End Sub
#End Region


    ''' <summary>
    ''' While cbSame is checked, the owner boxes are disabled. These mirror handlers are then the
    ''' only way their text changes, and every keystroke is copied over.
    ''' </summary>
    Private Sub tbFirstName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbFirstName.TextChanged
        If cbSame.Checked = True Then
            tbOwnerFirstName.Text = tbFirstName.Text
        End If
    End Sub

    Private Sub tbLastName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbLastName.TextChanged
        If cbSame.Checked = True Then
            tbOwnerLastName.Text = tbLastName.Text
        End If
    End Sub

    Private Sub tbAddressLine1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbAddressLine1.TextChanged
        If cbSame.Checked = True Then
            tbOwnerAddressLine1.Text = tbAddressLine1.Text
        End If
    End Sub

    Private Sub tbAddressLine2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbAddressLine2.TextChanged
        If cbSame.Checked = True Then
            tbOwnerAddressLine2.Text = tbAddressLine2.Text
        End If
    End Sub

    Public Sub cbStreetSuffix_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbStreetSuffix.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim mouseEventArgs As HandledMouseEventArgs = m
        mouseEventArgs.Handled = True
    End Sub

    Private Sub cbStreetSuffix_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbStreetSuffix.SelectedIndexChanged
        ' Selected indices 0 and 202 skip the rule check. The owner suffix is mirrored by Text
        ' rather than by index, so the two lists need not share an order.
        If (cbStreetSuffix.SelectedIndex <> 202) And (cbStreetSuffix.SelectedIndex <> 0) Then
            ValidationRules.validationCheckNon(Me, "cbStreetSuffix", ThisProperty)
        End If

        If cbSame.Checked Then
            cbOwnerStreetSuffix.Text = cbStreetSuffix.Text
        End If
    End Sub

    Public Sub cbOwnerStreetSuffix_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbOwnerStreetSuffix.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim mouseEventArgs As HandledMouseEventArgs = m
        mouseEventArgs.Handled = True
    End Sub

    Private Sub cbOwnerStreetSuffix_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbOwnerStreetSuffix.SelectedIndexChanged
        If (cbOwnerStreetSuffix.SelectedIndex <> 202) And (cbOwnerStreetSuffix.SelectedIndex <> 0) Then
            ValidationRules.validationCheckNon(Me, "cbOwnerStreetSuffix", ThisProperty)
        End If

    End Sub

    ''' <summary>
    ''' Also mirrors on TextChanged, so a typed suffix that selects no item still reaches the owner
    ''' box.
    ''' </summary>
    Private Sub cbStreetSuffix_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbStreetSuffix.TextChanged
        If cbSame.Checked = True Then
            cbOwnerStreetSuffix.Text = cbStreetSuffix.Text
        End If
    End Sub

    Private Sub tbCity_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbCity.TextChanged
        If cbSame.Checked = True Then
            tbOwnerCity.Text = tbCity.Text
        End If
    End Sub

    Private Sub tbZip_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbZip.TextChanged
        If cbSame.Checked = True Then
            tbOwnerZip.Text = tbZip.Text
        End If
    End Sub

    Private Sub tbPhoneNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbPhoneNumber.TextChanged
        If cbSame.Checked = True Then
            tbOwnerPhone.Text = tbPhoneNumber.Text
        End If
    End Sub


    ''' <summary>
    ''' The order matters. The text boxes are copied, then the state value before the county value.
    ''' The state change raises cbOwnerState_SelectedIndexChanged, which refills cbOwnerCounty, so
    ''' the county value is looked up in the refreshed list.
    ''' </summary>
    Private Sub OwnerAddressInactive()
        tbOwnerAddressLine1.Text = tbAddressLine1.Text
        tbOwnerAddressLine2.Text = tbAddressLine2.Text
        tbOwnerFirstName.Text = tbFirstName.Text
        tbOwnerLastName.Text = tbLastName.Text
        tbOwnerCity.Text = tbCity.Text
        tbOwnerPhone.Text = tbPhoneNumber.Text
        tbOwnerZip.Text = tbZip.Text
        cbOwnerState.SelectedValue = cbState.SelectedValue
        cbOwnerStreetSuffix.SelectedValue = cbStreetSuffix.SelectedValue
        cbOwnerCounty.SelectedValue = cbCounty.SelectedValue
        tbOwnerAddressLine1.Enabled = False
        tbOwnerAddressLine2.Enabled = False
        tbOwnerFirstName.Enabled = False
        tbOwnerLastName.Enabled = False
        tbOwnerCity.Enabled = False
        tbOwnerPhone.Enabled = False
        tbOwnerZip.Enabled = False
        cbOwnerCounty.Enabled = False
        cbOwnerState.Enabled = False
        cbOwnerCounty.Enabled = False
        cbOwnerStreetSuffix.Enabled = False
        ' Already True when reached from cbSame_CheckedChanged, so setting it raises no further
        ' CheckedChanged.
        cbSame.Checked = True
        ' Clears ErrorProvider3 marks on the now disabled owner controls. Their values come from
        ' the building side, and the user cannot edit them to clear a mark. tbCareOf is neither
        ' copied nor cleared.
        ErrorProvider3.SetError(tbOwnerAddressLine1, "")
        ErrorProvider3.SetError(tbOwnerAddressLine2, "")
        ErrorProvider3.SetError(tbOwnerFirstName, "")
        ErrorProvider3.SetError(tbOwnerLastName, "")
        ErrorProvider3.SetError(tbOwnerCity, "")
        ErrorProvider3.SetError(tbOwnerPhone, "")
        ErrorProvider3.SetError(tbOwnerZip, "")
        ErrorProvider3.SetError(cbOwnerState, "")
        ErrorProvider3.SetError(cbOwnerCounty, "")
        ErrorProvider3.SetError(cbOwnerStreetSuffix, "")

    End Sub

    ''' <summary>
    ''' Re-enables the owner controls without clearing them, so the copied building values remain as
    ''' a starting point for editing.
    ''' </summary>
    Private Sub OwnerAddressActive()
        tbOwnerAddressLine1.Enabled = True
        tbOwnerAddressLine2.Enabled = True
        tbOwnerFirstName.Enabled = True
        tbOwnerLastName.Enabled = True
        tbOwnerCity.Enabled = True
        tbOwnerPhone.Enabled = True
        tbOwnerZip.Enabled = True
        cbOwnerCounty.Enabled = True
        cbOwnerState.Enabled = True
        cbOwnerCounty.Enabled = True
        cbOwnerStreetSuffix.Enabled = True
        ' Already False when called from the unchecked branch of cbSame_CheckedChanged, so no
        ' extra CheckedChanged is raised.
        cbSame.Checked = False
    End Sub


#End Region

    ''' <summary>
    ''' Selects the whole current text on entry, so the first keystroke replaces it instead of
    ''' inserting into it.
    ''' </summary>
    Private Sub cbDateOfConstruction_Enter(sender As System.Object, e As System.EventArgs) Handles cbDateOfConstruction.Enter
        cbDateOfConstruction.SelectAll()
    End Sub

End Class
