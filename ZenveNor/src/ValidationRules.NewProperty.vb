' Validates the new-property form and shows or clears a message beside each control through the
' form's error providers. Passing a control name checks only the block keyed to that name, while
' the default empty string runs every block in one pass. Each block reads its control, decides,
' and calls SetError with either a message or an empty string, so a control's indicator always
' reflects the last check written to it. Several blocks write to the same controls (cbState,
' tbLongitude, tbLatitude), so the order of the blocks decides which message is left showing.
Imports System.Text.RegularExpressions
Imports BELMETEC.CALMEVIO.BELMETEC
Imports BELMETEC.CALMEVIO.BD
Imports System.Math
Partial Public Class ValidationRules
#Region "New Property"
    ''' <summary>
    ''' ControlName is matched exactly against fixed keys, and some keys differ from the control
    ''' they check: "tbZip" checks tbZipCode, "cbDateOfConstruction" checks tbYearOfConstruction,
    ''' and "cbFloodWay" checks cbRegFloodway.
    ''' </summary>
    Public Shared Function validationCheckNewProperty(ByRef theForm As frmNewProperty, Optional ByVal ControlName As String = "") As Boolean
        Dim validationErrorText As String = ""
        Dim validationEntry As String = ""

        If ControlName = "cbStructureType" Or ControlName = "" Then
            ' Only the structure type reports through ErrorProvider1, and every later check uses
            ' ErrorProvider2.
            If theForm.cbStructureType.SelectedIndex = 0 Then
                theForm.ErrorProvider1.SetError(theForm.cbStructureType, "You must select a Structure Type.")
            Else
                theForm.ErrorProvider1.SetError(theForm.cbStructureType, "")
            End If
        End If

        If ControlName = "tbFirstName" Or ControlName = "" Then
            validationEntry = theForm.tbFirstName.Text.Trim
            ' The text is trimmed first, so input made only of spaces counts as empty.
            If validationEntry.Length = 0 Then
                theForm.ErrorProvider2.SetError(theForm.tbFirstName, "Please enter the first name for the property.")
            Else
                theForm.ErrorProvider2.SetError(theForm.tbFirstName, "")
            End If
        End If

        If ControlName = "tbLastName" Or ControlName = "" Then
            validationEntry = theForm.tbLastName.Text.Trim
            If validationEntry.Length = 0 Then
                theForm.ErrorProvider2.SetError(theForm.tbLastName, "Please enter the last name for the property.")
            Else
                theForm.ErrorProvider2.SetError(theForm.tbLastName, "")
            End If
        End If

        If ControlName = "tbAddressLine1" Or ControlName = "" Then
            validationEntry = theForm.tbAddressLine1.Text.Trim
            If validationEntry.Length = 0 Then
                theForm.ErrorProvider2.SetError(theForm.tbAddressLine1, "Please enter the address number for the property.")
            Else
                theForm.ErrorProvider2.SetError(theForm.tbAddressLine1, "")
            End If
        End If

        If ControlName = "tbAddressLine2" Or ControlName = "" Then
            validationEntry = theForm.tbAddressLine2.Text.Trim
            If validationEntry.Length = 0 Then
                theForm.ErrorProvider2.SetError(theForm.tbAddressLine2, "Please enter the street (without suffix) for the property")
            Else
                theForm.ErrorProvider2.SetError(theForm.tbAddressLine2, "")
            End If
        End If

        If ControlName = "cbStreetSuffix" Or ControlName = "" Then
            ' The index becomes a string and is then compared to the number 1 through late-bound
            ' conversion. No selection (-1) and the first item (0) both fail, so index 0 works as
            ' a placeholder entry.
            validationEntry = CStr(theForm.cbStreetSuffix.SelectedIndex)
            If validationEntry < 1 Then
                theForm.ErrorProvider2.SetError(theForm.cbStreetSuffix, "Please enter the street suffix for the property.")
            Else
                theForm.ErrorProvider2.SetError(theForm.cbStreetSuffix, "")
            End If
        End If

        If ControlName = "tbCity" Or ControlName = "" Then
            validationEntry = theForm.tbCity.Text.Trim
            If validationEntry.Length = 0 Then
                theForm.ErrorProvider2.SetError(theForm.tbCity, "Please enter the city for the property.")
            Else
                theForm.ErrorProvider2.SetError(theForm.tbCity, "")
            End If
        End If

        If ControlName = "cbState" Or ControlName = "" Then
            validationEntry = CStr(theForm.cbState.SelectedIndex)
            If validationEntry < 1 Then
                theForm.ErrorProvider2.SetError(theForm.cbState, "Please enter the state for the property.")
            Else
                theForm.ErrorProvider2.SetError(theForm.cbState, "")
            End If
        End If

        'Check to make sure Longitude is in the correct state
        If theForm.CheckLatLong Then
            ' In VB, And binds tighter than Or, so this reads as key "tbLongitudeVState", or
            ' (empty key and numeric longitude). With the empty key, a blank or non-numeric
            ' longitude skips the state comparison here and is judged by the tbLongitude block
            ' further down.
            If ControlName = "tbLongitudeVState" Or ControlName = "" And IsNumeric(theForm.tbLongitude.Text) Then
                validationErrorText = ""
                ' The blank-to-"0" rewrite can only happen when the explicit "tbLongitudeVState"
                ' key is used, because the empty-key path has already required numeric text. The
                ' rewrite also changes what the user sees in the box.
                If theForm.tbLongitude.Text = "" Then theForm.tbLongitude.Text = "0"
                Dim Valid As Boolean
                ' The state's combo index is passed rather than its text, so the state list must
                ' stay in the order that Utilities.checkLongitude expects.
                Valid = Utilities.checkLongitude(CDbl(theForm.tbLongitude.Text), theForm.cbState.SelectedIndex)
                If Valid = False Then validationErrorText = "The Longitude you entered is not within the state you selected."
                theForm.ErrorProvider2.SetError(theForm.tbLongitude, validationErrorText)
                ' The same message also goes on cbState, replacing the result of the cbState check
                ' above. A pass here clears any "Please enter the state" message set a moment
                ' earlier.
                theForm.ErrorProvider2.SetError(theForm.cbState, validationErrorText)
            End If

            'Check to make sure Latitude is in the correct state
            If ControlName = "tbLatitudeVState" Or ControlName = "" And IsNumeric(theForm.tbLatitude.Text) Then
                validationErrorText = ""
                If theForm.tbLatitude.Text = "" Then theForm.tbLatitude.Text = "0"
                Dim Valid As Boolean
                Valid = Utilities.checkLatitude(CDbl(theForm.tbLatitude.Text), theForm.cbState.SelectedIndex)
                If Valid = False Then validationErrorText = "The Latitude you entered is not within the state you selected."
                theForm.ErrorProvider2.SetError(theForm.tbLatitude, validationErrorText)
                ' Latitude writes to cbState after longitude does, so a passing latitude clears a
                ' longitude mismatch shown on the state combo.
                theForm.ErrorProvider2.SetError(theForm.cbState, validationErrorText)
            End If
        End If

        If ControlName = "cbCounty" Or ControlName = "" Then
            validationEntry = CStr(theForm.cbCounty.SelectedIndex)
            If validationEntry < 1 Then
                theForm.ErrorProvider2.SetError(theForm.cbCounty, "Please enter the county for the property.")
            Else
                theForm.ErrorProvider2.SetError(theForm.cbCounty, "")
            End If
        End If

        If ControlName = "tbZip" Or ControlName = "" Then
            validationEntry = theForm.tbZipCode.Text.Trim
            ' The pattern is anchored at both ends, so it accepts only the whole entry: "12345",
            ' "12345-6789" and "123456789" pass, while "1234" and "12345-678" fail.
            Dim MyRegex As New Regex("^(\d{5}-\d{4}|\d{5}|\d{9})$")
            If MyRegex.IsMatch(validationEntry) = False Then
                theForm.ErrorProvider2.SetError(theForm.tbZipCode, "Please enter a valid zip code for the property" & vbNewLine & "(Either 'XXXXX', 'XXXXX-XXXX' or 'XXXXXXXXX').")
            Else
                theForm.ErrorProvider2.SetError(theForm.tbZipCode, "")
            End If
        End If

        If ControlName = "cbDateOfConstruction" Or ControlName = "" Then
            Dim message As String = ""
            validationEntry = theForm.tbYearOfConstruction.Text.Trim
            Dim theYear As Integer
            Dim intYear As Integer = Today.Year
            Try
                ' The assignment converts the text implicitly. Text that cannot convert throws,
                ' and the Catch then clears the box.
                theYear = theForm.tbYearOfConstruction.Text
                ' The accepted range is 1609 up to and including the current year. For example,
                ' 1608 fails, and next year's value also fails.
                If Not (theYear > 1608 And theYear <= intYear) Then
                    message = "Please enter a valid Year"
                End If
            Catch ex As Exception
                theForm.tbYearOfConstruction.Text = ""
                message = "Please enter a valid Year"
            End Try
            theForm.ErrorProvider2.SetError(theForm.tbYearOfConstruction, message)
        End If

        If ControlName = "tbCommunityID" Or ControlName = "" Then
            validationEntry = theForm.tbCommunityID.Text.Trim
            ' The entry must be exactly six characters and numeric, so "123456" passes while
            ' "12345" and "12a456" fail.
            If Not validationEntry.Trim.Length = 6 Or Not IsNumeric(validationEntry) Then
                theForm.ErrorProvider2.SetError(theForm.tbCommunityID, "Please enter a valid NFIP Community Name ID, this is a 6-digit number.")
            Else
                theForm.ErrorProvider2.SetError(theForm.tbCommunityID, "")
            End If
        End If

        If ControlName = "tbFirmPanelNumber" Or ControlName = "" Then
            validationEntry = theForm.tbFirmPanelNumber.Text.Trim
            ' This block sets no rule of its own; it only clears any earlier error on the panel
            ' number.
            theForm.ErrorProvider2.SetError(theForm.tbFirmPanelNumber, "")
        End If

        If ControlName = "tbBFE" Or ControlName = "" Then
            Dim Valid As Boolean = True
            validationEntry = theForm.tbBFE.Text.Trim
            ' The pattern is unanchored, so it only needs a digit, a point and a digit somewhere
            ' in the text. "12.5" and "-3.0" pass, while "12" and ".5" fail.
            Dim MyRegex As New Regex("[0-9]\.\d{1}")
            If validationEntry.Length = 0 Or Not IsNumeric(validationEntry) Or Not MyRegex.IsMatch(validationEntry) Then
                Valid = False
            Else
                ' The value is read only after the pattern passes. For example, "-10.5" matches
                ' the pattern but is below -10, so it fails, while "-10.0" passes.
                If CDbl(validationEntry) < -10 Then Valid = False
            End If
            If Valid = False Then
                theForm.ErrorProvider2.SetError(theForm.tbBFE, "BFE must have at least one decimal place and/or have a place holder if entering a decimal, and be greater than -10.0.")
            Else
                theForm.ErrorProvider2.SetError(theForm.tbBFE, "")
            End If
        End If

        If ControlName = "cbSuffix" Or ControlName = "" Then
            validationEntry = theForm.cbSuffix.Text
            ' The text must be exactly one character, so an empty combo or a longer typed entry is
            ' rejected.
            If validationEntry.Length <> 1 Then
                theForm.ErrorProvider2.SetError(theForm.cbSuffix, "Please choose a suffix.")
            Else
                theForm.ErrorProvider2.SetError(theForm.cbSuffix, "")
            End If
        End If

        If ControlName = "cbFirmZone" Or ControlName = "" Then
            validationEntry = CStr(theForm.cbFirmZone.SelectedIndex)
            If validationEntry < 1 Then
                theForm.ErrorProvider2.SetError(theForm.cbFirmZone, "Please choose a FIRM Zone.")
            Else
                theForm.ErrorProvider2.SetError(theForm.cbFirmZone, "")
            End If
        End If

        If ControlName = "cbDateOfFirmPanelNon" Or ControlName = "" Then
            Try
                validationEntry = theForm.cbDateOfFirmPanelNon.Text.Trim
                ' Or does not short-circuit, so CDate runs even when the text is empty. Empty or
                ' unparseable dates therefore throw and reach the Catch, which shows the same
                ' message. DateChecker's result is compared as the string "False".
                If validationEntry.Length = 0 Or theForm.DateChecker("Panel", CDate(validationEntry), 0) = "False" Then
                    theForm.ErrorProvider2.SetError(theForm.cbDateOfFirmPanelNon, "Please enter the date of firm panel - must be before today.")
                Else
                    theForm.ErrorProvider2.SetError(theForm.cbDateOfFirmPanelNon, "")
                End If
            Catch ex As Exception
                theForm.ErrorProvider2.SetError(theForm.cbDateOfFirmPanelNon, "Please enter the date of FIRM panel - must be before today.")
            End Try
        End If

        If ControlName = "cbFloodWay" Or ControlName = "" Then
            validationEntry = CStr(theForm.cbRegFloodway.SelectedIndex)
            If validationEntry < 1 Then
                theForm.ErrorProvider2.SetError(theForm.cbRegFloodway, "Please choose a floodway type.")
            Else
                theForm.ErrorProvider2.SetError(theForm.cbRegFloodway, "")
            End If
        End If

        If ControlName = "tbLongitude" Or ControlName = "" Then
            validationErrorText = ""
            ' When the key is empty, this block runs after the state comparison and overwrites
            ' whatever that comparison set on tbLongitude.
            If Len(Trim(theForm.tbLongitude.Text)) > 0 Then
                If Not IsNumeric(theForm.tbLongitude.Text) Then
                    validationErrorText = "Please enter numeric values in decimal format with at least 5 decimal places."
                Else
                    ' Longitude is in the range -180 to 180
                    Dim LatRegex As New Regex("(1[0-7][0-9]|180|[1-8]?[1-9]|[1-9]0)\.{1}\d{5}")
                    If LatRegex.IsMatch(theForm.tbLongitude.Text) = False Then
                        validationErrorText = "Please enter numeric values in decimal format with at least 5 decimal places."
                    End If
                    If validationErrorText = "" Then
                        ' The text is compared to numbers through late-bound conversion. This is
                        ' reached only after IsNumeric has passed, so the conversion does not
                        ' throw.
                        If theForm.tbLongitude.Text < -180 Or theForm.tbLongitude.Text > 180 Then
                            validationErrorText = "The Longitude you have entered is out of range."
                        End If
                    End If
                End If
            Else
                validationErrorText = "Please provide a longitude in decimal format."
            End If
            theForm.ErrorProvider2.SetError(theForm.tbLongitude, validationErrorText)
        End If

        If ControlName = "tbLatitude" Or ControlName = "" Then
            validationErrorText = ""
            If Len(Trim(theForm.tbLatitude.Text)) > 0 Then
                If Not IsNumeric(theForm.tbLatitude.Text) Then
                    validationErrorText = "Please enter numeric values in decimal format with at least 5 decimal places."
                Else
                    ' Latitude range is -90 to 90
                    Dim LatRegex As New Regex("([1-8]?[1-9]|[1-9]0)\.{1}\d{5}")
                    If LatRegex.IsMatch(theForm.tbLatitude.Text) = False Then
                        validationErrorText = "Please enter numeric values in decimal format with at least 5 decimal places."
                    End If
                    If validationErrorText = "" Then
                        If theForm.tbLatitude.Text < -90 Or theForm.tbLatitude.Text > 90 Then
                            validationErrorText = "The Latitude you have entered is out of range."
                        End If
                    End If
                End If
            Else
                validationErrorText = "Please provide a latitude in decimal format."
            End If
            ' When the key is empty, this overwrites the result of the latitude-versus-state check
            ' on tbLatitude, although the cbState message from that check remains.
            theForm.ErrorProvider2.SetError(theForm.tbLatitude, validationErrorText)
        End If
    End Function

#End Region
End Class
