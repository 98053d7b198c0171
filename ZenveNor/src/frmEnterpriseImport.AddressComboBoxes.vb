Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.ExceptionManagement
Imports System.ComponentModel.TypeDescriptor
Imports BELMETEC.Utilities.Validators
Imports BELMETEC

Partial Public Class frmEnterpriseImport
    Inherits System.Windows.Forms.Form

#Region "LastPage - Combo boxes"


    ''' <summary>
    ''' Wheel turns over a mapping combo box would otherwise step through its columns and silently
    ''' change the mapping. The form's OnMouseWheel runs first, then the event is marked handled.
    ''' The same pattern is used by every MouseWheel handler below.
    ''' </summary>
    Public Sub cbLotNumber_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbLotNumber.MouseWheel
        MyBase.OnMouseWheel(m)
        ' The conversion throws InvalidCastException unless the arguments are
        ' HandledMouseEventArgs, which is what WinForms passes to MouseWheel here.
        Dim e As HandledMouseEventArgs = m
        ' e and m are the same object, so the Handled flag set here is seen by the combo box after
        ' the handler returns, and the combo box then skips its own wheel step.
        e.Handled = True

    End Sub
    ''' <summary>
    ''' Copies the chosen column name to the text box and remembers it under "LotNumber". There is
    ''' no stopEvents check, so changes made from code are saved too.
    ''' </summary>
    Private Sub cbLotNumber_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbLotNumber.SelectedIndexChanged
        tbLotNumber.Text = cbLotNumber.Text
        ' The saved value is the text box value just copied from the combo box, so both hold the
        ' same string right after this line.
        htSavedFields("LotNumber") = tbLotNumber.Text
        ' Moving focus to the row's text box takes it off the combo box. Later keys or wheel turns
        ' then don't reach the list.
        tbRow2.Focus()
    End Sub
    ''' <summary>
    ''' Focus leaves the combo as soon as its list closes or the pointer leaves it. tbRow2 is the
    ''' target for the lot and parcel row.
    ''' </summary>
    Private Sub cbParcelNumber_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbParcelNumber.DropDownClosed
        tbRow2.Focus()
    End Sub
    Private Sub cbParcelNumber_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbParcelNumber.MouseLeave
        tbRow2.Focus()
    End Sub
    Public Sub cbParcelNumber_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbParcelNumber.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim e As HandledMouseEventArgs = m
        e.Handled = True
    End Sub
    Private Sub cbParcelNumber_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbParcelNumber.SelectedIndexChanged
        tbParcelNumber.Text = cbParcelNumber.Text
        ' Same pattern as the lot number: saved under "ParcelNumber" on every change, including
        ' changes made from code.
        htSavedFields("ParcelNumber") = tbParcelNumber.Text
        tbRow2.Focus()
    End Sub
    ''' <summary>
    ''' Address line and parse boxes send focus to tbRow3.
    ''' </summary>
    Private Sub cbAddressLine1Parse_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbAddressLine1Parse.DropDownClosed
        tbRow3.Focus()
    End Sub
    Private Sub cbAddressLine1Parse_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbAddressLine1Parse.MouseLeave
        tbRow3.Focus()
    End Sub
    Public Sub cbAddressLine1Parse_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbAddressLine1Parse.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim e As HandledMouseEventArgs = m
        e.Handled = True
    End Sub
    Private Sub cbAddressLine1Parse_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbAddressLine1Parse.SelectedIndexChanged
        ' stopEvents is the guard shared by the address line, parse and street suffix handlers.
        ' When another handler sets this box inside a stopEvents block, nothing here runs, so a
        ' link made from another box doesn't bounce back and undo itself.
        If Not stopEvents Then
            Select Case cbAddressLine1Parse.SelectedIndex
            Case Is = 0 ' complete overwrite
                If cbAddressLine2Parse.SelectedIndex = 3 Or cbAddressLine2Parse.SelectedIndex = 4 Or cbAddressLine2Parse.SelectedIndex = 5 Then
                    cbAddressLine2Parse.SelectedIndex = 0
                    ' The cbAddressLine2 handler enables this parse box again only when a column
                    ' above index 0 is picked, so it stays greyed out until then.
                    cbAddressLine2Parse.Enabled = False
                    cbAddressLine2.SelectedIndex = 0
                    tbAddressLine2.Text = cbAddressLine2.Text
                    cbAddressLine2Parse.SelectedIndex = 0
                End If
                ' Only suffix parse 4 is reset here, and a suffix parse of 3 is left as it is.
                ' Setting the suffix parse to 0 runs its handler case 0, which also clears the
                ' suffix column and saves "StreetSuffix".
                If cbStreetSuffixParse.SelectedIndex = 4 Then
                    cbStreetSuffixParse.SelectedIndex = 0
                    cbStreetSuffixParse.Enabled = False
                    cbStreetSuffix.SelectedIndex = 0
                    tbStreetSuffix.Text = cbStreetSuffix.Text
                    cbStreetSuffix.SelectedIndex = 0
                End If
            ' Same steps as case 0.
            Case Is = 1
                If cbAddressLine2Parse.SelectedIndex = 3 Or cbAddressLine2Parse.SelectedIndex = 4 Or cbAddressLine2Parse.SelectedIndex = 5 Then
                    cbAddressLine2Parse.SelectedIndex = 0
                    cbAddressLine2Parse.Enabled = False
                    cbAddressLine2.SelectedIndex = 0
                    tbAddressLine2.Text = cbAddressLine2.Text
                    cbAddressLine2Parse.SelectedIndex = 0
                End If
                If cbStreetSuffixParse.SelectedIndex = 4 Then
                    cbStreetSuffixParse.SelectedIndex = 0
                    cbStreetSuffixParse.Enabled = False
                    cbStreetSuffix.SelectedIndex = 0
                    tbStreetSuffix.Text = cbStreetSuffix.Text
                    cbStreetSuffix.SelectedIndex = 0
                End If

            Case Is = 2
                ' Street All
                stopEvents = True
                cbAddressLine2Parse.SelectedIndex = 3
                cbAddressLine2.SelectedIndex = cbAddressLine1.SelectedIndex
                tbAddressLine2.Text = cbAddressLine1.Text
                cbAddressLine2Parse.Enabled = True
                cbStreetSuffixParse.SelectedIndex = 3
                cbStreetSuffix.SelectedIndex = cbAddressLine1.SelectedIndex
                tbStreetSuffix.Text = cbAddressLine1.Text
                cbStreetSuffixParse.Enabled = True
                ' This must be cleared before leaving the case, because while it is True every
                ' guarded handler in this file ignores its events.
                stopEvents = False
            Case Is = 3
                ' Street Remove Building Number 
                stopEvents = True
                cbAddressLine2Parse.SelectedIndex = 4
                cbAddressLine2.SelectedIndex = cbAddressLine1.SelectedIndex
                tbAddressLine2.Text = cbAddressLine1.Text
                cbAddressLine2Parse.Enabled = True

                ' A suffix still linked by an earlier choice 2 or 4 is unlinked. This is still
                ' inside stopEvents, so the suffix handlers don't run and the suffix text is reset
                ' by hand.
                If cbStreetSuffixParse.SelectedIndex = 3 Or cbStreetSuffixParse.SelectedIndex = 4 Then
                    cbStreetSuffixParse.SelectedIndex = 0
                    cbStreetSuffixParse.Enabled = False
                    cbStreetSuffix.SelectedIndex = 0
                    tbStreetSuffix.Text = cbStreetSuffix.Text
                    cbStreetSuffix.SelectedIndex = 0

                End If

                stopEvents = False

            Case Is = 4
                ' selected street
                stopEvents = True
                cbAddressLine2Parse.SelectedIndex = 5
                cbAddressLine2.SelectedIndex = cbAddressLine1.SelectedIndex
                tbAddressLine2.Text = tbAddressLine1.Text
                cbAddressLine2Parse.Enabled = True

                cbStreetSuffixParse.SelectedIndex = 4
                cbStreetSuffix.SelectedIndex = cbAddressLine1.SelectedIndex
                tbStreetSuffix.Text = tbAddressLine1.Text
                cbStreetSuffixParse.Enabled = True
                stopEvents = False

            End Select
            ' Focus moves for every index, including -1, after any links are set.
            tbRow3.Focus()

        End If

    End Sub
    Private Sub cbAddressLine2Parse_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbAddressLine2Parse.DropDownClosed
        tbRow3.Focus()
    End Sub
    Private Sub cbAddressLine2Parse_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbAddressLine2Parse.MouseLeave
        tbRow3.Focus()
    End Sub
    Public Sub cbAddressLine2Parse_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbAddressLine2Parse.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim e As HandledMouseEventArgs = m
        e.Handled = True
    End Sub
    Private Sub cbAddressLine2Parse_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbAddressLine2Parse.SelectedIndexChanged
        If Not stopEvents Then


            Select Case cbAddressLine2Parse.SelectedIndex
            Case Is = 0
                ' This runs outside stopEvents, so the cbAddressLine2 handler runs when the index
                ' changes. It copies the index-0 text, sets this parse box to 0 (already 0, so no
                ' event) and saves the value under "AddressLine2".
                cbAddressLine2.SelectedIndex = 0
                cbAddressLine2Parse.Enabled = False

                If cbAddressLine1Parse.SelectedIndex = 2 Or cbAddressLine1Parse.SelectedIndex = 3 Or cbAddressLine1Parse.SelectedIndex = 4 Then
                    stopEvents = True
                    cbAddressLine1Parse.SelectedIndex = 0
                    cbAddressLine1Parse.Enabled = False
                    tbAddressLine1.Text = ""
                    cbAddressLine1Parse.SelectedIndex = 0
                    cbAddressLine1.SelectedIndex = 0
                    tbAddressLine1.Text = cbAddressLine1.Text
                    stopEvents = False
                End If
                If cbStreetSuffixParse.SelectedIndex = 2 Or cbStreetSuffixParse.SelectedIndex = 3 Then
                    cbStreetSuffixParse.SelectedIndex = 0
                    cbStreetSuffixParse.Enabled = False
                    cbStreetSuffix.SelectedIndex = 0
                    tbStreetSuffix.Text = cbStreetSuffix.Text
                    cbStreetSuffix.SelectedIndex = 0
                End If
            Case Is = 1
                If cbAddressLine1Parse.SelectedIndex = 2 Or cbAddressLine1Parse.SelectedIndex = 3 Or cbAddressLine1Parse.SelectedIndex = 4 Then
                    stopEvents = True

                    cbAddressLine1Parse.SelectedIndex = 0
                    cbAddressLine1Parse.Enabled = False
                    tbAddressLine1.Text = ""
                    cbAddressLine1Parse.SelectedIndex = 0
                    cbAddressLine1.SelectedIndex = 0
                    tbAddressLine1.Text = cbAddressLine1.Text
                    stopEvents = False
                End If
                stopEvents = True
                cbStreetSuffixParse.SelectedIndex = 2
                cbStreetSuffixParse.Enabled = True
                cbStreetSuffix.SelectedIndex = cbAddressLine2.SelectedIndex
                tbStreetSuffix.Text = cbStreetSuffix.Text
                stopEvents = False
            Case Is = 2
                If cbAddressLine1Parse.SelectedIndex = 2 Or cbAddressLine1Parse.SelectedIndex = 3 Or cbAddressLine1Parse.SelectedIndex = 4 Then
                    stopEvents = True

                    cbAddressLine1Parse.SelectedIndex = 0
                    cbAddressLine1Parse.Enabled = False
                    tbAddressLine1.Text = ""
                    cbAddressLine1Parse.SelectedIndex = 0
                    cbAddressLine1.SelectedIndex = 0
                    tbAddressLine1.Text = cbAddressLine1.Text
                    stopEvents = False
                End If
                If cbStreetSuffixParse.SelectedIndex = 2 Or cbStreetSuffixParse.SelectedIndex = 3 Then
                    cbStreetSuffixParse.SelectedIndex = 0
                    cbStreetSuffixParse.Enabled = False
                    cbStreetSuffix.SelectedIndex = 0
                    tbStreetSuffix.Text = cbStreetSuffix.Text
                    cbStreetSuffix.SelectedIndex = 0
                End If
            Case Is = 3
                ' All
                stopEvents = True

                cbAddressLine1Parse.SelectedIndex = 2
                cbAddressLine1.SelectedIndex = cbAddressLine2.SelectedIndex
                tbAddressLine1.Text = cbAddressLine1.Text
                cbAddressLine1Parse.Enabled = True
                cbStreetSuffixParse.SelectedIndex = 2
                cbStreetSuffixParse.Enabled = True
                cbStreetSuffix.SelectedIndex = cbAddressLine2.SelectedIndex
                tbStreetSuffix.Text = cbStreetSuffix.Text
                stopEvents = False

            Case Is = 4
                stopEvents = True

                cbAddressLine1Parse.SelectedIndex = 3
                cbAddressLine1.SelectedIndex = cbAddressLine2.SelectedIndex
                tbAddressLine1.Text = cbAddressLine1.Text
                cbAddressLine1Parse.Enabled = True
                stopEvents = False
                If cbStreetSuffixParse.SelectedIndex = 2 Or cbStreetSuffixParse.SelectedIndex = 3 Then
                    cbStreetSuffixParse.SelectedIndex = 0
                    cbStreetSuffixParse.Enabled = False
                    cbStreetSuffix.SelectedIndex = 0
                    tbStreetSuffix.Text = cbStreetSuffix.Text
                    cbStreetSuffix.SelectedIndex = 0
                End If

            Case Is = 5
                ' selected street
                stopEvents = True

                cbAddressLine1Parse.SelectedIndex = 4
                cbAddressLine1Parse.Enabled = True
                tbAddressLine1.Text = tbAddressLine2.Text
                cbAddressLine1.SelectedIndex = cbAddressLine2.SelectedIndex
                cbStreetSuffixParse.SelectedIndex = 3
                cbStreetSuffixParse.Enabled = True
                tbStreetSuffix.Text = tbAddressLine2.Text
                cbStreetSuffix.SelectedIndex = cbAddressLine2.SelectedIndex
                stopEvents = False

            End Select
            ' Focus moves after every index, whether a case matched or not.
            tbRow3.Focus()
        End If
    End Sub

    Private Sub cbAddressLine1_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbAddressLine1.DropDownClosed
        tbRow3.Focus()

    End Sub
    Private Sub cbAddressLine1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbAddressLine1.MouseLeave
        tbRow3.Focus()
    End Sub
    Public Sub cbAddressLine1_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbAddressLine1.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim e As HandledMouseEventArgs = m
        e.Handled = True
    End Sub
    Private Sub cbAddressLine1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbAddressLine1.SelectedIndexChanged
        If Not stopEvents Then
            ' This runs before the index check, so index 0 also writes its text into
            ' tbAddressLine1.
            tbAddressLine1.Text = cbAddressLine1.Text

            If cbAddressLine1.SelectedIndex > 0 Then

                cbAddressLine1Parse.Enabled = True
                If cbAddressLine2Parse.SelectedIndex = 3 Or cbAddressLine2Parse.SelectedIndex = 4 Or cbAddressLine2Parse.SelectedIndex = 5 Then
                    cbAddressLine2.SelectedIndex = cbAddressLine1.SelectedIndex
                End If
                If cbStreetSuffixParse.SelectedIndex = 3 Or cbStreetSuffixParse.SelectedIndex = 4 Then
                    cbStreetSuffix.SelectedIndex = cbAddressLine1.SelectedIndex
                    tbStreetSuffix.Text = cbAddressLine1.Text
                End If

            Else
                cbAddressLine1Parse.Enabled = False
                cbAddressLine1Parse.SelectedIndex = 0
            End If
            ' Saved on every change, including index 0, so clearing the column also replaces the
            ' remembered mapping.
            htSavedFields.Item("AddressLine1") = cbAddressLine1.Text


            tbRow3.Focus()
        End If
    End Sub
   
    Private Sub cbAddressLine2_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbAddressLine2.DropDownClosed
        tbRow3.Focus()

    End Sub
    Private Sub cbAddressLine2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbAddressLine2.MouseLeave
        tbRow3.Focus()
    End Sub
    Public Sub cbAddressLine2_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbAddressLine2.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim e As HandledMouseEventArgs = m
        e.Handled = True
    End Sub
    Private Sub cbAddressLine2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbAddressLine2.SelectedIndexChanged
        If Not stopEvents Then

            ' This is copied before the index check, so index 0 also writes its text to
            ' tbAddressLine2.
            tbAddressLine2.Text = cbAddressLine2.Text

            If cbAddressLine2.SelectedIndex > 0 Then

                cbAddressLine2Parse.Enabled = True
                If cbAddressLine1Parse.SelectedIndex = 2 Or cbAddressLine1Parse.SelectedIndex = 3 Or cbAddressLine1Parse.SelectedIndex = 4 Then
                    cbAddressLine1.SelectedIndex = cbAddressLine2.SelectedIndex
                    tbAddressLine1.Text = cbAddressLine1.Text
                End If
                If cbStreetSuffixParse.SelectedIndex = 2 Or cbStreetSuffixParse.SelectedIndex = 3 Or cbStreetSuffixParse.SelectedIndex = 4 Then
                    cbStreetSuffix.SelectedIndex = cbAddressLine2.SelectedIndex
                    tbStreetSuffix.Text = cbAddressLine2.Text
                End If

            Else
                cbAddressLine2Parse.Enabled = False
                cbAddressLine2Parse.SelectedIndex = 0
            End If
            ' Saved on every change, including index 0.
            htSavedFields.Item("AddressLine2") = cbAddressLine2.Text

            tbRow3.Focus()

        End If
    End Sub
    ''' <summary>
    ''' Street suffix and direction boxes send focus to tbRow4.
    ''' </summary>
    Private Sub cbStreetSuffixParse_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbStreetSuffixParse.DropDownClosed
        tbRow4.Focus()


    End Sub
    Private Sub cbStreetSuffixParse_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbStreetSuffixParse.MouseLeave
        tbRow4.Focus()
    End Sub
    Public Sub cbStreetSuffixParse_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbStreetSuffixParse.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim e As HandledMouseEventArgs = m
        e.Handled = True
    End Sub

    Private Sub cbStreetSuffixParse_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbStreetSuffixParse.SelectedIndexChanged
        If Not stopEvents Then


            Select Case cbStreetSuffixParse.SelectedIndex
            Case Is = 0 ' different or all empty
                ' This runs outside stopEvents, so when the index changes the suffix column
                ' handler runs, disables this parse box and saves "StreetSuffix".
                cbStreetSuffix.SelectedIndex = 0
                tbStreetSuffix.Text = cbStreetSuffix.Text
                cbStreetSuffixParse.Enabled = False

                If cbAddressLine1Parse.SelectedIndex = 2 Or cbAddressLine1Parse.SelectedIndex = 3 Or cbAddressLine1Parse.SelectedIndex = 4 Then
                    stopEvents = True
                    cbAddressLine1Parse.SelectedIndex = 0
                    cbAddressLine1Parse.Enabled = False
                    tbAddressLine1.Text = ""
                    cbAddressLine1Parse.SelectedIndex = 0
                    cbAddressLine1.SelectedIndex = 0
                    tbAddressLine1.Text = cbAddressLine1.Text
                    stopEvents = False
                End If

                If cbAddressLine2Parse.SelectedIndex = 1 Or cbAddressLine2Parse.SelectedIndex = 3 Or cbAddressLine2Parse.SelectedIndex = 5 Then
                    cbAddressLine2Parse.SelectedIndex = 0
                    cbAddressLine2Parse.Enabled = False
                    cbAddressLine2.SelectedIndex = 0
                    tbAddressLine2.Text = cbAddressLine2.Text
                    cbAddressLine2Parse.SelectedIndex = 0
                End If

            ' Choice 1 drops every link but leaves the suffix column and its text as they are.
            Case Is = 1 ' pre
                If cbAddressLine1Parse.SelectedIndex = 2 Or cbAddressLine1Parse.SelectedIndex = 3 Or cbAddressLine1Parse.SelectedIndex = 4 Then
                    stopEvents = True
                    cbAddressLine1Parse.SelectedIndex = 0
                    cbAddressLine1Parse.Enabled = False
                    tbAddressLine1.Text = ""
                    cbAddressLine1Parse.SelectedIndex = 0
                    cbAddressLine1.SelectedIndex = 0
                    tbAddressLine1.Text = cbAddressLine1.Text
                    stopEvents = False
                End If
                If cbAddressLine2Parse.SelectedIndex = 1 Or cbAddressLine2Parse.SelectedIndex = 3 Or cbAddressLine2Parse.SelectedIndex = 5 Then
                    cbAddressLine2Parse.SelectedIndex = 0
                    cbAddressLine2Parse.Enabled = False
                    cbAddressLine2.SelectedIndex = 0
                    tbAddressLine2.Text = cbAddressLine2.Text
                    cbAddressLine2Parse.SelectedIndex = 0
                End If
            Case Is = 2 ' Remove Before
                If cbAddressLine1Parse.SelectedIndex = 0 Or cbAddressLine1Parse.SelectedIndex = 2 Or cbAddressLine1Parse.SelectedIndex = 3 Or cbAddressLine1Parse.SelectedIndex = 4 Then
                    stopEvents = True

                    cbAddressLine1Parse.SelectedIndex = 0
                    cbAddressLine1Parse.Enabled = False
                    tbAddressLine1.Text = ""
                    cbAddressLine1Parse.SelectedIndex = 0
                    cbAddressLine1.SelectedIndex = 0
                    tbAddressLine1.Text = cbAddressLine1.Text
                    stopEvents = False
                End If
                If cbAddressLine2Parse.SelectedIndex = 0 Or cbAddressLine2Parse.SelectedIndex = 1 Or cbAddressLine2Parse.SelectedIndex = 3 Or cbAddressLine2Parse.SelectedIndex = 5 Then
                    stopEvents = True
                    cbAddressLine2Parse.SelectedIndex = 1
                    cbAddressLine2.SelectedIndex = cbStreetSuffix.SelectedIndex
                    tbAddressLine2.Text = cbAddressLine2.Text
                    cbAddressLine2Parse.Enabled = True
                    stopEvents = False

                End If

            Case Is = 3 'All
                If cbAddressLine1Parse.SelectedIndex = 0 Or cbAddressLine1Parse.SelectedIndex = 2 Or cbAddressLine1Parse.SelectedIndex = 4 Then
                    stopEvents = True
                    cbAddressLine1Parse.SelectedIndex = 2
                    cbAddressLine1.SelectedIndex = cbStreetSuffix.SelectedIndex
                    tbAddressLine1.Text = cbAddressLine1.Text
                    cbAddressLine1Parse.Enabled = True
                    stopEvents = False
                End If
                If cbAddressLine2Parse.SelectedIndex = 0 Or cbAddressLine2Parse.SelectedIndex = 1 Or cbAddressLine2Parse.SelectedIndex = 3 Or cbAddressLine2Parse.SelectedIndex = 5 Then
                    stopEvents = True
                    cbAddressLine2Parse.SelectedIndex = 3
                    cbAddressLine2.SelectedIndex = cbStreetSuffix.SelectedIndex
                    tbAddressLine2.Text = cbAddressLine2.Text
                    cbAddressLine2Parse.Enabled = True
                    stopEvents = False

                End If


            ' Selected links both lines unconditionally, whatever their parse was before.
            Case Is = 4 ' Selected 
                stopEvents = True
                cbAddressLine1Parse.SelectedIndex = 4
                cbAddressLine1Parse.Enabled = True
                cbAddressLine1.SelectedIndex = cbStreetSuffix.SelectedIndex
                tbAddressLine1.Text = cbAddressLine1.Text
                cbAddressLine2Parse.SelectedIndex = 5
                cbAddressLine2.SelectedIndex = cbStreetSuffix.SelectedIndex
                tbAddressLine2.Text = cbAddressLine2.Text
                cbAddressLine2Parse.Enabled = True
                stopEvents = False

            End Select
            ' Focus moves after every index, whether a case matched or not.
            tbRow4.Focus()
        End If
    End Sub
    Private Sub cbStreetSuffix_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbStreetSuffix.DropDownClosed
        tbRow4.Focus()
    End Sub
    Private Sub cbStreetSuffix_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbStreetSuffix.MouseLeave
        tbRow4.Focus()
    End Sub
    Public Sub cbStreetSuffix_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbStreetSuffix.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim e As HandledMouseEventArgs = m
        e.Handled = True
    End Sub
    ''' <summary>
    ''' The suffix text is refreshed only for a real column (index above 0). Index 0 leaves
    ''' tbStreetSuffix as it was and only disables the parse box.
    ''' </summary>
    Private Sub cbStreetSuffix_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbStreetSuffix.SelectedIndexChanged
        If Not stopEvents Then


            If cbStreetSuffix.SelectedIndex > 0 Then

                cbStreetSuffixParse.Enabled = True
                ' For index 0 or -1 the text box keeps its last value.
                tbStreetSuffix.Text = cbStreetSuffix.Text
            Else
                cbStreetSuffixParse.Enabled = False

            End If


            If cbStreetSuffix.SelectedIndex > 0 Then
                If cbAddressLine1Parse.SelectedIndex = 2 Or cbAddressLine1Parse.SelectedIndex = 4 Then
                    cbAddressLine1.SelectedIndex = cbStreetSuffix.SelectedIndex
                    tbAddressLine1.Text = cbStreetSuffix.Text
                End If
                If cbAddressLine2Parse.SelectedIndex = 1 Or cbAddressLine2Parse.SelectedIndex = 3 Or cbAddressLine2Parse.SelectedIndex = 5 Then
                    cbAddressLine2.SelectedIndex = cbStreetSuffix.SelectedIndex
                    tbAddressLine2.Text = cbStreetSuffix.Text
                End If
            End If
            ' This is saved on every guarded change, index 0 included, so clearing the column
            ' replaces the remembered suffix.
            htSavedFields.Item("StreetSuffix") = cbStreetSuffix.Text

            tbRow4.Focus()
        End If
    End Sub
    Private Sub cbDirection_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbDirection.DropDownClosed
        tbRow4.Focus()
    End Sub
    Private Sub cbDirection_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbDirection.MouseLeave
        tbRow4.Focus()
    End Sub
    Public Sub cbDirection_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbDirection.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim e As HandledMouseEventArgs = m
        e.Handled = True
    End Sub
    ''' <summary>
    ''' Remembered under "Direction". Later selections overwrite the entry.
    ''' </summary>
    Private Sub cbDirection_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbDirection.SelectedIndexChanged
        tbDirection.Text = cbDirection.Text
        htSavedFields("Direction") = tbDirection.Text
        tbRow4.Focus()
    End Sub
    ''' <summary>
    ''' City and unit boxes send focus to tbRow5.
    ''' </summary>
    Private Sub cbCity_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbCity.DropDownClosed
        tbRow5.Focus()

    End Sub
    Private Sub cbCity_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbCity.MouseLeave
        tbRow5.Focus()
    End Sub
    Public Sub cbCity_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbCity.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim e As HandledMouseEventArgs = m
        e.Handled = True
    End Sub
    Private Sub cbCity_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbCity.SelectedIndexChanged
        tbCity.Text = cbCity.Text
        ' Saved under "City". Like the other single-column fields below, it has no stopEvents
        ' check and no link to a parse box, so the text box and the saved value match the combo
        ' box right after each change.
        htSavedFields("City") = cbCity.Text

        tbRow5.Focus()
    End Sub
    Private Sub cbUnit_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbUnit.DropDownClosed
        tbRow5.Focus()
    End Sub
    Public Sub cbUnit_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbUnit.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim e As HandledMouseEventArgs = m
        e.Handled = True
    End Sub
    Private Sub cbUnit_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbUnit.MouseLeave
        tbRow5.Focus()
    End Sub
    Private Sub cbUnit_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbUnit.SelectedIndexChanged
        tbUnit.Text = cbUnit.Text
        ' Saved under "Unit". The saved value is the text box value just copied from the combo
        ' box.
        htSavedFields("Unit") = tbUnit.Text
        tbRow5.Focus()
    End Sub

    ''' <summary>
    ''' County and state boxes send focus to tbRow6.
    ''' </summary>
    Private Sub cbCounty_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbCounty.DropDownClosed
        tbRow6.Focus()

    End Sub
    Private Sub cbCounty_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbCounty.MouseLeave
        tbRow6.Focus()
    End Sub
    Public Sub cbCounty_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbCounty.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim e As HandledMouseEventArgs = m
        e.Handled = True
    End Sub
    Private Sub cbCounty_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbCounty.SelectedIndexChanged
        tbCounty.Text = cbCounty.Text
        ' Saved under "County", taken straight from the combo box text.
        htSavedFields("County") = cbCounty.Text
        tbRow6.Focus()
    End Sub
    Private Sub cbState_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbState.DropDownClosed
        tbRow6.Focus()

    End Sub
    Public Sub cbState_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbState.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim e As HandledMouseEventArgs = m
        e.Handled = True
    End Sub
    Private Sub cbState_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbState.MouseLeave
        tbRow6.Focus()
    End Sub
    Private Sub cbState_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbState.SelectedIndexChanged
        tbState.Text = cbState.Text
        ' Saved under "State", taken straight from the combo box text.
        htSavedFields("State") = cbState.Text
        tbRow6.Focus()
    End Sub
    ''' <summary>
    ''' Zip and construction year boxes send focus to tbRow7.
    ''' </summary>
    Private Sub cbZip_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbZip.DropDownClosed
        tbRow7.Focus()

    End Sub
    Public Sub cbZip_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbZip.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim e As HandledMouseEventArgs = m
        e.Handled = True
    End Sub
    Private Sub cbZip_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbZip.MouseLeave
        tbRow7.Focus()

    End Sub
    Private Sub cbZip_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbZip.SelectedIndexChanged
        tbZip.Text = cbZip.Text
        ' Saved under "Zip". Only the column name is stored, and no format is checked here.
        htSavedFields("Zip") = cbZip.Text
        tbRow7.Focus()
    End Sub
    Public Sub cbDateOfConstruction_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbDateOfConstruction.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim e As HandledMouseEventArgs = m
        e.Handled = True
    End Sub
    Private Sub cbDateOfConstruction_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbDateOfConstruction.DropDownClosed
        tbRow7.Focus()

    End Sub
    Private Sub cbDateOfConstruction_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbDateOfConstruction.MouseLeave
        tbRow7.Focus()
    End Sub

    ''' <summary>
    ''' Saved under "YearOfConstruction", not under the control's name, so readers of htSavedFields
    ''' must use that key.
    ''' </summary>
    Private Sub cbDateOfConstruction_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbDateOfConstruction.SelectedIndexChanged
        tbYearOfConstruction.Text = cbDateOfConstruction.Text
        htSavedFields("YearOfConstruction") = cbDateOfConstruction.Text

        tbRow7.Focus()
    End Sub

    ''' <summary>
    ''' Longitude and latitude boxes send focus to tbRow8.
    ''' </summary>
    Private Sub cbLongitude_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbLongitude.DropDownClosed
        tbRow8.Focus()
    End Sub
    Public Sub cbLongitude_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbLongitude.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim e As HandledMouseEventArgs = m
        e.Handled = True
    End Sub
    Private Sub cbLongitude_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbLongitude.MouseLeave
        tbRow8.Focus()
    End Sub
    Private Sub cbLongitude_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbLongitude.SelectedIndexChanged
        tbLongitude.Text = cbLongitude.Text
        ' Saved under "Longitude". This stores the chosen column name, not a coordinate, so no
        ' numeric check applies.
        htSavedFields("Longitude") = cbLongitude.Text
        tbRow8.Focus()
    End Sub
    Private Sub cbLatitude_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbLatitude.DropDownClosed
        tbRow8.Focus()
    End Sub
    Private Sub cbLatitude_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbLatitude.MouseLeave
        tbRow8.Focus()
    End Sub
    Public Sub cbLatitude_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbLatitude.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim e As HandledMouseEventArgs = m
        e.Handled = True
    End Sub
    Private Sub cbLatitude_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbLatitude.SelectedIndexChanged
        tbLatitude.Text = cbLatitude.Text
        ' Saved under "Latitude", with the column name stored in the same way as longitude.
        htSavedFields("Latitude") = cbLatitude.Text
        tbRow8.Focus()

    End Sub
    ''' <summary>
    ''' Community name and ID boxes send focus to tbRow9.
    ''' </summary>
    Private Sub cbCommunityName_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbCommunityName.DropDownClosed
        tbRow9.Focus()
    End Sub
    Private Sub cbCommunityName_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbCommunityName.MouseLeave
        tbRow9.Focus()
    End Sub
    Public Sub cbCommunityName_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbCommunityName.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim e As HandledMouseEventArgs = m
        e.Handled = True
    End Sub
    Private Sub cbCommunityName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbCommunityName.SelectedIndexChanged
        tbCommunityName.Text = cbCommunityName.Text
        ' Saved under "CommunityName". The row 9 text box takes focus afterwards, as with the
        ' other community box.
        htSavedFields("CommunityName") = cbCommunityName.Text

        tbRow9.Focus()

    End Sub
    Private Sub cbCommunityID_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbCommunityID.DropDownClosed
        tbRow9.Focus()
    End Sub
    Private Sub cbCommunityID_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbCommunityID.MouseLeave

        tbRow9.Focus()
    End Sub
    Public Sub cbCommunityID_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles cbCommunityID.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim e As HandledMouseEventArgs = m
        e.Handled = True
    End Sub

#End Region



End Class
