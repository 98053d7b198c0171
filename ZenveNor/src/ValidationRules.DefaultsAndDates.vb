' Checks the fields of the default-values form and cross-checks the year of construction, date of
' damage and date of inspection on the residential and commercial forms, showing each problem as
' an ErrorProvider message beside the control concerned. validationCheckDefaultValues runs one
' field's check when given that control's name, or every check when the name is empty, and sets or
' clears a message for each field it looks at. ResDateChecker and NonDateChecker run the same
' logic on two different form types. Each parses its three values, treats any value that fails to
' parse as absent, and compares what is present in a fixed order, stopping at the first conflict.
' All three methods return True when an error was found, not when the input is valid.
Option Explicit On

Imports System.Text.RegularExpressions
Imports BELMETEC

Partial Public Class ValidationRules

#Region " Utilities "

    ''' <summary>
    ''' An empty ControlName runs every block; a specific name runs only the block for that control.
    ''' A name that no block uses changes nothing and returns False. The year-of-construction block
    ''' runs under the name cbdvDateOfConstruction, although it reads and marks
    ''' tbdvYearOfConstruction.
    ''' </summary>
    Public Shared Function validationCheckDefaultValues(ByRef theForm As frmDefaultValues, Optional ByVal ControlName As String = "") As Boolean

        ' Starts as False by default. Any failing block sets it to True and nothing resets it, so
        ' the result is True if at least one checked field failed.
        Dim bFlag As Boolean

        Dim sErrorMessage As String

        ' Reused by every block. Option Strict is not set, so assigning a SelectedIndex stores its
        ' digits as text, and tests such as sTmp < 1 convert that text back to a number.
        Dim sTmp As String = ""
        sErrorMessage = ""

        ''''For general info form
        If ControlName = "tbdvCity" Or ControlName = "" Then
            sTmp = theForm.tbdvCity.Text.Trim()
            ' The value is trimmed first, so a city made only of spaces counts as missing and is
            ' rejected.
            If sTmp.Length < 1 Then
                theForm.ErrorProvider2.SetError(theForm.tbdvCity, "Please enter the city for the property.")
                bFlag = True
            Else
                theForm.ErrorProvider2.SetError(theForm.tbdvCity, "")
            End If
        End If


        If ControlName = "tbdvInspectorPhoneNumber" Or ControlName = "" Then
            sTmp = theForm.tbdvInspectorPhoneNumber.Text.Trim()
            ' The phone number is required, and an empty entry fails this pattern. The pattern
            ' allows an optional leading 0 or 1, then a three-digit area code starting 2-9 with
            ' optional parentheses, then 3 and 4 digits, with an optional dash, space or dot
            ' between parts. "(555) 234-5678" and "1-800-555-1234" match; "234-5678" fails because
            ' it has no area code.
            Dim regexPhone As New Regex("^[01]?[- .]?(\([2-9]\d{2}\)|[2-9]\d{2})[- .]?\d{3}[- .]?\d{4}$")
            If Not regexPhone.IsMatch(sTmp) Then
                theForm.ErrorProvider2.SetError(theForm.tbdvInspectorPhoneNumber, "Please enter a valid phone number (with area code) for the building address.")
                bFlag = True
            Else
                theForm.ErrorProvider2.SetError(theForm.tbdvInspectorPhoneNumber, "")
            End If
        End If

        If ControlName = "cbdvState" Or ControlName = "" Then
            sTmp = theForm.cbdvState.SelectedIndex
            ' SelectedIndex is -1 when nothing is chosen. Because index 0 is also rejected, the
            ' first list entry can never satisfy this check; the whole test reduces to sTmp < 1.
            If (sTmp = 0 Or sTmp < 1) Then
                theForm.ErrorProvider2.SetError(theForm.cbdvState, "Please enter the state for the property.")
                bFlag = True
            Else
                theForm.ErrorProvider2.SetError(theForm.cbdvState, "")
            End If
        End If

        If ControlName = "cbdvCounty" Or ControlName = "" Then
            sTmp = theForm.cbdvCounty.SelectedIndex
            ' Same rule as the state list: both -1 (no selection) and index 0 are rejected.
            If (sTmp = 0 Or sTmp < 1) Then
                theForm.ErrorProvider2.SetError(theForm.cbdvCounty, "Please enter the county for the property.")
                bFlag = True
            Else
                theForm.ErrorProvider2.SetError(theForm.cbdvCounty, "")
            End If
        End If


        If ControlName = "tbdvZip" Or ControlName = "" Then
            sTmp = theForm.tbdvZip.Text.Trim()
            Dim regexZip As New Regex("^(\d{5}-\d{4}|\d{5}|\d{9})$")
            ' The zip code is optional, so an empty entry clears the message. Accepted forms are
            ' "12345", "12345-6789" and "123456789"; "1234" or "12345-67" set the error.
            If Not regexZip.IsMatch(sTmp) And sTmp.Length <> 0 Then
                theForm.ErrorProvider2.SetError(theForm.tbdvZip, "Please enter a valid zip code for the property" & ControlChars.CrLf & _
                "(Either 'XXXXX', 'XXXXX-XXXX' or 'XXXXXXXXX').")
                bFlag = True
            Else
                theForm.ErrorProvider2.SetError(theForm.tbdvZip, "")
            End If
        End If

        If ControlName = "cbdvDateOfConstruction" Or ControlName = "" Then
            Dim yearOfConstructionErrorMessage As String = ""
            sTmp = theForm.tbdvYearOfConstruction.Text.Trim()
            Dim currentYear As Integer = Today.Year
            Dim yearOfConstruction As Integer
            ' The year is optional, so empty text clears any earlier message and sets no error.
            If sTmp.Length = 0 Then
                theForm.ErrorProvider2.SetError(theForm.tbdvYearOfConstruction, "")
            Else
                Try
                    ' CInt rounds fractional text instead of failing, so "1990.4" is read as 1990
                    ' and passes. Text that cannot be converted throws and lands in the Catch
                    ' block.
                    yearOfConstruction = CInt(theForm.tbdvYearOfConstruction.Text)
                    ' Accepted years run from 1608 up to the year before today's. For example, if
                    ' today's year is Y, then Y-1 passes and Y fails because of the >= test.
                    If yearOfConstruction < 1608 Or yearOfConstruction >= currentYear Then
                        yearOfConstructionErrorMessage = "Please enter a valid Year"
                    End If
                Catch ex As Exception

                    ' Clears the text box when the entry cannot be converted. A later call for
                    ' this field therefore sees empty text and clears the message.
                    theForm.tbdvYearOfConstruction.Text = ""
                    yearOfConstructionErrorMessage = "Please enter a valid Year"
                End Try
                ' Runs on both outcomes. An empty message clears a previous error, so an earlier
                ' mistake disappears once the year is corrected.
                theForm.ErrorProvider2.SetError(theForm.tbdvYearOfConstruction, yearOfConstructionErrorMessage)
                If yearOfConstructionErrorMessage <> "" Then bFlag = True
            End If
        End If


        If ControlName = "tbdvNFIPCommunityID" Or ControlName = "" Then
            sTmp = theForm.tbdvNFIPCommunityID.Text.Trim()
            ' The ID is optional, but when given it must be exactly six characters that IsNumeric
            ' accepts. "123456" passes and "12345" fails. Because IsNumeric also takes decimals, a
            ' six-character entry such as "1.2345" passes too.
            If sTmp.Length = 0 Or (sTmp.Trim().Length = 6 And IsNumeric(sTmp)) Then
                theForm.ErrorProvider2.SetError(theForm.tbdvNFIPCommunityID, "")
            Else
                theForm.ErrorProvider2.SetError(theForm.tbdvNFIPCommunityID, "Please enter a valid NFIP Community Name ID, this is a 6-digit number.")
                bFlag = True
            End If
        End If

        If ControlName = "tbdvFirmPanelNumber" Or ControlName = "" Then
            sTmp = theForm.tbdvFirmPanelNumber.Text.Trim()
            ' No rule applies to the panel number; any earlier message on this control is always
            ' cleared.
            theForm.ErrorProvider2.SetError(theForm.tbdvFirmPanelNumber, "")
        End If

        If ControlName = "tbdvBFE" Or ControlName = "" Then
            Dim bfeFlag As Boolean = True
            sTmp = theForm.tbdvBFE.Text.Trim()
            ' The pattern is unanchored, so it only needs a digit, a dot and a digit somewhere in
            ' the text. "12.5" and "-0.5" match, while "12" and ".5" do not, because ".5" has no
            ' digit before the dot.
            Dim regexone As New Regex("[0-9]\.\d{1}")
            If sTmp.Length = 0 Then
                theForm.ErrorProvider2.SetError(theForm.tbdvBFE, "")
            Else
                If (Not IsNumeric(sTmp)) Or (Not regexone.IsMatch(sTmp)) Then
                    bfeFlag = False
                ElseIf sTmp < -10 Then
                    bfeFlag = False
                End If
                If Not bfeFlag Then
                    theForm.ErrorProvider2.SetError(theForm.tbdvBFE, "BFE must have at least one decimal place and/or have a place holder if entering a decimal, and be greater than -10.0.")
                    bFlag = True
                Else
                    theForm.ErrorProvider2.SetError(theForm.tbdvBFE, "")
                End If
            End If
        End If


        If ControlName = "cbdvFirmZone" Or ControlName = "" Then
            sTmp = theForm.cbdvFirmZone.SelectedIndex
            ' Unlike the state and county lists, index 0 is accepted here. Only -1, meaning
            ' nothing is selected, sets the error.
            If (sTmp = 0) Or (sTmp > 0) Then
                theForm.ErrorProvider2.SetError(theForm.cbdvFirmZone, "")
            Else
                theForm.ErrorProvider2.SetError(theForm.cbdvFirmZone, "Please choose a FIRM Zone.")
                bFlag = True
            End If
        End If

        If ControlName = "cbdvDateOfFirmPanel" Or ControlName = "" Then
            ' The FIRM panel date is optional; blank text clears the message without parsing
            ' anything.
            If (theForm.cbdvDateOfFirmPanel.Text.Trim() = "") Then
                theForm.ErrorProvider2.SetError(theForm.cbdvDateOfFirmPanel, "")
            Else
                Try
                    sTmp = theForm.cbdvDateOfFirmPanel.Text.Trim()
                    ' CDate parses the text using the current culture. Only a result of exactly
                    ' "True" from theForm.DateChecker clears the message; any other result sets
                    ' it.
                    If sTmp.Length = 0 Or theForm.DateChecker("Panel", CDate(sTmp), 0) = "True" Then
                        theForm.ErrorProvider2.SetError(theForm.cbdvDateOfFirmPanel, "")
                    Else
                        theForm.ErrorProvider2.SetError(theForm.cbdvDateOfFirmPanel, "Please enter the date of firm panel - must be before today.")
                        bFlag = True
                    End If
                Catch ex As Exception
                    ' Text that CDate cannot parse throws and ends up here, and gets the same
                    ' message as a date that DateChecker rejects.
                    theForm.ErrorProvider2.SetError(theForm.cbdvDateOfFirmPanel, "Please enter the date of FIRM panel - must be before today.")
                    bFlag = True
                    Exit Try
                End Try
            End If
        End If

        If ControlName = "cbdvFW" Or ControlName = "" Then
            sTmp = theForm.cbdvFW.SelectedIndex
            ' Same rule as the FIRM zone list: any selection, including index 0, passes.
            If (sTmp = 0 Or sTmp > 0) Then
                theForm.ErrorProvider2.SetError(theForm.cbdvFW, "")
            Else
                theForm.ErrorProvider2.SetError(theForm.cbdvFW, "Please choose a floodway type.")
                bFlag = True
            End If
        End If

        If ControlName = "tbdvDurationOfFlood" Or ControlName = "" Then
            ' Duration is required only while its text box is enabled. Empty text fails IsNumeric,
            ' while negative or decimal values pass. A disabled box always has its message
            ' cleared.
            If theForm.tbdvDurationOfFlood.Enabled = True Then
                sTmp = theForm.tbdvDurationOfFlood.Text.Trim()
                If IsNumeric(sTmp) Then
                    theForm.ErrorProvider2.SetError(theForm.tbdvDurationOfFlood, "")
                Else
                    theForm.ErrorProvider2.SetError(theForm.tbdvDurationOfFlood, "Please enter a numeric value.")
                    bFlag = True
                End If
            Else
                theForm.ErrorProvider2.SetError(theForm.tbdvDurationOfFlood, "")

            End If
        End If

        If ControlName = "cbdvUnitOfMeasureTime" Or ControlName = "" Then
            ' Checked only while the control is enabled. The unit must be at index 1 or later, so
            ' -1 and index 0 both set the error.
            If theForm.cbdvUnitOfMeasureTime.Enabled = True Then

                sTmp = theForm.cbdvUnitOfMeasureTime.SelectedIndex
                If sTmp < 1 Then
                    theForm.ErrorProvider2.SetError(theForm.cbdvUnitOfMeasureTime, "Please enter the measure of time.")
                    bFlag = True
                Else
                    theForm.ErrorProvider2.SetError(theForm.cbdvUnitOfMeasureTime, "")
                End If
            Else
                theForm.ErrorProvider2.SetError(theForm.cbdvUnitOfMeasureTime, "")
            End If
        End If

        Return bFlag
    End Function

    ''' <summary>
    ''' Cross-checks the three dates on the residential form and returns True at the first conflict
    ''' it finds. Field-level messages already on a control are kept, because new text is written
    ''' only where GetError returns "". This method never clears a message itself.
    ''' </summary>
    Public Shared Function ResDateChecker(ByVal theForm As frmNewResidential) As Boolean

        Dim bFlag As Boolean = False
        ' -1 marks a construction year that is missing. Text that CType cannot convert leaves -1
        ' in place because the exception is swallowed, and a typed "-1" is indistinguishable from
        ' a blank entry.
        Dim iConstruction As Integer = -1
        ' A Date that is never assigned keeps its default, the first day of year 1. The branches
        ' below treat that default as "absent" by comparing ToShortDateString with "1/1/0001".
        ' That test matches only where the current culture prints the default date in that form.
        Dim dDamage As Date
        Dim dInspection As Date


        Try
            iConstruction = CType(theForm.cbDateOfConstruction.Text, Integer)
        Catch ex As Exception
        End Try

        Try
            dDamage = CType(theForm.cbDateOfDamage.Value, Date)
        Catch ex As Exception
        End Try

        Try
            dInspection = CType(theForm.cbDateOfInspection.Value, Date)
        Catch ex As Exception
        End Try
        '---------------------------------------------------------------------------------------------------------------
        If (iConstruction <> -1) And (dDamage.ToShortDateString <> "1/1/0001") And (dInspection.ToShortDateString <> "1/1/0001") Then
            ' With all three values present, the checks run in this order: construction year
            ' against the damage year, construction year against the inspection year, then
            ' inspection against damage. For example, construction 2005, damage in 2003 and
            ' inspection in 2004 reports only the damage conflict. A construction year equal to
            ' the damage year passes.
            If iConstruction > dDamage.Year Then
                ' The GetError guard means a message set earlier by another check, such as a
                ' field-format error, is not overwritten by this cross-date message.
                If theForm.ErrorProvider2.GetError(theForm.cbDateOfConstruction) = "" Then
                    theForm.ErrorProvider2.SetError(theForm.cbDateOfConstruction, "The Year of Construction must be before or the same as the year for Date of Damage.")
                End If

                If theForm.ErrorProvider2.GetError(theForm.cbDateOfDamage) = "" Then
                    theForm.ErrorProvider2.SetError(theForm.cbDateOfDamage, "The Year of Construction must be before or the same as the year for Date of Damage.")
                End If
                bFlag = True
                Return bFlag

            ElseIf iConstruction > dInspection.Year Then
                If theForm.ErrorProvider2.GetError(theForm.cbDateOfConstruction) = "" Then
                    theForm.ErrorProvider2.SetError(theForm.cbDateOfConstruction, "The Year of Construction must be before or the same as the year for Date of Inspection.")
                End If

                ' The inspection control's message goes through ErrorProvider1, while the
                ' construction and damage controls use ErrorProvider2. The guard reads from the
                ' same provider it writes to.
                If theForm.ErrorProvider1.GetError(theForm.cbDateOfInspection) = "" Then
                    theForm.ErrorProvider1.SetError(theForm.cbDateOfInspection, "The Year of Construction must be before or the same as the year for Date of Inspection.")
                End If
                bFlag = True
                Return bFlag

            ElseIf dInspection < dDamage Then
                ' The full Date values are compared, including their time parts. An inspection on
                ' the same day as the damage passes, because the test is strictly less than.
                If theForm.ErrorProvider2.GetError(theForm.cbDateOfDamage) = "" Then
                    theForm.ErrorProvider2.SetError(theForm.cbDateOfDamage, "The Date of Damage must be before or on the Date of Inspection.")
                End If

                If theForm.ErrorProvider1.GetError(theForm.cbDateOfInspection) = "" Then
                    theForm.ErrorProvider1.SetError(theForm.cbDateOfInspection, "The Date of Damage must be before or on the Date of Inspection.")
                End If
                bFlag = True
                Return bFlag
            End If
            '---------------------------------------------------------------------------------------------------------------
        ElseIf ((iConstruction <> -1) And (dDamage.ToShortDateString = "1/1/0001") And (dInspection.ToShortDateString <> "1/1/0001")) Then
            ' The damage date is absent here, so only the construction year is checked against the
            ' inspection year.
            If iConstruction > dInspection.Year Then
                If theForm.ErrorProvider2.GetError(theForm.cbDateOfConstruction) = "" Then
                    theForm.ErrorProvider2.SetError(theForm.cbDateOfConstruction, "The Year of Construction must be before or the same as the year for Date of Inspection.")
                End If

                If theForm.ErrorProvider1.GetError(theForm.cbDateOfInspection) = "" Then
                    theForm.ErrorProvider1.SetError(theForm.cbDateOfInspection, "The Year of Construction must be before or the same as the year for Date of Inspection.")
                End If
                bFlag = True
                Return bFlag
            End If
            '---------------------------------------------------------------------------------------------------------------
        ElseIf ((iConstruction <> -1) And (dDamage.ToShortDateString <> "1/1/0001") And (dInspection.ToShortDateString = "1/1/0001")) Then
            ' The inspection date is absent here, so only the construction year is checked against
            ' the damage year.
            If iConstruction > dDamage.Year Then
                If theForm.ErrorProvider2.GetError(theForm.cbDateOfConstruction) = "" Then
                    theForm.ErrorProvider2.SetError(theForm.cbDateOfConstruction, "The Year of Construction must be before or the same as the year for Date of Damage.")
                End If

                If theForm.ErrorProvider2.GetError(theForm.cbDateOfDamage) = "" Then
                    theForm.ErrorProvider2.SetError(theForm.cbDateOfDamage, "The Year of Construction must be before or the same as the year for Date of Damage.")
                End If
                bFlag = True
                Return bFlag
            End If
            '---------------------------------------------------------------------------------------------------------------
        ElseIf ((iConstruction = -1) And (dDamage.ToShortDateString <> "1/1/0001") And (dInspection.ToShortDateString <> "1/1/0001")) Then
            ' The construction year is absent here, so only the order of damage and inspection is
            ' checked.
            If dInspection < dDamage Then
                If theForm.ErrorProvider2.GetError(theForm.cbDateOfDamage) = "" Then
                    theForm.ErrorProvider2.SetError(theForm.cbDateOfDamage, "The Date of Damage must be before or on the Date of Inspection.")
                End If

                If theForm.ErrorProvider1.GetError(theForm.cbDateOfInspection) = "" Then
                    theForm.ErrorProvider1.SetError(theForm.cbDateOfInspection, "The Date of Damage must be before or on the Date of Inspection.")
                End If
                bFlag = True
                Return bFlag
            End If
            '---------------------------------------------------------------------------------------------------------------
        End If
        ' Reached with False when no rule fails, or when two or more values are absent; no branch
        ' covers those combinations.
        Return bFlag
    End Function
    ''' <summary>
    ''' Applies exactly the same parsing, branch order and guarded messages as ResDateChecker, but
    ''' to frmNewCommercial controls of the same names. A change to either method's rules needs the
    ''' same change in the other, or the residential and commercial forms will accept different
    ''' dates.
    ''' </summary>
    Public Shared Function NonDateChecker(ByVal theForm As frmNewCommercial) As Boolean

        Dim bFlag As Boolean = False
        ' Uses the same -1 sentinel as the residential check: a construction year that fails
        ' conversion is treated as absent.
        Dim iConstruction As Integer = -1
        Dim dDamage As Date
        Dim dInspection As Date


        Try
            iConstruction = CType(theForm.cbDateOfConstruction.Text, Integer)
        Catch ex As Exception
        End Try

        Try
            dDamage = CType(theForm.cbDateOfDamage.Value, Date)
        Catch ex As Exception
        End Try

        Try
            dInspection = CType(theForm.cbDateOfInspection.Value, Date)
        Catch ex As Exception
        End Try
        '---------------------------------------------------------------------------------------------------------------
        If (iConstruction <> -1) And (dDamage.ToShortDateString <> "1/1/0001") And (dInspection.ToShortDateString <> "1/1/0001") Then
            ' The first rule that fails returns immediately, so at most one pair of controls
            ' receives a message per call.
            If iConstruction > dDamage.Year Then
                If theForm.ErrorProvider2.GetError(theForm.cbDateOfConstruction) = "" Then
                    theForm.ErrorProvider2.SetError(theForm.cbDateOfConstruction, "The Year of Construction must be before or the same as the year for Date of Damage.")
                End If

                If theForm.ErrorProvider2.GetError(theForm.cbDateOfDamage) = "" Then
                    theForm.ErrorProvider2.SetError(theForm.cbDateOfDamage, "The Year of Construction must be before or the same as the year for Date of Damage.")
                End If
                bFlag = True
                Return bFlag

            ElseIf iConstruction > dInspection.Year Then
                If theForm.ErrorProvider2.GetError(theForm.cbDateOfConstruction) = "" Then
                    theForm.ErrorProvider2.SetError(theForm.cbDateOfConstruction, "The Year of Construction must be before or the same as the year for Date of Inspection.")
                End If

                ' As on the residential form, the inspection control's message is read and written
                ' through ErrorProvider1.
                If theForm.ErrorProvider1.GetError(theForm.cbDateOfInspection) = "" Then
                    theForm.ErrorProvider1.SetError(theForm.cbDateOfInspection, "The Year of Construction must be before or the same as the year for Date of Inspection.")
                End If
                bFlag = True
                Return bFlag

            ElseIf dInspection < dDamage Then
                If theForm.ErrorProvider2.GetError(theForm.cbDateOfDamage) = "" Then
                    theForm.ErrorProvider2.SetError(theForm.cbDateOfDamage, "The Date of Damage must be before or on the Date of Inspection.")
                End If

                If theForm.ErrorProvider1.GetError(theForm.cbDateOfInspection) = "" Then
                    theForm.ErrorProvider1.SetError(theForm.cbDateOfInspection, "The Date of Damage must be before or on the Date of Inspection.")
                End If
                bFlag = True
                Return bFlag
            End If
            '---------------------------------------------------------------------------------------------------------------
        ElseIf ((iConstruction <> -1) And (dDamage.ToShortDateString = "1/1/0001") And (dInspection.ToShortDateString <> "1/1/0001")) Then
            ' With no damage date, a construction year later than the inspection year is the only
            ' conflict that can be reported. For example, construction 2010 with inspection in
            ' 2009 fails, while 2009 with 2009 passes.
            If iConstruction > dInspection.Year Then
                If theForm.ErrorProvider2.GetError(theForm.cbDateOfConstruction) = "" Then
                    theForm.ErrorProvider2.SetError(theForm.cbDateOfConstruction, "The Year of Construction must be before or the same as the year for Date of Inspection.")
                End If

                If theForm.ErrorProvider1.GetError(theForm.cbDateOfInspection) = "" Then
                    theForm.ErrorProvider1.SetError(theForm.cbDateOfInspection, "The Year of Construction must be before or the same as the year for Date of Inspection.")
                End If
                bFlag = True
                Return bFlag
            End If
            '---------------------------------------------------------------------------------------------------------------
        ElseIf ((iConstruction <> -1) And (dDamage.ToShortDateString <> "1/1/0001") And (dInspection.ToShortDateString = "1/1/0001")) Then
            If iConstruction > dDamage.Year Then
                If theForm.ErrorProvider2.GetError(theForm.cbDateOfConstruction) = "" Then
                    theForm.ErrorProvider2.SetError(theForm.cbDateOfConstruction, "The Year of Construction must be before or the same as the year for Date of Damage.")
                End If

                If theForm.ErrorProvider2.GetError(theForm.cbDateOfDamage) = "" Then
                    theForm.ErrorProvider2.SetError(theForm.cbDateOfDamage, "The Year of Construction must be before or the same as the year for Date of Damage.")
                End If
                bFlag = True
                Return bFlag
            End If
            '---------------------------------------------------------------------------------------------------------------
        ElseIf ((iConstruction = -1) And (dDamage.ToShortDateString <> "1/1/0001") And (dInspection.ToShortDateString <> "1/1/0001")) Then
            ' Only the damage and inspection order is compared when the construction year is
            ' missing or unparsable.
            If dInspection < dDamage Then
                If theForm.ErrorProvider2.GetError(theForm.cbDateOfDamage) = "" Then
                    theForm.ErrorProvider2.SetError(theForm.cbDateOfDamage, "The Date of Damage must be before or on the Date of Inspection.")
                End If

                If theForm.ErrorProvider1.GetError(theForm.cbDateOfInspection) = "" Then
                    theForm.ErrorProvider1.SetError(theForm.cbDateOfInspection, "The Date of Damage must be before or on the Date of Inspection.")
                End If
                bFlag = True
                Return bFlag
            End If
            '---------------------------------------------------------------------------------------------------------------
        End If
        ' Returns False when every present pair is in order or when fewer than two values could be
        ' read.
        Return bFlag
    End Function

#End Region

End Class
