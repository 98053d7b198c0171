' Checks the non-residential assessment form field by field and copies each accepted value into
' the property and assessment objects. A caller passes one control key to recheck only that field,
' or passes no key for a full pass that runs every block from top to bottom. Each block sets or
' clears an icon on one of three error providers and writes to ThisProperty or ThisAssessment only
' when its check passes. Some later blocks read icons that earlier blocks left, and the
' money-field blocks, which run only when named, call back into the form to recompute the percent
' damaged and tax figures. Because of this, the order of the blocks matters.
Imports BELMETEC.CALMEVIO.BELMETEC

Partial Public Class ValidationRules

#Region "NonResidential"

    ''' <summary>
    ''' ControlName is matched against fixed keys, and an empty key selects every block that allows
    ''' a full pass. A key that matches no block does nothing. Callers must supply ThisProperty and
    ''' ThisAssessment even though they are declared Optional. Blocks write into them without a null
    ''' test, so a Nothing argument raises an exception at the first write. The outer Catch then
    ''' swallows it, and the pass ends silently.
    ''' </summary>
    Public Shared Function validationCheckNon(ByRef theForm As frmNewCommercial, Optional ByVal ControlName As String = "", Optional ByRef ThisProperty As TheProperty = Nothing, Optional ByRef ThisAssessment As Assessment = Nothing) As Boolean

        ' There is only one Try for the whole method. An exception in any block therefore skips
        ' every block after it in a full pass, and nothing on the form shows that checking stopped
        ' partway.
        Try
            ' Makes sure all of the error provider icons are gone (if all of the required fields are filled).
            theForm.ErrorProvider1.SetError(theForm.cbDateOfInspection, "")
            ' Unlike the line above, these clears run only in a full pass, where the blocks for
            ' these dates set their icons again.
            If ControlName = "" Then
                theForm.ErrorProvider2.SetError(theForm.cbDateOfDamage, "")
                theForm.ErrorProvider2.SetError(theForm.cbDateOfConstruction, "")
            End If


            ' Valid when the trimmed text is exactly six characters and IsNumeric accepts it. For
            ' example, "012345" passes and keeps its leading zero because it is stored as text,
            ' while "12345" fails on length. On success the ID is mirrored into tbCommunityNFIPID
            ' and that box's icon is cleared. On failure the mirror box is emptied so it never
            ' holds an ID that no longer matches.
            If ControlName = "tbCommunityNameID" Or ControlName = "" Then
                Dim tempVariable As String = theForm.tbCommunityNameID.Text.Trim
                If tempVariable.Trim.Length <> 6 Or IsNumeric(tempVariable) = False Then
                    theForm.ErrorProvider1.SetError(theForm.tbCommunityNameID, "Please enter a valid NFIP Community Name ID, this is a 6-digit number.")
                    theForm.tbCommunityNFIPID.Text = ""
                Else
                    theForm.ErrorProvider1.SetError(theForm.tbCommunityNameID, "")
                    theForm.ErrorProvider1.SetError(theForm.tbCommunityNFIPID, "")
                    theForm.tbCommunityNFIPID.Text = theForm.tbCommunityNameID.Text
                    ThisProperty.NFIPInfo.CommunityNameID = theForm.tbCommunityNameID.Text.Trim
                End If
            End If

            ' SelectedIndex 0 is treated as the placeholder entry, and -1 (nothing selected) also
            ' fails the <= 0 test. Only a real choice stores its SelectedValue as StoriesID.
            If ControlName = "cbStories" Or ControlName = "" Then
                If theForm.cbStories.SelectedIndex <= 0 Then
                    theForm.ErrorProvider1.SetError(theForm.cbStories, "Please select the number of Stories.")
                Else
                    theForm.ErrorProvider1.SetError(theForm.cbStories, "")
                    ThisProperty.StoriesID = theForm.cbStories.SelectedValue
                End If
            End If

            ' Only the icon is managed here. No value is written to the property for Use.
            If ControlName = "cbUse" Or ControlName = "" Then
                If theForm.cbUse.SelectedIndex <= 0 Then
                    theForm.ErrorProvider1.SetError(theForm.cbUse, "Please select the Use for the structure.")
                Else
                    theForm.ErrorProvider1.SetError(theForm.cbUse, "")
                End If
            End If

            ' The icon is cleared first so that a date which now passes drops any old message.
            ' strErrorMessage shadows the icon text, so the write step below can tell whether any
            ' check failed. Today counts as valid and only a later day is rejected: with today's
            ' date the check passes, while tomorrow sets the "on or before today" message.
            If ControlName = "cbDateOfInspection" Or ControlName = "" Then
                Dim strErrorMessage As String = ""
                theForm.ErrorProvider1.SetError(theForm.cbDateOfInspection, "")
                Dim tempVariable As Date = theForm.cbDateOfInspection.Value
                ' The Nothing test reads the control's Value rather than tempVariable, because
                ' tempVariable is a Date and cannot itself hold Nothing.
                If theForm.cbDateOfInspection.Value Is Nothing Then
                    strErrorMessage = "Please enter the Date of Inspection"
                    theForm.ErrorProvider1.SetError(theForm.cbDateOfInspection, "Please enter the Date of Inspection.")
                Else
                    ' Any exception raised while comparing the date is reported as a missing date
                    ' instead of reaching the outer Catch.
                    Try
                        If tempVariable.Date > Date.Today() Then
                            strErrorMessage = "Inspection Date must be on or before today."
                            theForm.ErrorProvider1.SetError(theForm.cbDateOfInspection, "Inspection Date must be on or before today.")
                        End If
                    Catch ex As Exception
                        strErrorMessage = "Please enter a Date of Inspection."
                        theForm.ErrorProvider1.SetError(theForm.cbDateOfInspection, "Please enter a Date of Inspection.")
                    End Try
                End If
                ' Values are stored only when no message was produced and NonDateChecker(theForm)
                ' returns False. The same Value goes into DateOfAssessment and into the preview's
                ' InspectionDate. The empty Catch keeps a failed assignment from ending the whole
                ' pass.
                If (strErrorMessage.Length < 1 AndAlso Not NonDateChecker(theForm)) Then
                    Try
                        ThisAssessment.DateOfAssessment = theForm.cbDateOfInspection.Value
                        ThisAssessment.TheAssessmentPreview.InspectionDate = theForm.cbDateOfInspection.Value
                    Catch ex As Exception
                    End Try
                End If
            End If

            ' Shown on ErrorProvider2. The text is rejected when it is empty or not numeric, so
            ' "12.5" passes and "12 ft" fails. On success FloorElevation receives the untrimmed
            ' textbox text.
            If ControlName = "tbFloorElevation" Or ControlName = "" Then
                Dim strTempValue As String = theForm.tbFloorElevation.Text.Trim
                If strTempValue.Length = 0 Or IsNumeric(strTempValue) = False Then
                    theForm.ErrorProvider2.SetError(theForm.tbFloorElevation, "Please enter numeric values only.")
                Else
                    theForm.ErrorProvider2.SetError(theForm.tbFloorElevation, "")

                    ThisProperty.FloorElevation = theForm.tbFloorElevation.Text
                End If
            End If

            ' Produces one of three messages. An empty box asks for a longitude. Non-numeric text,
            ' or text without five decimal digits, gets the format message. A value beyond plus or
            ' minus 180 gets the range message. The single message is applied at the end, and an
            ' empty message clears the icon.
            If ControlName = "tbLongitude" Or ControlName = "" Then
                Dim errLongitude As String = ""

                If (Len(Trim(theForm.tbLongitude.Text)) > 0) Then
                    If (IsNumeric(theForm.tbLongitude.Text) = False) Then
                        errLongitude = "Please enter numeric values in decimal format with at least 5 decimal places."
                    Else
                        ' The pattern is not anchored. It only needs a one- to three-digit whole
                        ' part, a dot and five digits somewhere in the text, so a leading minus
                        ' sign and extra decimals still pass. For example, "-77.036512" matches on
                        ' "77.03651", while "-77.0365" fails because it has only four decimals.
                        Dim re As New System.Text.RegularExpressions.Regex("(1[0-7][0-9]|180|[1-8]?[1-9]|[1-9]0)\.{1}\d{5}")
                        If (re.IsMatch(theForm.tbLongitude.Text) = False) Then
                            errLongitude = "Please enter numeric values in decimal format with at least 5 decimal places."
                        End If

                        If (errLongitude = "") Then
                            ' The range test runs only after the format test, so CDbl is given
                            ' text already known to be numeric. For example, "-181.00000" passes
                            ' the pattern through its "81.00000" part, but -181 is below -180 and
                            ' gets the range message.
                            If (CDbl(theForm.tbLongitude.Text) < -180 Or CDbl(theForm.tbLongitude.Text) > 180) Then
                                errLongitude = "The Longitude you have entered is out of range."
                            End If
                        End If
                    End If
                Else
                    errLongitude = "Please provide a longitude in decimal format."
                End If

                ' Longitude is stored trimmed, and only when no message was produced.
                If (errLongitude.Length = 0) Then
                    ThisProperty.Longitude = theForm.tbLongitude.Text.Trim
                End If

                theForm.ErrorProvider2.SetError(theForm.tbLongitude, errLongitude)
            End If

            ' And binds tighter than Or here. Naming "tbLongitudeVState" always runs this block. A
            ' full pass runs it only when the longitude text is numeric and the form's
            ' CheckLatLong is True. Utilities.checkLongitude receives the text and the state
            ' combo's SelectedIndex.
            If ControlName = "tbLongitudeVState" Or ControlName = "" And (IsNumeric(theForm.tbLongitude.Text) And theForm.CheckLatLong = True) Then
                Dim errLongitude As String = ""

                Dim LongOK As Boolean

                LongOK = Utilities.checkLongitude(theForm.tbLongitude.Text, theForm.cbState.SelectedIndex)
                If Not LongOK Then
                    errLongitude = "The Longitude you entered is not within the state you selected."
                End If

                If (errLongitude.Length = 0) Then
                    ThisProperty.Longitude = theForm.tbLongitude.Text.Trim
                End If

                ' In a full pass a passing state check leaves the tbLongitude icon untouched. This
                ' keeps any format message set by the block above. Only a direct call by name
                ' writes the result unconditionally, which includes clearing the icon.
                If errLongitude.Length > 0 Or ControlName = "tbLongitudeVState" Then
                    theForm.ErrorProvider2.SetError(theForm.tbLongitude, errLongitude)
                End If
                ' The cbState icon is shared with the latitude state check. A failure here sets
                ' the combined message. A pass clears it only when tbLatitude does not carry the
                ' exact latitude out-of-state text. For example, with the latitude outside the
                ' state and the longitude inside it, the state warning survives this block.
                ' Changing either message string breaks this link.
                If (Not errLongitude.Length = 0) Then
                    theForm.ErrorProvider2.SetError(theForm.cbState, "The Latitude / Longitude you entered is not within the state you selected.")
                ElseIf theForm.ErrorProvider2.GetError(theForm.tbLatitude) <> "The Latitude you entered is not within the state you selected." Then
                    theForm.ErrorProvider2.SetError(theForm.cbState, "")
                End If
            End If

            ' Follows the same rules as the longitude block, with a limit of plus or minus 90. The
            ' message is applied once at the end, and an empty message clears the tbLatitude icon.
            If ControlName = "tbLatitude" Or ControlName = "" Then
                Dim errLatitude As String = ""

                If (Len(Trim(theForm.tbLatitude.Text)) > 0) Then
                    If (IsNumeric(theForm.tbLatitude.Text) = False) Then
                        errLatitude = "Please enter numeric values in decimal format with at least 5 decimal places."
                    Else
                        ' The pattern is unanchored and needs a one- or two-digit whole part, a
                        ' dot and five digits. For example, "38.89511" matches and "-38.8951"
                        ' fails with four decimals. "95.00000" matches on its "5.00000" part, so
                        ' it passes here and is then caught by the 90 limit below.
                        Dim re As New System.Text.RegularExpressions.Regex("([1-8]?[1-9]|[1-9]0)\.{1}\d{5}")
                        If (re.IsMatch(theForm.tbLatitude.Text) = False) Then
                            errLatitude = "Please enter numeric values in decimal format with at least 5 decimal places."
                        End If

                        If (errLatitude = "") Then
                            If (CDbl(theForm.tbLatitude.Text) < -90 Or CDbl(theForm.tbLatitude.Text) > 90) Then
                                errLatitude = "The Latitude you have entered is out of range."
                            End If
                        End If
                    End If
                Else
                    errLatitude = "Please provide a latitude in decimal format."
                End If

                If (errLatitude.Length = 0) Then
                    ThisProperty.Latitude = theForm.tbLatitude.Text.Trim
                End If

                theForm.ErrorProvider2.SetError(theForm.tbLatitude, errLatitude)
            End If


            ' This mirrors the longitude state block, with the same precedence rule. A named call
            ' always runs it, and a full pass runs it only when the latitude is numeric and
            ' CheckLatLong is True. The check uses Utilities.checkLatitude with the state's
            ' SelectedIndex.
            If ControlName = "tbLatitudeVState" Or ControlName = "" And (IsNumeric(theForm.tbLatitude.Text) And theForm.CheckLatLong = True) Then
                Dim errLatitude As String = ""

                Dim LongOK As Boolean

                LongOK = Utilities.checkLatitude(theForm.tbLatitude.Text, theForm.cbState.SelectedIndex)
                If Not LongOK Then
                    errLatitude = "The Latitude you entered is not within the state you selected."
                End If

                If (errLatitude.Length = 0) Then
                    ThisProperty.Latitude = theForm.tbLatitude.Text.Trim
                End If

                ' As with longitude, a passing check during a full pass keeps any latitude format
                ' message already on the icon.
                If errLatitude.Length > 0 Or ControlName = "tbLatitudeVState" Then
                    theForm.ErrorProvider2.SetError(theForm.tbLatitude, errLatitude)
                End If

                ' A pass clears the shared cbState icon only when tbLongitude lacks the longitude
                ' out-of-state text. A state warning raised by either coordinate therefore stays
                ' until both coordinates pass.
                If (Not errLatitude.Length = 0) Then
                    theForm.ErrorProvider2.SetError(theForm.cbState, "The Latitude / Longitude you entered is not within the state you selected.")
                ElseIf theForm.ErrorProvider2.GetError(theForm.tbLongitude) <> "The Longitude you entered is not within the state you selected." Then
                    theForm.ErrorProvider2.SetError(theForm.cbState, "")
                End If
            End If

            ' Accepted years run from 1609 through the current year, because the lower test is
            ' strictly greater than MinYear. So "1608" is rejected and "1609" is accepted. Text
            ' that CInt cannot convert throws, and the Catch then wipes the box and sets the
            ' message. CInt rounds, so "1999.6" is taken as 2000.
            If ControlName = "cbDateOfConstruction" Or ControlName = "" Then
                Dim errDateOfConstruction As String = ""
                Dim tempVariable As String = theForm.cbDateOfConstruction.Text.Trim
                Dim blnOK As Boolean = True

                Dim ThisYear As Integer = Today.Year
                Dim MinYear As Integer = 1608

                Dim radImpro As Integer
                Try
                    radImpro = CInt(theForm.cbDateOfConstruction.Text)
                    If (radImpro > MinYear And radImpro <= ThisYear) Then
                    Else
                        blnOK = False
                        errDateOfConstruction = "Please enter a valid Year"
                    End If
                Catch ex As Exception
                    blnOK = False
                    theForm.cbDateOfConstruction.Text = ""
                    errDateOfConstruction = "Please enter a valid Year"

                End Try

                ' blnOK is True only when errDateOfConstruction is empty. In every branch the icon
                ' therefore ends up holding errDateOfConstruction, which is empty for a valid
                ' year.
                If blnOK Then
                    If errDateOfConstruction.Length > 1 Then
                        blnOK = False
                    End If

                    If Not blnOK Then
                        theForm.ErrorProvider2.SetError(theForm.cbDateOfConstruction, errDateOfConstruction)
                    Else
                        theForm.ErrorProvider2.SetError(theForm.cbDateOfConstruction, "")
                    End If
                Else
                    theForm.ErrorProvider2.SetError(theForm.cbDateOfConstruction, errDateOfConstruction)
                End If

                ' YearOfConstruction is stored as the combo text, only when there is no message
                ' and NonDateChecker(theForm) returns False.
                If (errDateOfConstruction.Length < 1 AndAlso Not NonDateChecker(theForm)) Then
                    ThisProperty.YearOfConstruction = theForm.cbDateOfConstruction.Text
                End If

            End If 'cbDateOfConstruction

            ' When the explanation box is visible, an explanation is required and is stored
            ' trimmed. When it is hidden and cbDepreciation is at index 2, the text is copied
            ' without any check. Any other hidden state clears the icon and blanks the stored
            ' explanation, so text left in the hidden box is not kept.
            If ControlName = "rtbExplanation" Or ControlName = "" Then
                If theForm.rtbExplanation.Visible Then ' The use of depreciation value is 'other' and we are reliant on an amount type option.
                    Dim tempVariable As String = theForm.rtbExplanation.Text.Trim
                    If tempVariable.Length = 0 Then
                        theForm.ErrorProvider2.SetError(theForm.rtbExplanation, "Please enter an explanation for 'Other'.")
                    Else
                        theForm.ErrorProvider2.SetError(theForm.rtbExplanation, "")
                        ThisAssessment.TheDepreciation.Explanation = theForm.rtbExplanation.Text.Trim
                    End If
                Else
                    If (theForm.cbDepreciation.SelectedIndex = 2) Then
                        ThisAssessment.TheDepreciation.Explanation = theForm.rtbExplanation.Text.Trim
                    Else
                        theForm.ErrorProvider2.SetError(theForm.rtbExplanation, "")
                        ThisAssessment.TheDepreciation.Explanation = ""
                    End If
                End If
            End If

            ' Follows the same date rules as the inspection date, with today allowed and later
            ' days rejected. Here the message is collected in tempVariable and applied once, so an
            ' empty message clears the icon.
            If ControlName = "cbDateOfDamage" Or ControlName = "" Then
                Dim tempVariable As String = ""
                Dim tempDate As Date = theForm.cbDateOfDamage.Value
                If theForm.cbDateOfDamage.Value Is Nothing Then
                    tempVariable = "Please enter the Date of Damage"
                Else
                    Try
                        If tempDate.Date > Date.Today() Then
                            tempVariable = "Date of Damage must be on or before today."
                        End If
                    Catch ex As Exception
                        tempVariable = "Please enter a Date of Damage."
                    End Try
                End If
                theForm.ErrorProvider2.SetError(theForm.cbDateOfDamage, tempVariable)

                ' DateOfDamage and the preview's DateOfDamage receive the control's Value, only
                ' when there is no message and NonDateChecker(theForm) returns False.
                If (tempVariable.Length < 1 AndAlso Not NonDateChecker(theForm)) Then
                    ThisAssessment.DateOfDamage = theForm.cbDateOfDamage.Value
                    ThisAssessment.TheAssessmentPreview.DateOfDamage = theForm.cbDateOfDamage.Value
                End If
            End If

            ' SelectedIndex is turned into a string and then back into a number, so index 0 (the
            ' placeholder) and -1 both fail the < 1 test. The "Other" case is chosen by an exact
            ' match on the displayed text.
            If ControlName = "cbDamage" Or ControlName = "" Then
                Dim value As String = theForm.cbDamage.SelectedIndex
                If CDbl(value) < 1 Then
                    theForm.ErrorProvider2.SetError(theForm.cbDamage, "Please enter the cause of damage for the structure.")
                Else
                    If theForm.cbDamage.Text = "Other" Then
                        Dim tempVariable As String = theForm.tbOtherCauseOfDamage.Text.Trim

                        ' With "Other" chosen and no text given, only tbOtherCauseOfDamage gets a
                        ' message. The cbDamage icon keeps whatever it had, and DamageTypeID is
                        ' not written.
                        If tempVariable.Length < 1 Then
                            theForm.ErrorProvider2.SetError(theForm.tbOtherCauseOfDamage, "Please enter the cause of damage for the structure.")
                        Else
                            theForm.ErrorProvider2.SetError(theForm.cbDamage, "")
                            theForm.ErrorProvider2.SetError(theForm.tbOtherCauseOfDamage, "")
                            ThisAssessment.DamageTypeID = theForm.cbDamage.SelectedValue
                            ThisAssessment.TheAssessmentPreview.CauseOfDamage = theForm.cbDamage.Text
                        End If
                        ' When "Other" is chosen, the icons for flood depth, depth above floor,
                        ' time unit and duration are cleared whether or not the other-cause text
                        ' is present. Every other cause leaves those icons as they were.
                        theForm.ErrorProvider2.SetError(theForm.tbDepthOfFlood, "")
                        theForm.ErrorProvider2.SetError(theForm.tbDepthOfFloodAboveFloor, "")
                        theForm.ErrorProvider2.SetError(theForm.cbUnitOfMeasureTime, "")
                        theForm.ErrorProvider2.SetError(theForm.tbDurationOfFlood, "")
                    Else
                        theForm.ErrorProvider2.SetError(theForm.cbDamage, "")
                        theForm.ErrorProvider2.SetError(theForm.tbOtherCauseOfDamage, "")
                        ThisAssessment.DamageTypeID = theForm.cbDamage.SelectedValue
                        ThisAssessment.TheAssessmentPreview.CauseOfDamage = theForm.cbDamage.Text
                    End If
                End If
            End If

            ' Index 0 and -1 fail. A real choice stores its SelectedValue as QualityID.
            If ControlName = "cbQuality" Or ControlName = "" Then
                Dim value As String = theForm.cbQuality.SelectedIndex
                If CDbl(value) < 1 Then
                    theForm.ErrorProvider2.SetError(theForm.cbQuality, "Please enter the quality of structure.")
                Else
                    theForm.ErrorProvider2.SetError(theForm.cbQuality, "")

                    ThisProperty.QualityID = theForm.cbQuality.SelectedValue
                End If
            End If

            ' A read-only duration box means no duration applies. In that case the icon is cleared
            ' and both stored durations are blanked. When the box is editable and numeric, the
            ' preview Duration first gets the bare number. The unit block below then replaces it
            ' in a full pass.
            If ControlName = "tbDurationOfFlood" Or ControlName = "" Then
                If theForm.tbDurationOfFlood.ReadOnly = False Then
                    Dim tempVariable As String = theForm.tbDurationOfFlood.Text.Trim
                    If IsNumeric(tempVariable) Then
                        theForm.ErrorProvider2.SetError(theForm.tbDurationOfFlood, "")
                        ThisAssessment.DurationOfFlood = theForm.tbDurationOfFlood.Text.Trim
                        ThisAssessment.TheAssessmentPreview.Duration = theForm.tbDurationOfFlood.Text.Trim
                    Else
                        theForm.ErrorProvider2.SetError(theForm.tbDurationOfFlood, "Please enter a numeric value.")
                        ThisAssessment.DurationOfFlood = ""
                        ThisAssessment.TheAssessmentPreview.Duration = ""
                    End If
                Else
                    theForm.ErrorProvider2.SetError(theForm.tbDurationOfFlood, "")
                    ThisAssessment.DurationOfFlood = ""
                    ThisAssessment.TheAssessmentPreview.Duration = ""
                End If
            End If

            ' The key is "cbUnitMeasureOfTime", although the control is cbUnitOfMeasureTime, so
            ' callers must pass the key exactly as written here. UnitMeasureOfTime always receives
            ' the combo text, even when no unit is chosen. The preview Duration is combined only
            ' when a unit is chosen, so "3" with "Days" gives "3 Days". Otherwise the preview
            ' Duration is blanked.
            If ControlName = "cbUnitMeasureOfTime" Or ControlName = "" Then
                If theForm.cbUnitOfMeasureTime.Enabled Then
                    Dim value As String = theForm.cbUnitOfMeasureTime.SelectedIndex
                    If CDbl(value) < 1 Then
                        theForm.ErrorProvider2.SetError(theForm.cbUnitOfMeasureTime, "Please enter the measure of time.")
                        ThisAssessment.UnitMeasureOfTime = theForm.cbUnitOfMeasureTime.Text
                        ThisAssessment.TheAssessmentPreview.Duration = ""
                    Else
                        theForm.ErrorProvider2.SetError(theForm.cbUnitOfMeasureTime, "")
                        ThisAssessment.UnitMeasureOfTime = theForm.cbUnitOfMeasureTime.Text
                        ' The untrimmed duration text is used as it stands, even if the duration
                        ' block above rejected it.
                        ThisAssessment.TheAssessmentPreview.Duration = theForm.tbDurationOfFlood.Text & " " & theForm.cbUnitOfMeasureTime.Text
                    End If
                Else
                    theForm.ErrorProvider2.SetError(theForm.cbUnitOfMeasureTime, "")
                    ThisAssessment.UnitMeasureOfTime = theForm.cbUnitOfMeasureTime.Text
                    ThisAssessment.TheAssessmentPreview.Duration = ""
                End If


            End If


            ' Runs only when the box is editable. Numeric text is also passed to the form's
            ' CheckDepthOfFloodFloor, and the value is stored only when that returns True. A False
            ' result puts its message on tbDepthOfFloodAboveFloor, and non-numeric text puts one
            ' on tbDepthOfFlood.
            If ControlName = "tbDepthOfFlood" Or ControlName = "" Then
                If (theForm.tbDepthOfFlood.ReadOnly = False) Then
                    Dim tempVariable As String = theForm.tbDepthOfFlood.Text.Trim
                    If IsNumeric(tempVariable) Then
                        If theForm.CheckDepthOfFloodFloor(tempVariable) Then
                            theForm.ErrorProvider2.SetError(theForm.tbDepthOfFlood, "")
                            ThisAssessment.DepthOfFlood = tempVariable
                        Else
                            theForm.ErrorProvider2.SetError(theForm.tbDepthOfFloodAboveFloor, "Please enter the depth of the flood above floor level - numeric values only." & vbCrLf & "This number must be less than the flood elevation.")
                        End If
                    Else
                        theForm.ErrorProvider2.SetError(theForm.tbDepthOfFlood, "Please enter the elevation of the flood - numeric values only." & vbCrLf & "This number must be greater than the depth of flood above the floor.")
                    End If
                End If
            End If

            ' Follows the same flow for the depth above floor and uses the same
            ' CheckDepthOfFloodFloor test on this box's value. Both failure cases set the same
            ' message on this box, and a pass stores DepthOfFloodAboveFloor.
            If ControlName = "tbDepthOfFloodAboveFloor" Or ControlName = "" Then
                If theForm.tbDepthOfFloodAboveFloor.ReadOnly = False Then
                    Dim tempVariable As String = theForm.tbDepthOfFloodAboveFloor.Text.Trim
                    If IsNumeric(tempVariable) Then
                        If theForm.CheckDepthOfFloodFloor(tempVariable) Then
                            theForm.ErrorProvider2.SetError(theForm.tbDepthOfFloodAboveFloor, "")
                            ThisAssessment.DepthOfFloodAboveFloor = tempVariable
                        Else
                            theForm.ErrorProvider2.SetError(theForm.tbDepthOfFloodAboveFloor, "Please enter the elevation of the flood above floor - numeric values only." & vbCrLf & "This number must be greater than the depth of flood above the floor.")
                        End If
                    Else
                        theForm.ErrorProvider2.SetError(theForm.tbDepthOfFloodAboveFloor, "Please enter the elevation of the flood above floor - numeric values only." & vbCrLf & "This number must be greater than the depth of flood above the floor.")
                    End If
                End If
            End If


            ' Checked only while the box is visible. A filled box also clears the cbDamage icon,
            ' which covers the "Other" case that the cause-of-damage block leaves open when the
            ' text was empty.
            If ControlName = "tbOtherCauseOfDamage" Or ControlName = "" Then
                If theForm.tbOtherCauseOfDamage.Visible Then
                    Dim tempVariable As String = theForm.tbOtherCauseOfDamage.Text.Trim
                    If tempVariable.Length = 0 Then
                        theForm.ErrorProvider2.SetError(theForm.tbOtherCauseOfDamage, "Please enter the other cuse of damage.")
                    Else
                        theForm.ErrorProvider2.SetError(theForm.tbOtherCauseOfDamage, "")
                        theForm.ErrorProvider2.SetError(theForm.cbDamage, "")
                        ThisAssessment.OtherDamage = tempVariable
                    End If
                End If
            End If

            ' The panel number is accepted as typed, including empty text. The icon is always
            ' cleared, and the untrimmed text is stored.
            If ControlName = "tbFirmPanelNumber" Or ControlName = "" Then
                Dim tempVariable As String = theForm.tbFirmPanelNumber.Text.Trim

                theForm.ErrorProvider2.SetError(theForm.tbFirmPanelNumber, "")
                ThisProperty.NFIPInfo.FirmPanelNumber = theForm.tbFirmPanelNumber.Text

            End If

            ' Uses the combo's Text rather than its index, so any non-empty typed text counts as a
            ' choice.
            If ControlName = "cbSuffix" Or ControlName = "" Then
                Dim tempVariable As String = theForm.cbSuffix.Text
                If tempVariable.Length < 1 Then
                    theForm.ErrorProvider2.SetError(theForm.cbSuffix, "Please choose a suffix.")
                Else
                    theForm.ErrorProvider2.SetError(theForm.cbSuffix, "")
                    ThisProperty.NFIPInfo.Suffix = theForm.cbSuffix.Text
                End If
            End If

            'BEGIN - DateOfFirmPanel section
            If ControlName = "cbDateOfFirmPanel" Or ControlName = "" Then
                ' Unlike the inspection and damage dates, today is rejected here and only earlier
                ' days pass. For example, yesterday is stored and today gets the "before today"
                ' message. FirmPanelDate receives the control's Text, not its Value.
                Dim strErrorMessage As String = ""
                Dim dateDateOfFirmPanel As Date

                theForm.ErrorProvider2.SetError(theForm.cbDateOfFirmPanel, "")
                dateDateOfFirmPanel = theForm.cbDateOfFirmPanel.Value

                If theForm.cbDateOfFirmPanel.Value Is Nothing Then
                    theForm.ErrorProvider2.SetError(theForm.cbDateOfFirmPanel, "Please enter a Date of FIRM Panel.")
                Else
                    Try
                        If (dateDateOfFirmPanel.Date >= Date.Today()) Then
                            theForm.ErrorProvider2.SetError(theForm.cbDateOfFirmPanel, "Date of FIRM Panel must be before today.")
                        Else
                            ThisProperty.NFIPInfo.FirmPanelDate = theForm.cbDateOfFirmPanel.Text()
                        End If
                    Catch ex As Exception
                        theForm.ErrorProvider2.SetError(theForm.cbDateOfFirmPanel, "Please enter a Date of FIRM Panel.")
                    End Try
                End If
            End If
            'END - DateOfFirmPanel section

            If ControlName = "cbFirmZone" Or ControlName = "" Then
                ' Index 0 and -1 fail. A real zone stores its SelectedValue as FirmZoneID.
                Dim tempVariable As String = theForm.cbFirmZone.SelectedIndex
                If CDbl(tempVariable) < 1 Then
                    theForm.ErrorProvider2.SetError(theForm.cbFirmZone, "Please choose a FIRM Zone.")
                Else
                    theForm.ErrorProvider2.SetError(theForm.cbFirmZone, "")
                    ThisProperty.NFIPInfo.FirmZoneID = theForm.cbFirmZone.SelectedValue
                End If
            End If

            ' The unanchored pattern needs a digit, a dot and a digit somewhere in the text. So
            ' "12.5" passes, while "12" and ".5" fail. Comparing IsMatch with 0 treats a False
            ' match as failure. The range test allows -10 itself: "-10.0" is stored and "-12.0" is
            ' rejected.
            If ControlName = "tbBFE" Or ControlName = "" Then
                Dim blnOK As Boolean = True
                Dim tempVariable As String = theForm.tbBFE.Text.Trim
                Dim re As New System.Text.RegularExpressions.Regex("[0-9]\.\d{1}")
                If tempVariable.Length = 0 Or Not IsNumeric(tempVariable) Or re.IsMatch(tempVariable) = 0 Then
                    blnOK = False
                ElseIf CDbl(tempVariable) < -10 Then
                    blnOK = False
                End If
                If Not blnOK Then
                    theForm.ErrorProvider2.SetError(theForm.tbBFE, "BFE must have at least one decimal place and/or have a place holder if entering a decimal, and be greater than -10.0.")
                Else
                    theForm.ErrorProvider2.SetError(theForm.tbBFE, "")
                    ThisProperty.NFIPInfo.BaseFloodElevation = theForm.tbBFE.Text
                End If
            End If

            ' Index 0 and -1 fail. A real choice stores its SelectedValue as FloodWayID.
            If ControlName = "cbFloodWay" Or ControlName = "" Then
                Dim tempVariable As String = theForm.cbFloodWay.SelectedIndex
                If CDbl(tempVariable) < 1 Then
                    theForm.ErrorProvider2.SetError(theForm.cbFloodWay, "Please choose a floodway type.")
                Else
                    theForm.ErrorProvider2.SetError(theForm.cbFloodWay, "")
                    ThisProperty.NFIPInfo.FloodWayID = theForm.cbFloodWay.SelectedValue
                End If
            End If

            ' Zero, negative values and text that CDbl cannot convert all get the same message.
            ' For example, "0" is rejected and "125.50" is accepted. BaseCostPerSF receives the
            ' untrimmed text.
            If ControlName = "tbBaseCostPerSF" Or ControlName = "" Then
                Dim tempVariable As String = theForm.tbBaseCostPerSF.Text.Trim

                Try
                    If CDbl(tempVariable) <= 0 Then
                        theForm.ErrorProvider2.SetError(theForm.tbBaseCostPerSF, "Please enter in a dollar value - do not use '$', only numeric values.")
                    Else
                        theForm.ErrorProvider2.SetError(theForm.tbBaseCostPerSF, "")
                        ThisAssessment.BaseCostPerSF = theForm.tbBaseCostPerSF.Text
                    End If
                Catch ex As Exception
                    theForm.ErrorProvider2.SetError(theForm.tbBaseCostPerSF, "Please enter in a dollar value - do not use '$', only numeric values.")
                End Try

            End If

            ' Follows the same rule as the base cost: the value must convert and be greater than
            ' zero. The untrimmed text is stored.
            If ControlName = "tbLocalMultiplier" Or ControlName = "" Then
                Dim tempVariable As String = theForm.tbLocalMultiplier.Text.Trim

                Try
                    If CDbl(tempVariable) <= 0 Then
                        theForm.ErrorProvider2.SetError(theForm.tbLocalMultiplier, "Please enter the local multiplier.")
                    Else
                        theForm.ErrorProvider2.SetError(theForm.tbLocalMultiplier, "")

                        ThisAssessment.LocalMultiplier = theForm.tbLocalMultiplier.Text
                    End If
                Catch ex As Exception
                    theForm.ErrorProvider2.SetError(theForm.tbLocalMultiplier, "Please enter the local multiplier.")
                End Try
            End If

            ' The placeholder "Select One..." counts as missing only while the combo is visible.
            ' Clearing is skipped when cbNoPyhsicalDamage is checked, so any existing icon then
            ' stays.
            If ControlName = "cbDepreciation" Or ControlName = "" Then
                Dim tempVariable As String = theForm.cbDepreciation.Text
                If tempVariable = "Select One..." And theForm.cbDepreciation.Visible = True Then
                    theForm.ErrorProvider2.SetError(theForm.cbDepreciation, "Please choose the depreciation.")
                Else
                    If theForm.cbNoPyhsicalDamage.Checked = False Then
                        theForm.ErrorProvider2.SetError(theForm.cbDepreciation, "")
                    End If
                End If
            End If

            ' A missing rating shows its message on the cbDepreciation icon, not on the rating
            ' combo. A passing rating clears that icon only if the depreciation combo is not
            ' itself missing, so it never erases the depreciation's own message.
            If ControlName = "cbDepreciationRating" Or ControlName = "" Then
                Dim tempVariable As String = theForm.cbDepreciationRating.Text
                If tempVariable = "Select One..." And theForm.cbDepreciationRating.Visible = True Then
                    theForm.ErrorProvider2.SetError(theForm.cbDepreciation, "Please choose the depreciation rating.")
                Else
                    If theForm.cbNoPyhsicalDamage.Checked = False And Not (theForm.cbDepreciation.Text = "Select One..." And theForm.cbDepreciation.Visible = True) Then
                        theForm.ErrorProvider2.SetError(theForm.cbDepreciation, "")
                    End If
                End If
            End If

            ' tempVariable is a String holding a number. For example, "25%" has its percent sign
            ' removed and becomes "25". A value of zero with no physical damage checked sets
            ' DepreciationValue to 1. A failed conversion shows the message and sets -1 as a
            ' marker, which the comparison below turns back into a number so it can empty the box.
            If ControlName = "tbDepreciation" Or ControlName = "" Then
                Dim tempVariable As String = 0
                Try
                    tempVariable = CDbl(theForm.tbDepreciationPercent.Text.Trim.Replace("%", ""))
                    If CDbl(tempVariable) = 0 And theForm.cbNoPyhsicalDamage.Checked Then
                        ThisAssessment.TheDepreciation.DepreciationValue = 1
                    End If
                Catch ex As Exception
                    theForm.ErrorProvider2.SetError(theForm.tbDepreciationPercent, "Please enter a Depreciation.")
                    tempVariable = -1
                End Try

                If tempVariable > -1 Then
                    theForm.ErrorProvider2.SetError(theForm.tbDepreciationPercent, "")
                Else
                    theForm.tbDepreciationPercent.Text = ""
                End If
            End If

            ' Each building-address text field below follows the same rule on ErrorProvider3.
            ' Empty trimmed text gets a message, and anything else is stored trimmed in
            ' ThePropertyAddress.
            If ControlName = "tbFirstName" Or ControlName = "" Then
                Dim tempVariable As String = theForm.tbFirstName.Text.Trim
                If tempVariable.Length = 0 Then
                    theForm.ErrorProvider3.SetError(theForm.tbFirstName, "Please enter the first name for the building address.")
                Else
                    theForm.ErrorProvider3.SetError(theForm.tbFirstName, "")
                    ThisProperty.ThePropertyAddress.FirstName = theForm.tbFirstName.Text.Trim
                End If
            End If

            If ControlName = "tbLastName" Or ControlName = "" Then
                Dim tempVariable As String = theForm.tbLastName.Text.Trim
                If tempVariable.Length = 0 Then
                    theForm.ErrorProvider3.SetError(theForm.tbLastName, "Please enter the last name for the building address.")
                Else
                    theForm.ErrorProvider3.SetError(theForm.tbLastName, "")
                    ThisProperty.ThePropertyAddress.LastName = theForm.tbLastName.Text.Trim
                End If
            End If

            If ControlName = "tbAddressLine1" Or ControlName = "" Then
                Dim tempVariable As String = theForm.tbAddressLine1.Text.Trim
                If tempVariable.Length = 0 Then
                    theForm.ErrorProvider3.SetError(theForm.tbAddressLine1, "Please enter the address number for the building address.")
                Else
                    theForm.ErrorProvider3.SetError(theForm.tbAddressLine1, "")
                    ThisProperty.ThePropertyAddress.AddressLine1 = theForm.tbAddressLine1.Text.Trim
                End If
            End If

            If ControlName = "tbAddressLine2" Or ControlName = "" Then
                Dim tempVariable As String = theForm.tbAddressLine2.Text.Trim
                If tempVariable.Length = 0 Then
                    theForm.ErrorProvider3.SetError(theForm.tbAddressLine2, "Please enter the street (without suffix) for the building address.")
                Else
                    theForm.ErrorProvider3.SetError(theForm.tbAddressLine2, "")
                    ThisProperty.ThePropertyAddress.AddressLine2 = theForm.tbAddressLine2.Text.Trim
                End If
            End If

            ' Index 0 and -1 fail. A real choice stores its SelectedValue as StreetSuffixID.
            If ControlName = "cbStreetSuffix" Or ControlName = "" Then
                Dim tempVariable As String = theForm.cbStreetSuffix.SelectedIndex
                If CDbl(tempVariable) < 1 Then
                    theForm.ErrorProvider3.SetError(theForm.cbStreetSuffix, "Please enter the street suffix for the building address.")
                Else
                    theForm.ErrorProvider3.SetError(theForm.cbStreetSuffix, "")
                    ThisProperty.ThePropertyAddress.StreetSuffixID = theForm.cbStreetSuffix.SelectedValue
                End If
            End If

            If ControlName = "tbCity" Or ControlName = "" Then
                Dim tempVariable As String = theForm.tbCity.Text.Trim
                If tempVariable.Length = 0 Then
                    theForm.ErrorProvider3.SetError(theForm.tbCity, "Please enter the city for the building address.")
                Else
                    theForm.ErrorProvider3.SetError(theForm.tbCity, "")
                    ThisProperty.ThePropertyAddress.City = theForm.tbCity.Text.Trim
                End If
            End If

            ' This is the same state index that the coordinate state checks pass to Utilities. In
            ' a full pass those checks run earlier than this block and do not wait for it to pass.
            If ControlName = "cbState" Or ControlName = "" Then
                Dim tempVariable As String = theForm.cbState.SelectedIndex
                If CDbl(tempVariable) < 1 Then
                    theForm.ErrorProvider3.SetError(theForm.cbState, "Please enter the state for the building address.")
                Else
                    theForm.ErrorProvider3.SetError(theForm.cbState, "")
                    ThisProperty.ThePropertyAddress.StateID = theForm.cbState.SelectedValue
                End If
            End If

            If ControlName = "cbCounty" Or ControlName = "" Then
                Dim tempVariable As String = theForm.cbCounty.SelectedIndex
                If CDbl(tempVariable) < 1 Then
                    theForm.ErrorProvider3.SetError(theForm.cbCounty, "Please enter the county for the building address.")
                Else
                    theForm.ErrorProvider3.SetError(theForm.cbCounty, "")
                    ThisProperty.ThePropertyAddress.CountyID = theForm.cbCounty.SelectedValue
                End If
            End If

            ' The anchored pattern accepts "12345", "12345-6789" and "123456789", and rejects
            ' "1234" or "12345-67". The stored zip is trimmed.
            If ControlName = "tbZip" Or ControlName = "" Then
                Dim tempVariable As String = theForm.tbZip.Text.Trim
                Dim re = New System.Text.RegularExpressions.Regex("^(\d{5}-\d{4}|\d{5}|\d{9})$")
                If re.IsMatch(tempVariable) = False Then
                    theForm.ErrorProvider3.SetError(theForm.tbZip, "Please enter a valid zip code for the building address" & vbNewLine & "(Either 'XXXXX', 'XXXXX-XXXX' or 'XXXXXXXXX').")
                Else
                    theForm.ErrorProvider3.SetError(theForm.tbZip, "")
                    ThisProperty.ThePropertyAddress.Zip = theForm.tbZip.Text.Trim
                End If
            End If

            ' The pattern allows an optional leading 0 or 1, an area code starting 2 to 9 with or
            ' without parentheses, and optional space, dot or dash separators. For example, "(555)
            ' 123-4567" and "1-555-123-4567" both match. The field also passes when str, the
            ' textbox text with spaces removed, is exactly three characters long. The trimmed text
            ' is stored in either case.
            If ControlName = "tbPhoneNumber" Or ControlName = "" Then
                Dim tempVariable As String = theForm.tbPhoneNumber.Text.Trim
                Dim str As String
                str = theForm.tbPhoneNumber.Text.Replace("(", "")
                str = theForm.tbPhoneNumber.Text.Replace(")", "")
                str = theForm.tbPhoneNumber.Text.Replace(" ", "")
                Dim re = New System.Text.RegularExpressions.Regex("^[01]?[- .]?(\([2-9]\d{2}\)|[2-9]\d{2})[- .]?\d{3}[- .]?\d{4}$")

                If re.IsMatch(tempVariable) = False And str.Length <> 3 Then
                    theForm.ErrorProvider3.SetError(theForm.tbPhoneNumber, "Please enter a valid phone number (with area code) for the building address.")
                Else
                    theForm.ErrorProvider3.SetError(theForm.tbPhoneNumber, "")
                    ThisProperty.ThePropertyAddress.AddressPhone = theForm.tbPhoneNumber.Text.Trim
                End If
            End If

            ' The owner mailing-address text fields below follow the same rule as the building
            ' address. Empty trimmed text gets a message on ErrorProvider3, and anything else is
            ' stored trimmed in OwnerAddress.
            If ControlName = "tbOwnerFirstName" Or ControlName = "" Then
                Dim tempVariable As String = theForm.tbOwnerFirstName.Text.Trim
                If tempVariable.Length = 0 Then
                    theForm.ErrorProvider3.SetError(theForm.tbOwnerFirstName, "Please enter the first name for the mailing address.")
                Else
                    theForm.ErrorProvider3.SetError(theForm.tbOwnerFirstName, "")
                    ThisProperty.OwnerAddress.FirstName = theForm.tbOwnerFirstName.Text.Trim
                End If
            End If

            If ControlName = "tbOwnerLastName" Or ControlName = "" Then
                Dim tempVariable As String = theForm.tbOwnerLastName.Text.Trim
                If tempVariable.Length = 0 Then
                    theForm.ErrorProvider3.SetError(theForm.tbOwnerLastName, "Please enter the last name for the mailing address.")
                Else
                    theForm.ErrorProvider3.SetError(theForm.tbOwnerLastName, "")
                    ThisProperty.OwnerAddress.LastName = theForm.tbOwnerLastName.Text.Trim
                End If
            End If

            If ControlName = "tbOwnerAddressLine1" Or ControlName = "" Then
                Dim tempVariable As String = theForm.tbOwnerAddressLine1.Text.Trim
                If tempVariable.Length = 0 Then
                    theForm.ErrorProvider3.SetError(theForm.tbOwnerAddressLine1, "Please enter the address number for the mailing address.")
                Else
                    theForm.ErrorProvider3.SetError(theForm.tbOwnerAddressLine1, "")
                    ThisProperty.OwnerAddress.AddressLine1 = theForm.tbOwnerAddressLine1.Text.Trim
                End If
            End If

            If ControlName = "tbOwnerAddressLine2" Or ControlName = "" Then
                Dim tempVariable As String = theForm.tbOwnerAddressLine2.Text.Trim
                If tempVariable.Length = 0 Then
                    theForm.ErrorProvider3.SetError(theForm.tbOwnerAddressLine2, "Please enter the street (without suffix) for the mailing address.")
                Else
                    theForm.ErrorProvider3.SetError(theForm.tbOwnerAddressLine2, "")
                    ThisProperty.OwnerAddress.AddressLine2 = theForm.tbOwnerAddressLine2.Text.Trim
                End If
            End If

            If ControlName = "tbOwnerCity" Or ControlName = "" Then
                Dim tempVariable As String = theForm.tbOwnerCity.Text.Trim
                If tempVariable.Length = 0 Then
                    theForm.ErrorProvider3.SetError(theForm.tbOwnerCity, "Please enter the city for the mailing address.")
                Else
                    theForm.ErrorProvider3.SetError(theForm.tbOwnerCity, "")
                    ThisProperty.OwnerAddress.City = theForm.tbOwnerCity.Text.Trim
                End If
            End If

            ' Index 0 and -1 fail. A real choice stores its SelectedValue as the owner's
            ' StreetSuffixID.
            If ControlName = "cbOwnerStreetSuffix" Or ControlName = "" Then
                Dim tempVariable As String = theForm.cbOwnerStreetSuffix.SelectedIndex
                If CDbl(tempVariable) < 1 Then
                    theForm.ErrorProvider3.SetError(theForm.cbOwnerStreetSuffix, "Please enter the street suffix for the mailing address.")
                Else
                    theForm.ErrorProvider3.SetError(theForm.cbOwnerStreetSuffix, "")
                    ThisProperty.OwnerAddress.StreetSuffixID = theForm.cbOwnerStreetSuffix.SelectedValue
                End If
            End If

            If ControlName = "cbOwnerState" Or ControlName = "" Then
                Dim tempVariable As String = theForm.cbOwnerState.SelectedIndex
                If CDbl(tempVariable) < 1 Then
                    theForm.ErrorProvider3.SetError(theForm.cbOwnerState, "Please enter the state for the mailing address.")
                Else
                    theForm.ErrorProvider3.SetError(theForm.cbOwnerState, "")
                    ThisProperty.OwnerAddress.StateID = theForm.cbOwnerState.SelectedValue
                End If
            End If

            ' The owner county is checked only while the owner state index is between 1 and 59
            ' inclusive. Outside that range the county icon is neither set nor cleared, and
            ' CountyID is not written.
            If ControlName = "cbOwnerCounty" Or ControlName = "" Then
                If theForm.cbOwnerState.SelectedIndex > 0 And theForm.cbOwnerState.SelectedIndex < 60 Then
                    Dim tempVariable As String = theForm.cbOwnerCounty.SelectedIndex
                    If CDbl(tempVariable) < 1 Then
                        theForm.ErrorProvider3.SetError(theForm.cbOwnerCounty, "Please enter the county for the mailing address.")
                    Else
                        theForm.ErrorProvider3.SetError(theForm.cbOwnerCounty, "")
                        ThisProperty.OwnerAddress.CountyID = theForm.cbOwnerCounty.SelectedValue
                    End If
                End If
            End If

            ' Uses the same anchored zip pattern as the building address, so "12345-6789" passes
            ' and "12345-67" fails.
            If ControlName = "tbOwnerZip" Or ControlName = "" Then
                Dim tempVariable As String = theForm.tbOwnerZip.Text.Trim
                Dim re = New System.Text.RegularExpressions.Regex("^(\d{5}-\d{4}|\d{5}|\d{9})$")
                If re.IsMatch(tempVariable) = False Then
                    theForm.ErrorProvider3.SetError(theForm.tbOwnerZip, "Please enter a valid zip code for the mailing address (Either 'XXXXX', 'XXXXX-XXXX' or 'XXXXXXXXX').")
                Else
                    theForm.ErrorProvider3.SetError(theForm.tbOwnerZip, "")
                    ThisProperty.OwnerAddress.Zip = theForm.tbOwnerZip.Text.Trim
                End If
            End If

            ' Uses the same pattern and the same three-character spaceless exception as the
            ' building phone number.
            If ControlName = "tbOwnerPhone" Or ControlName = "" Then
                Dim tempVariable As String = theForm.tbOwnerPhone.Text.Trim
                Dim str As String
                str = theForm.tbOwnerPhone.Text.Replace("(", "")
                str = theForm.tbOwnerPhone.Text.Replace(")", "")
                str = theForm.tbOwnerPhone.Text.Replace(" ", "")
                Dim re = New System.Text.RegularExpressions.Regex("^[01]?[- .]?(\([2-9]\d{2}\)|[2-9]\d{2})[- .]?\d{3}[- .]?\d{4}$")
                If re.IsMatch(tempVariable) = False And str.Length <> 3 Then
                    theForm.ErrorProvider3.SetError(theForm.tbOwnerPhone, "Please enter a valid phone number (with area code) for the mailing address.")
                Else
                    theForm.ErrorProvider3.SetError(theForm.tbOwnerPhone, "")
                    ThisProperty.OwnerAddress.AddressPhone = theForm.tbOwnerPhone.Text.Trim
                End If
            End If

            ' The inspector name is required. The untrimmed text is stored both in the inspector
            ' record and in the preview.
            If ControlName = "tbInspectorName" Or ControlName = "" Then
                Dim tempVariable As String = theForm.tbInspectorName.Text.Trim
                If tempVariable.Length = 0 Then
                    theForm.ErrorProvider3.SetError(theForm.tbInspectorName, "Please enter the inspector's name.")
                Else
                    theForm.ErrorProvider3.SetError(theForm.tbInspectorName, "")
                    ThisAssessment.TheInspector.InspectorName = theForm.tbInspectorName.Text
                    ThisAssessment.TheAssessmentPreview.InspectorName = theForm.tbInspectorName.Text
                End If
            End If

            ' Uses the same phone pattern, but without the three-character exception, so the text
            ' must match to be stored in the inspector record and the preview.
            If ControlName = "tbInspectorPhoneNumber" Or ControlName = "" Then
                Dim tempVariable As String = theForm.tbInspectorPhoneNumber.Text.Trim
                Dim re = New System.Text.RegularExpressions.Regex("^[01]?[- .]?(\([2-9]\d{2}\)|[2-9]\d{2})[- .]?\d{3}[- .]?\d{4}$")
                If re.IsMatch(tempVariable) = False Then
                    theForm.ErrorProvider3.SetError(theForm.tbInspectorPhoneNumber, "Please enter a valid phone number (with area code) for the inspector.")
                Else
                    theForm.ErrorProvider3.SetError(theForm.tbInspectorPhoneNumber, "")
                    ThisAssessment.TheInspector.InspectorPhoneNumber = theForm.tbInspectorPhoneNumber.Text
                    ThisAssessment.TheAssessmentPreview.InspectorPhone = theForm.tbInspectorPhoneNumber.Text
                End If
            End If

            ' The fields from here to the adjustment names are copied without any check or icon.
            ' Only Subdivision keeps its untrimmed text.
            If ControlName = "tbSubdivision" Or ControlName = "" Then
                ThisProperty.Subdivision = theForm.tbSubdivision.Text
            End If

            If ControlName = "tbParcelNumber" Or ControlName = "" Then
                ThisProperty.ParcelNumber = theForm.tbParcelNumber.Text.Trim
            End If

            If ControlName = "tbLotNumber" Or ControlName = "" Then
                ThisProperty.LotNumber = theForm.tbLotNumber.Text.Trim
            End If

            If ControlName = "tbDatum" Or ControlName = "" Then
                ThisProperty.Datum = theForm.tbDatum.Text.Trim
            End If

            If ControlName = "tbCommunityName" Or ControlName = "" Then
                ThisProperty.NFIPInfo.CommunityName = theForm.tbCommunityName.Text.Trim
            End If

            If ControlName = "tbCellPhone" Or ControlName = "" Then
                ThisProperty.ThePropertyAddress.CellPhone = theForm.tbCellPhone.Text.Trim
            End If

            If ControlName = "tbCareOf" Or ControlName = "" Then
                ThisProperty.OwnerAddress.CareOf = theForm.tbCareOf.Text.Trim
            End If

            ' The key is "cbSameChecked", while the control read is cbSame, and the stored value
            ' is its Checked state.
            If ControlName = "cbSameChecked" Or ControlName = "" Then
                ThisProperty.OwnerAddress.SameChecked = theForm.cbSame.Checked
            End If

            If ControlName = "tbResidenceInformation" Or ControlName = "" Then
                ThisProperty.ResidenceInformation = theForm.tbResidenceInformation.Text.Trim
            End If

            If ControlName = "rtbCommunityUse" Or ControlName = "" Then
                ThisAssessment.CommunityUse = theForm.rtbCommunityUse.Text
            End If

            ' Adjustment and lump-sum names are stored as typed, untrimmed.
            If ControlName = "tbAddRefine1Name" Or ControlName = "" Then
                ThisAssessment.TheAdditionalAdjustments.AddRefine1Name = theForm.tbAddRefine1Name.Text
            End If

            If ControlName = "tbAddRefine2Name" Or ControlName = "" Then
                ThisAssessment.TheAdditionalAdjustments.AddRefine2Name = theForm.tbAddRefine2Name.Text
            End If

            If ControlName = "tbAddRefine3Name" Or ControlName = "" Then
                ThisAssessment.TheAdditionalAdjustments.AddRefine3Name = theForm.tbAddRefine3Name.Text
            End If

            If ControlName = "tbLumpSumRefine1Name" Or ControlName = "" Then
                ThisAssessment.TheAdditionalAdjustments.LumpSumRefine1Name = theForm.tbLumpSumRefine1Name.Text
            End If

            If ControlName = "tbLumpSumRefine2Name" Or ControlName = "" Then
                ThisAssessment.TheAdditionalAdjustments.LumpSumRefine2Name = theForm.tbLumpSumRefine2Name.Text
            End If

            ' Runs only when named, never in a full pass. A non-negative number is rewritten in
            ' place as currency for the current culture, so "150000" shows as "$150,000.00" under
            ' a US culture. Its radio button is enabled, and the preview and summary get the
            ' formatted text. Anything else empties the box, unchecks and disables the radio,
            ' selects computed actual cash value and zeroes the summary. GetPercentDamaged then
            ' recomputes the result either way.
            If ControlName = "tbProfessionalAppraisal" Then

                Dim appraisalValue As String = theForm.tbProfessionalAppraisal.Text
                If IsNumeric(appraisalValue) Then
                    If CDbl(appraisalValue) >= 0 Then
                        theForm.tbProfessionalAppraisal.Text = String.Format("{0:C}", CDbl(appraisalValue))
                        theForm.rbProfessionalAppraisal.Enabled = True
                        ThisAssessment.TheAssessmentPreview.AppraisalValue = theForm.tbProfessionalAppraisal.Text
                        ThisAssessment.TheOutputSummary.ProfessionalAppraisal = theForm.tbProfessionalAppraisal.Text
                    Else
                        theForm.tbProfessionalAppraisal.Text = ""
                        theForm.rbProfessionalAppraisal.Checked = False
                        theForm.rbProfessionalAppraisal.Enabled = False
                        theForm.rbComputedActualCashValue.Checked = True
                        ThisAssessment.TheAssessmentPreview.AppraisalValue = ""
                        ThisAssessment.TheOutputSummary.ProfessionalAppraisal = 0
                    End If
                Else
                    theForm.tbProfessionalAppraisal.Text = ""
                    theForm.rbProfessionalAppraisal.Checked = False
                    theForm.rbProfessionalAppraisal.Enabled = False
                    theForm.rbComputedActualCashValue.Checked = True
                    ThisAssessment.TheAssessmentPreview.AppraisalValue = ""
                    ThisAssessment.TheOutputSummary.ProfessionalAppraisal = 0
                End If
                theForm.GetPercentDamaged()
            End If

            ' Follows the same flow as the appraisal. A negative or non-numeric estimate falls
            ' back to rbComputedDamages instead of the actual cash value choice.
            If ControlName = "tbContractorsEstimate" Then

                Dim EstimateValue As String = theForm.tbContractorsEstimate.Text
                If IsNumeric(EstimateValue) Then
                    If CDbl(EstimateValue) >= 0 Then
                        theForm.tbContractorsEstimate.Text = String.Format("{0:C}", CDbl(EstimateValue))
                        theForm.rbContractorsEstimate.Enabled = True
                        ThisAssessment.TheAssessmentPreview.ContractorValue = theForm.tbContractorsEstimate.Text
                        ThisAssessment.TheOutputSummary.ContractorEstimate = theForm.tbContractorsEstimate.Text

                    Else
                        theForm.tbContractorsEstimate.Text = ""
                        theForm.rbContractorsEstimate.Checked = False
                        theForm.rbContractorsEstimate.Enabled = False
                        theForm.rbComputedDamages.Checked = True
                        ThisAssessment.TheAssessmentPreview.ContractorValue = ""
                        ThisAssessment.TheOutputSummary.ContractorEstimate = 0

                    End If
                Else
                    theForm.tbContractorsEstimate.Text = ""
                    theForm.rbContractorsEstimate.Checked = False
                    theForm.rbContractorsEstimate.Enabled = False
                    theForm.rbComputedDamages.Checked = True
                    ThisAssessment.TheAssessmentPreview.ContractorValue = ""
                    ThisAssessment.TheOutputSummary.ContractorEstimate = 0
                End If
                theForm.GetPercentDamaged()
            End If

            ' Follows the same flow as the contractor's estimate, with rbCommunitysEstimate and
            ' the same fallback to rbComputedDamages.
            If ControlName = "tbCommunityEstimate" Then

                Dim EstimateValue As String = theForm.tbCommunityEstimate.Text
                If IsNumeric(EstimateValue) Then
                    If CDbl(EstimateValue) >= 0 Then
                        theForm.tbCommunityEstimate.Text = String.Format("{0:C}", CDbl(EstimateValue))
                        theForm.rbCommunitysEstimate.Enabled = True
                        ThisAssessment.TheAssessmentPreview.CommunityValue = theForm.tbCommunityEstimate.Text
                        ThisAssessment.TheOutputSummary.CommunityEstimate = theForm.tbCommunityEstimate.Text

                    Else
                        theForm.tbCommunityEstimate.Text = ""
                        theForm.rbCommunitysEstimate.Checked = False
                        theForm.rbCommunitysEstimate.Enabled = False
                        theForm.rbComputedDamages.Checked = True
                        ThisAssessment.TheAssessmentPreview.CommunityValue = ""
                        ThisAssessment.TheOutputSummary.CommunityEstimate = 0
                    End If
                Else
                    theForm.tbCommunityEstimate.Text = ""
                    theForm.rbCommunitysEstimate.Checked = False
                    theForm.rbCommunitysEstimate.Enabled = False
                    theForm.rbComputedDamages.Checked = True
                    ThisAssessment.TheAssessmentPreview.CommunityValue = ""
                    ThisAssessment.TheOutputSummary.CommunityEstimate = 0
                End If
                theForm.GetPercentDamaged()
            End If

            ' Runs only when named. Text that CDbl cannot convert shows as currency zero, selects
            ' computed actual cash value, zeroes the summary and recomputes. A positive value is
            ' reformatted as currency and stored. Zero or a negative value leaves both the text
            ' and the summary unchanged. HandleTaxValue and GetPercentDamaged then run on every
            ' path.
            If ControlName = "tbTaxAssessment" Then

                'this is in tax area. 
                Dim tempStrValue As String = ""
                Dim taxValue As Double

                Try
                    tempStrValue = theForm.tbTaxAssessment.Text

                    taxValue = CDbl(theForm.tbTaxAssessment.Text)

                    If taxValue > 0 Then
                        theForm.tbTaxAssessment.Text = String.Format("{0:C}", taxValue)

                        ThisAssessment.TheOutputSummary.TaxAssessment = theForm.tbTaxAssessment.Text
                    End If
                Catch ex As Exception
                    theForm.tbTaxAssessment.Text = String.Format("{0:C}", 0)
                    theForm.rbComputedActualCashValue.Checked = True
                    ThisAssessment.TheOutputSummary.TaxAssessment = 0
                    theForm.GetPercentDamaged()
                End Try
                theForm.HandleTaxValue()
                theForm.GetPercentDamaged()
            End If

            ' Runs only when named. Values from 0 to 100 inclusive are reformatted to two
            ' decimals, so "12.5" becomes "12.50". A value such as "150" empties the box, disables
            ' rbAdjTaxValue and selects computed actual cash value. Only HandleTaxValue runs
            ' afterwards; this block does not call GetPercentDamaged.
            If ControlName = "tbFactorAdjustment" Then

                Dim factorValue As String = theForm.tbFactorAdjustment.Text


                If IsNumeric(factorValue) Then
                    If (CDbl(factorValue) >= 0) And (CDbl(factorValue) <= 100) Then
                        theForm.tbFactorAdjustment.Text = String.Format("{0:0.00}", CDbl(factorValue))
                        ThisAssessment.TheOutputSummary.FactorAdjustment = theForm.tbFactorAdjustment.Text
                        'no percent here, as we are changing the taxes
                    Else
                        theForm.tbFactorAdjustment.Text = ""
                        theForm.rbAdjTaxValue.Checked = False
                        theForm.rbAdjTaxValue.Enabled = False
                        theForm.rbComputedActualCashValue.Checked = True
                        ThisAssessment.TheOutputSummary.FactorAdjustment = 0
                    End If
                Else
                    theForm.tbFactorAdjustment.Text = ""
                    theForm.rbAdjTaxValue.Checked = False
                    theForm.rbAdjTaxValue.Enabled = False
                    theForm.rbComputedActualCashValue.Checked = True
                    ThisAssessment.TheOutputSummary.FactorAdjustment = 0
                End If
                theForm.HandleTaxValue()

            End If

            ' The reference document and publication date are copied without checks, and the date
            ' is stored as the control's Value.
            If ControlName = "tbReferenceDocument" Or ControlName = "" Then
                ThisAssessment.TheDepreciation.ReferenceDocument = theForm.tbReferenceDocument.Text
            End If

            If ControlName = "cbPublicationDate" Or ControlName = "" Then
                ThisAssessment.TheDepreciation.PublicationDate = theForm.cbPublicationDate.Value
            End If

            ' These three blocks copy label text that the form has already computed into the
            ' preview. In a full pass they run last and take the labels as they stand, without
            ' recomputing them.
            If ControlName = "lbPercentDamaged" Or ControlName = "" Then
                ThisAssessment.TheAssessmentPreview.PercentDamaged = theForm.lbPercentDamaged.Text
            End If

            If ControlName = "lbRepairReconstructionOST" Or ControlName = "" Then
                ThisAssessment.TheAssessmentPreview.RepairRecontstruction = theForm.lbRepairReconstructionOST.Text
            End If

            If ControlName = "lbReplacementCostOST" Or ControlName = "" Then
                ThisAssessment.TheAssessmentPreview.ReplacementCost = theForm.lbReplacementCostOST.Text
            End If


        Catch ex As Exception
        End Try

    End Function

#End Region

End Class
