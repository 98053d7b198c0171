Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Math
Imports BELMETEC.CALMEVIO.BELMETEC
Imports Microsoft.ApplicationBlocks.ExceptionManagement
Imports System.Drawing.Printing
Imports System.Collections.Generic
Imports Infragistics.Documents.Report
Imports Infragistics.Documents.Report.Section
Imports Infragistics.Documents.Report.Frame
Imports Infragistics.Documents.Report.Document
Imports Infragistics.Documents.Report.Text
Imports Infragistics.Documents.Report.Table
Imports Infragistics.Documents.Report.Image
Imports Infragistics.Documents.Report.Layout
Imports Infragistics.Documents.Report.Report
Imports System.Text.RegularExpressions

Partial Public Class ValidationRules

   ' Validates the named control (or every control when no name is given) and stores the valid values
   Public Shared Function validationCheck(ByRef theForm As frmNewResidential, Optional ByVal ControlName As String = "", Optional ByRef ThisProperty As TheProperty = Nothing, Optional ByRef ThisAssessment As Assessment = Nothing) As Boolean

      ' Every check below runs inside this Try. Any exception ends all the checks that remain,
      ' with no message. Examples are a store into a ThisProperty or ThisAssessment left as
      ' Nothing, or a CDbl on text that is not a number. No value is assigned to the function
      ' name, so the result is False. Outcomes show only through the error providers and the
      ' stored records.
      Try

         'Added validation rule for the inspection date that on or before today's date cannot sroll past today's date  9/14/2009

         'Local Variables
         Dim tbValue As String
         Dim dtValue As Date
         Dim dtErrorMessage As String

         'Clear error provider
         theForm.ErrorProvider2.SetError(theForm.cbDateOfInspection, "")
         ' Each ErrorProvider holds its own message per control, so a clear here removes only what
         ' was set through the same provider. The damage date is cleared only in a full pass, where
         ' its block sets its icon again.
         If ControlName = "" Then theForm.ErrorProvider2.SetError(theForm.cbDateOfDamage, "")
         theForm.ErrorProvider1.SetError(theForm.cbDateOfConstruction, "")

         'If the Community Name ID textbox is empty...
         If ControlName = "tbCommunityNameID" Or ControlName = "" Then

            tbValue = theForm.tbCommunityNameID.Text.Trim

            ' The ID must be exactly six characters after trimming, and IsNumeric must accept it.
            ' "Or" evaluates both sides. On failure the mirrored NFIP ID box is blanked and the
            ' stored ID keeps its earlier value.
            If tbValue.Trim.Length <> 6 Or Not IsNumeric(tbValue) Then

               'set the error provider to show input is bad
               theForm.ErrorProvider1.SetError(theForm.tbCommunityNameID, "Please enter a valid NFIP Community Name ID, this is a 6-digit number.")

               'set the text box to blank
               theForm.tbCommunityNFIPID.Text = ""

            Else

               theForm.ErrorProvider1.SetError(theForm.tbCommunityNameID, "")
               theForm.ErrorProvider1.SetError(theForm.tbCommunityNFIPID, "")
               ' The NFIP ID box mirrors the name ID as typed, while the stored ID is the trimmed
               ' text.
               theForm.tbCommunityNFIPID.Text = theForm.tbCommunityNameID.Text

               ' NFIP Community
               ThisProperty.NFIPInfo.CommunityNameID = theForm.tbCommunityNameID.Text.Trim

            End If

         End If

         'If the Residence Type is not selected....
         If ControlName = "cbResidenceType" Or ControlName = "" Then

            'Validation Rules
            If theForm.cbResidenceType.SelectedIndex <= 0 Then

               'set the error provider to show input is bad
               theForm.ErrorProvider1.SetError(theForm.cbResidenceType, "Please select a residence type.")

            Else

               ' SelectedIndex 0 is treated as the prompt item and -1 as no selection. Both count
               ' as no choice.
               theForm.ErrorProvider1.SetError(theForm.cbResidenceType, "")

               ' Property Residence Type
               ThisProperty.ResidenceTypeID = CInt(theForm.cbResidenceType.SelectedValue)

            End If

         End If


         If ControlName = "cbDateOfInspection" Or ControlName = "" Then

            'Initialize Variables
            dtErrorMessage = ""

            'set the error provider to show input is bad
            theForm.ErrorProvider1.SetError(theForm.cbDateOfInspection, "")

            'Get Inspection date selected
            dtValue = theForm.cbDateOfInspection.Value

            'Validation Rule
            'If no Date Inspected is selected
            If theForm.cbDateOfInspection.Value Is Nothing Then

               'Set Error Message
               dtErrorMessage = "Please enter the Date of Inspection"

               'Set Error Provider
               theForm.ErrorProvider1.SetError(theForm.cbDateOfInspection, "Please enter the Date of Inspection.")

            Else

               ' .Date drops the time part and Date.Today has none, so any time today or earlier
               ' compares at or below 0. Only tomorrow or later fails.
               Try
                  'If there is a date selected then check how it compares to today's date
                  Select Case dtValue.Date.CompareTo(Date.Today)

                     'Dated today or earlier
                     Case Is <= 0
                        'No Issue!!!


                     'if date is tomorrow or later display error message
                     Case Else

                        'Set Error Message
                        dtErrorMessage = "Inspection Date must be on or before today."

                        'Set Error Provider
                        theForm.ErrorProvider1.SetError(theForm.cbDateOfInspection, "Inspection Date must be on or before today.")

                  End Select

               Catch ex As Exception

                  'Set Error Message
                  dtErrorMessage = "Please enter a Date of Inspection."

                  'Set Error Provider
                  theForm.ErrorProvider1.SetError(theForm.cbDateOfInspection, "Please enter a Date of Inspection.")

               End Try

            End If

            'If there is not an error message and the residence date tests pass then set the value...
            If dtErrorMessage.Length < 1 AndAlso Not ResDateChecker(theForm) Then

               ' AndAlso means ResDateChecker is called only when the date has no error. The value
               ' is stored only when ResDateChecker returns False. The same call gates the
               ' construction year and the date of damage, so a change to it affects all three.
               ThisAssessment.DateOfAssessment = theForm.cbDateOfInspection.Value
               ThisAssessment.TheAssessmentPreview.InspectionDate = theForm.cbDateOfInspection.Value

            End If

         End If

         'If the Floor Elevation textbox is empty....
         If ControlName = "tbFloorElevation" Or ControlName = "" Then

            tbValue = theForm.tbFloorElevation.Text.Trim

            'Validation Rules
            If tbValue.Length = 0 Or Not IsNumeric(tbValue) Then

               'set the error provider to show input is bad
               theForm.ErrorProvider2.SetError(theForm.tbFloorElevation, "Please enter numeric values only.")

            Else

               theForm.ErrorProvider2.SetError(theForm.tbFloorElevation, "")

               'Set Floor Elevation Property
               ThisProperty.FloorElevation = tbValue

            End If

         End If

         'If the Longitude textbox is empty....
         If ControlName = "tbLongitude" Or ControlName = "" Then

            'Validation Rules
            Dim errorMessage As String = ""

            'Create pattern for Longitude

            If Len(Trim(theForm.tbLongitude.Text)) > 0 Then
               If Not IsNumeric(theForm.tbLongitude.Text) Then
                  errorMessage = "Please enter numeric values in decimal format with at least 5 decimal places."
               Else
                  ' The pattern is not anchored. It passes if some part of the text has a whole
                  ' part of 1 to 180 followed by a point and five digits. So "-97.12345" passes on
                  ' "97.12345", and a sixth decimal is allowed, while "-97.1234" fails.
                  Dim sPattern As String = "(1[0-7][0-9]|180|[1-8]?[1-9]|[1-9]0)\.{1}\d{5}"

                  'Create regular expression object for long
                  Dim regLong As Regex = New Regex(sPattern)
                  If Not regLong.IsMatch(theForm.tbLongitude.Text) Then
                     errorMessage = "Please enter numeric values in decimal format with at least 5 decimal places."
                  End If

                  If errorMessage = "" Then
                     ' The text is compared to numbers, so it is converted to a number here. The
                     ' range is -180 to 180 inclusive, and this runs only after the pattern has
                     ' passed.
                     If theForm.tbLongitude.Text < -180 Or _
                           theForm.tbLongitude.Text > 180 Then
                        errorMessage = "The Longitude you have entered is out of range."
                     End If
                  End If

               End If

            Else
               ' Empty text gets its own message. The stored Longitude keeps its earlier value,
               ' since it is written only when there is no error.
               errorMessage = "Please provide a longitude in decimal format."
            End If

            If errorMessage.Length = 0 Then
               ThisProperty.Longitude = theForm.tbLongitude.Text.Trim
            End If
            theForm.ErrorProvider2.SetError(theForm.tbLongitude, errorMessage)

         End If


         'if in the Longitude textbox AND there is a state selected in the drop down
         ' then check that the Longitude is within the state selected
         If ControlName = "tbLongitudeVState" Or (ControlName = "" And _
                                    theForm.tbLongitude.Text <> "" _
                                    And theForm.CheckLatLong And IsNumeric(theForm.tbLongitude.Text)) Then

            'Validation Rules
            Dim errorMessage As String = ""
            ' Runs when named as "tbLongitudeVState", or in a full pass when the longitude box has
            ' numeric text and CheckLatLong is set.
            Dim bCorrectLong As Boolean = False

            ' The position of the selected state in cbState is passed, not SelectedValue, so
            ' checkLongitude depends on the list order. Text that CDbl cannot read throws here,
            ' and the outer Catch then ends the call.
            bCorrectLong = Utilities.checkLongitude(CDbl(theForm.tbLongitude.Text), _
               theForm.cbState.SelectedIndex)

            If Not bCorrectLong Then
               errorMessage = "The Longitude you entered is not within the state you selected."
            End If

            If errorMessage.Length = 0 Then
               ThisProperty.Longitude = theForm.tbLongitude.Text.Trim
            End If
            ' In a full pass this runs after the format check above and writes to the same
            ' tbLongitude slot on ErrorProvider2, so there only an out-of-state message is
            ' written, leaving the format check's result in place otherwise.
            If errorMessage.Length > 0 Or ControlName = "tbLongitudeVState" Then
               theForm.ErrorProvider2.SetError(theForm.tbLongitude, errorMessage)
            End If

            'set state error provider if there is an error with the latitude
            If errorMessage.Length > 0 Then
               ' This message goes on cbState through ErrorProvider2, while the state's own check
               ' uses ErrorProvider3. Each provider keeps its own message per control, so clearing
               ' one leaves the other in place.
               theForm.ErrorProvider2.SetError(theForm.cbState, "The Latitude / Longitude you entered is not within the state you selected.")
            ElseIf theForm.ErrorProvider2.GetError(theForm.tbLatitude) <> "The Latitude you entered is not within the state you selected." Then
               theForm.ErrorProvider2.SetError(theForm.cbState, "")
            End If

         End If

         'If the Latitude textbox is empty....
         If ControlName = "tbLatitude" Or ControlName = "" Then

            'Validation Rules
            Dim errorMessage As String = ""

            'Create pattern for Latitude
            If Len(Trim(theForm.tbLatitude.Text)) > 0 Then

               If Not IsNumeric(theForm.tbLatitude.Text) Then
                  errorMessage = "Please enter numeric values in decimal format with at least 5 decimal places."
               Else
                  ' Same unanchored pattern as longitude, so a sign or extra decimals around the
                  ' match do not fail it.
                  Dim sPattern As String = "([1-8]?[1-9]|[1-9]0)\.{1}\d{5}"

                  Dim regLat As Regex = New Regex(sPattern)
                  If Not regLat.IsMatch(theForm.tbLatitude.Text) Then
                     errorMessage = "Please enter numeric values in decimal format with at least 5 decimal places."
                  End If

                  If errorMessage = "" Then
                     ' Range is -90 to 90 inclusive, tested only after the pattern has passed.
                     If theForm.tbLatitude.Text < -90 Or _
                           theForm.tbLatitude.Text > 90 Then
                        errorMessage = "The Latitude you have entered is out of range."
                     End If
                  End If
               End If

            Else
               errorMessage = "Please provide a latitude in decimal format."
            End If

            'Validation Rules
            If errorMessage.Length = 0 Then
               ThisProperty.Latitude = theForm.tbLatitude.Text.Trim
            End If
            theForm.ErrorProvider2.SetError(theForm.tbLatitude, errorMessage)

         End If

         'if in the Latitude textbox AND there is a state selected in the drop down
         ' then check that the Latitude is within the state selected
         If ControlName = "tbLatitudeVState" Or (ControlName = "" And _
                        theForm.tbLatitude.Text <> "" _
                        And theForm.CheckLatLong And IsNumeric(theForm.tbLatitude.Text)) Then

            'Validation Rules
            Dim errorMessage As String = ""
            Dim bCorrectLat As Boolean = False

            ' The list position of the selected state is passed, as for longitude. Text that CDbl
            ' cannot read throws into the outer Catch.
            bCorrectLat = Utilities.checkLatitude(CDbl(theForm.tbLatitude.Text), _
               theForm.cbState.SelectedIndex)

            If Not bCorrectLat Then
               errorMessage = "The Latitude you entered is not within the state you selected."
            End If

            If errorMessage.Length = 0 Then
               ThisProperty.Latitude = theForm.tbLatitude.Text.Trim
            End If
            ' As with longitude, in a full pass only an out-of-state message replaces the result
            ' the format check put on tbLatitude.
            If errorMessage.Length > 0 Or ControlName = "tbLatitudeVState" Then
               theForm.ErrorProvider2.SetError(theForm.tbLatitude, errorMessage)
            End If

            'set state error provider if there is an error with the latitude
            If errorMessage.Length > 0 Then
               theForm.ErrorProvider2.SetError(theForm.cbState, "The Latitude / Longitude you entered is not within the state you selected.")
            ElseIf theForm.ErrorProvider2.GetError(theForm.tbLongitude) <> "The Longitude you entered is not within the state you selected." Then
               theForm.ErrorProvider2.SetError(theForm.cbState, "")
            End If

         End If


         'If the Date of Construction textbox is empty....
         If ControlName = "cbDateOfConstruction" Or ControlName = "" Then

            'Local Variables
            Dim errorMessage As String = ""

            tbValue = theForm.cbDateOfConstruction.Text.Trim

            Dim numeric As Boolean = True
            Dim number As Integer
            Dim thisYear As Integer = System.DateTime.Today.Year

            Try
               number = CInt(theForm.cbDateOfConstruction.Text)
               ' Accepts years 1609 through the current year inclusive, with thisYear read from
               ' the clock on each call. CInt rounds a fraction, so "1999.6" is checked as 2000.
               ' Text CInt cannot read throws, and the Catch blanks the box as well as flagging
               ' it.
               If Not (number > 1608 And number <= thisYear) Then
                  numeric = False
                  errorMessage = "Please enter a valid Year"
               End If
            Catch ex As Exception
               numeric = False
               theForm.cbDateOfConstruction.Text = ""
               errorMessage = "Please enter a valid Year"
            End Try

            'Validation Rules
            If numeric Then
               ' Any message set above is longer than one character, so a range error always turns
               ' numeric off here.
               If errorMessage.Length > 1 Then numeric = False
               If numeric = False Then
                  'set the error provider to show input is bad
                  theForm.ErrorProvider2.SetError(theForm.cbDateOfConstruction, errorMessage)
               Else
                  theForm.ErrorProvider2.SetError(theForm.cbDateOfConstruction, "")
               End If
            Else
               theForm.ErrorProvider2.SetError(theForm.cbDateOfConstruction, errorMessage)
            End If

            'Only store the year when there is no error and the residence date tests pass
            If errorMessage.Length < 1 AndAlso Not ResDateChecker(theForm) Then
               ' Stored as the box text, and only when there is no message and ResDateChecker
               ' returns False.
               ThisProperty.YearOfConstruction = theForm.cbDateOfConstruction.Text
            End If

         End If

         ' If the quality of structure is not selected

         If ControlName = "cbQuality" Or ControlName = "" Then

            'Validation Rules
            tbValue = CStr(theForm.cbQuality.SelectedIndex)

            ' The index is turned to text and back to a number. Below 1 covers no selection (-1)
            ' and the first item (0). The other dropdown checks below follow the same rule.
            If CDbl(tbValue) < 1 Then

               'set the error provider to show input is bad
               theForm.ErrorProvider2.SetError(theForm.cbQuality, "Please enter the quality of structure.")

            Else

               theForm.ErrorProvider2.SetError(theForm.cbQuality, "")

               ' ThisProperty
               ThisProperty.QualityID = CInt(theForm.cbQuality.SelectedValue)

            End If

         End If

         'If the Date of Damage textbox is empty or in the future....
         If ControlName = "cbDateOfDamage" Or ControlName = "" Then

            'Initialize Variables
            dtErrorMessage = ""

            'Get Damage date selected
            dtValue = theForm.cbDateOfDamage.Value


            'Validation Rule
            'If no Date of Damage is selected
            If theForm.cbDateOfDamage.Value Is Nothing Then

               'Set Error Message
               dtErrorMessage = "Please enter the Date of Damage"

            Else

               ' Today or earlier passes. The message, empty on success, is applied once after
               ' these checks, so that single call both sets and clears the error.
               Try
                  'If there is a date selected then check how it compares to today's date
                  Select Case dtValue.Date.CompareTo(Date.Today)

                     'Dated today or earlier
                     Case Is <= 0
                        'No Issue!!!


                        'if date is tomorrow or later display error message
                     Case Else

                        'Set Error Message
                        dtErrorMessage = "Date of Damage must be on or before today."

                  End Select

               Catch ex As Exception

                  'Set Error Message
                  dtErrorMessage = "Please enter a Date of Damage."

               End Try

            End If

            'Set Error Provider
            theForm.ErrorProvider2.SetError(theForm.cbDateOfDamage, dtErrorMessage)

            'If there is not an error message and the residence date tests pass then set the value...
            If dtErrorMessage.Length < 1 AndAlso Not ResDateChecker(theForm) Then

               ' Stored only under the same gate as the inspection date: no message, and
               ' ResDateChecker returns False.
               ThisAssessment.DateOfDamage = theForm.cbDateOfDamage.Value
               ThisAssessment.TheAssessmentPreview.DateOfDamage = theForm.cbDateOfDamage.Value

            End If

         End If

         'If the Cause of Damage is not selected....
         If ControlName = "cbDamage" Or ControlName = "" Then

            'Validation Rules
            tbValue = CStr(theForm.cbDamage.SelectedIndex)

            ' The "Other" branch compares display text, so renaming that item changes which branch
            ' runs. In that branch DamageTypeID and the preview cause are stored only when the
            ' other-cause text is filled in.
            If CDbl(tbValue) < 1 Then

               'set the error provider to show input is bad
               theForm.ErrorProvider2.SetError(theForm.cbDamage, "Please enter the cause of damage for the structure.")

            ElseIf theForm.cbDamage.Text = "Other" Then

               ' When the text is missing, the error goes on tbOtherCauseOfDamage and cbDamage
               ' keeps whatever message it had. Whether or not the text is given, this branch then
               ' clears the errors on flood depth, depth above floor, time unit and duration.
               If theForm.tbOtherCauseOfDamage.Text.Trim.Length < 1 Then

                  'set the error provider to show input is bad
                  theForm.ErrorProvider2.SetError(theForm.tbOtherCauseOfDamage, "Please enter the cause of damage for the structure.")

               Else

                  'clear error providers
                  theForm.ErrorProvider2.SetError(theForm.cbDamage, "")
                  theForm.ErrorProvider2.SetError(theForm.tbOtherCauseOfDamage, "")

                  'Set the property
                  ThisAssessment.DamageTypeID = CInt(theForm.cbDamage.SelectedValue)

                  ' The Assessment Preview
                  ThisAssessment.TheAssessmentPreview.CauseOfDamage = theForm.cbDamage.Text

               End If

               'clear error providers
               theForm.ErrorProvider2.SetError(theForm.tbDepthOfFlood, "")
               theForm.ErrorProvider2.SetError(theForm.tbDepthOfFloodAboveFloor, "")
               theForm.ErrorProvider2.SetError(theForm.cbUnitOfMeasureTime, "")
               theForm.ErrorProvider2.SetError(theForm.tbDurationOfFlood, "")

            Else

               'clear error providers
               theForm.ErrorProvider2.SetError(theForm.cbDamage, "")
               theForm.ErrorProvider2.SetError(theForm.tbOtherCauseOfDamage, "")

               ThisAssessment.DamageTypeID = CInt(theForm.cbDamage.SelectedValue)

               ' The Assessment Preview
               ThisAssessment.TheAssessmentPreview.CauseOfDamage = theForm.cbDamage.Text

            End If

         End If

         'If the Duration of Flood textbox is empty....
         If ControlName = "tbDurationOfFlood" Or ControlName = "" Then

            'Validation Rules
            If Not theForm.tbDurationOfFlood.ReadOnly Then

               tbValue = theForm.tbDurationOfFlood.Text.Trim

               If IsNumeric(tbValue) Then

                  'Set the error provider so no error is shown
                  theForm.ErrorProvider2.SetError(theForm.tbDurationOfFlood, "")

                  'set user inputed value - duration of flood
                  ThisAssessment.DurationOfFlood = theForm.tbDurationOfFlood.Text.Trim

                  'Set Duration of Flood to object
                  ThisAssessment.TheAssessmentPreview.Duration = theForm.tbDurationOfFlood.Text.Trim

               Else

                  'set the error provider to show input is bad
                  theForm.ErrorProvider2.SetError(theForm.tbDurationOfFlood, "Please enter a numeric value.")

                  ' A non-numeric duration also empties both stored durations rather than keeping
                  ' the last good value.
                  ThisAssessment.DurationOfFlood = ""

                  'Set Duration of Flood to object
                  ThisAssessment.TheAssessmentPreview.Duration = ""

               End If

            Else

               'Set the error provider so no error is shown
               theForm.ErrorProvider2.SetError(theForm.tbDurationOfFlood, "")

               ' A read-only duration box is never checked. Its error is cleared and both stored
               ' durations are emptied.
               ThisAssessment.DurationOfFlood = ""

               'Set Duration of Flood to object
               ThisAssessment.TheAssessmentPreview.Duration = ""

            End If

         End If

         'If the Cause is not selected....
         If ControlName = "cbUnitMeasureOfTime" Or ControlName = "" Then

            'Validation Rules
            If theForm.cbUnitOfMeasureTime.Enabled = True Then

               ' The unit text is stored even when nothing is chosen. Only the preview Duration
               ' depends on a valid choice.
               tbValue = CStr(theForm.cbUnitOfMeasureTime.SelectedIndex)

               ' Callers select this block by the name "cbUnitMeasureOfTime". In a full pass it
               ' runs after the duration block and overwrites the preview Duration set there. A
               ' duration of 3 with a unit shown as Days becomes "3 Days". No choice, or a
               ' disabled box, leaves it empty.
               If CDbl(tbValue) < 1 Then

                  'set the error provider to show input is bad
                  theForm.ErrorProvider2.SetError(theForm.cbUnitOfMeasureTime, "Please enter the measure of time.")

                  'Set Object
                  ThisAssessment.UnitMeasureOfTime = theForm.cbUnitOfMeasureTime.Text

                  ' The Assessment Preview
                  ThisAssessment.TheAssessmentPreview.Duration = ""

               Else

                  'Set the error provider so no error is shown
                  theForm.ErrorProvider2.SetError(theForm.cbUnitOfMeasureTime, "")

                  'Set Object
                  ThisAssessment.UnitMeasureOfTime = theForm.cbUnitOfMeasureTime.Text

                  ' The Assessment Preview
                  ThisAssessment.TheAssessmentPreview.Duration = theForm.tbDurationOfFlood.Text + " " + theForm.cbUnitOfMeasureTime.Text

               End If

            Else

               'Set the error provider so no error is shown
               theForm.ErrorProvider2.SetError(theForm.cbUnitOfMeasureTime, "")

               'Set Object
               ThisAssessment.UnitMeasureOfTime = theForm.cbUnitOfMeasureTime.Text

               ' The Assessment Preview
               ThisAssessment.TheAssessmentPreview.Duration = ""

            End If

         End If

         'If the Depth of Flood textbox is empty....
         If (ControlName = "tbDepthOfFlood" Or ControlName = "") _
             AndAlso (Not theForm.tbDepthOfFlood.ReadOnly) Then

            ' Skipped while the box is read-only, leaving its error and stored value as they were.
            tbValue = theForm.tbDepthOfFlood.Text.Trim

            'Validation Rule
            'If the Depth of Flood text box is enterred with a valid data type
            If IsNumeric(tbValue) Then

               'If the user input data passes the business rules
               'then store the entry and clear the error on the form
               If theForm.CheckDepthOfFloodFloor(tbValue) Then

                  'Set the error provider so no error is shown
                  theForm.ErrorProvider2.SetError(theForm.tbDepthOfFlood, "")

                  'save in object
                  ThisAssessment.DepthOfFlood = tbValue

               Else

                  ' When CheckDepthOfFloodFloor fails, the message is placed on
                  ' tbDepthOfFloodAboveFloor, not on the flood depth box. The flood depth box's
                  ' own error is left unchanged.
                  theForm.ErrorProvider2.SetError(theForm.tbDepthOfFloodAboveFloor, "Please enter the depth of the flood above floor level - numeric values only." & vbCrLf & _
                     "This number must be less than the flood elevation.")

               End If

            Else

               theForm.ErrorProvider2.SetError(theForm.tbDepthOfFlood, "Please enter the elevation of the flood - numeric values only." & vbCrLf & _
                     "This number must be greater than the depth of flood above the floor.")

            End If

         End If

         'If the Depth of Flood Above Floor textbox is empty....
         If (ControlName = "tbDepthOfFloodAboveFloor" Or ControlName = "") _
            AndAlso (Not theForm.tbDepthOfFloodAboveFloor.ReadOnly) Then

            tbValue = theForm.tbDepthOfFloodAboveFloor.Text.Trim

            'Validation Rule
            'If the DepthOfFlood text box is enterred with a valid data type
            If IsNumeric(tbValue) Then

               ' The same form method checks both depth boxes, each call passing only its own
               ' box's text. This block is skipped while the box is read-only.
               If theForm.CheckDepthOfFloodFloor(tbValue) Then

                  'Set the error provider so no error is shown
                  theForm.ErrorProvider2.SetError(theForm.tbDepthOfFloodAboveFloor, "")

                  'Set the public variable to the Depth of Flood entry
                  ThisAssessment.DepthOfFloodAboveFloor = tbValue

               Else

                  theForm.ErrorProvider2.SetError(theForm.tbDepthOfFloodAboveFloor, "Please enter the elevation of the flood above floor - numeric values only." & vbCrLf & _
                     "This number must be greater than the depth of flood above the floor.")

               End If

            Else

               theForm.ErrorProvider2.SetError(theForm.tbDepthOfFloodAboveFloor, "Please enter the elevation of the flood above floor - numeric values only." & vbCrLf & _
                  "This number must be greater than the depth of flood above the floor.")

            End If

         End If

         'if the Other Cause Of Damage textbox is empty....
         If (ControlName = "tbOtherCauseOfDamage" Or ControlName = "") _
            AndAlso theForm.tbOtherCauseOfDamage.Visible Then

            'Validation Rules
            tbValue = theForm.tbOtherCauseOfDamage.Text.Trim

            ' Runs only while the other-cause box is visible. A filled-in value also clears any
            ' error left on cbDamage.
            If tbValue.Length = 0 Then

               'set the error provider to show input is bad
               theForm.ErrorProvider2.SetError(theForm.tbOtherCauseOfDamage, "Please enter the other cause of damage.")

            Else

               theForm.ErrorProvider2.SetError(theForm.tbOtherCauseOfDamage, "")
               theForm.ErrorProvider2.SetError(theForm.cbDamage, "")

               ' Store the OtherDamage
               ThisAssessment.OtherDamage = tbValue

            End If

         End If

         'If the FIRM Panel Number is blank....
         If ControlName = "tbFirmPanelNumber" Or ControlName = "" Then

            ' No format rule applies: any text, even empty, is stored as typed and the error is
            ' always cleared.
            tbValue = theForm.tbFirmPanelNumber.Text.Trim

            'No validation yet
            theForm.ErrorProvider2.SetError(theForm.tbFirmPanelNumber, "")

            'Set Value
            ThisProperty.NFIPInfo.FirmPanelNumber = theForm.tbFirmPanelNumber.Text

         End If

         'If the Suffix is not selected....
         If ControlName = "cbSuffix" Or ControlName = "" Then

            tbValue = theForm.cbSuffix.Text

            If tbValue.Length < 1 Then

               'set the error provider to show input is bad
               theForm.ErrorProvider2.SetError(theForm.cbSuffix, "Please choose a suffix.")

            Else
               theForm.ErrorProvider2.SetError(theForm.cbSuffix, "")

               'Set Value
               ThisProperty.NFIPInfo.Suffix = theForm.cbSuffix.Text

            End If

         End If

         'if the Date of Firm Panel textbox is invalid....
         If ControlName = "cbDateOfFirmPanel" Or ControlName = "" Then

            'Initialize Variables
            dtErrorMessage = ""

            'Clear the error provider
            theForm.ErrorProvider2.SetError(theForm.cbDateOfFirmPanel, "")

            'Get FIRM Panel date selected
            dtValue = theForm.cbDateOfFirmPanel.Value

            'Validation Rule
            'If no Date of FIRM Panel is selected
            If theForm.cbDateOfFirmPanel.Value Is Nothing Then

               'Set Error Provider
               theForm.ErrorProvider2.SetError(theForm.cbDateOfFirmPanel, "Please enter a Date of FIRM Panel.")

            Else

               Try
                  'If there is a date selected then check how it compares to today's date
                  Select Case dtValue.Date.CompareTo(Date.Today)

                     'Dated before today
                     Case Is < 0
                        ' The FIRM panel date must be strictly before today, unlike the inspection
                        ' and damage dates, which allow today. The stored value is the box text,
                        ' not Value.
                        ThisProperty.NFIPInfo.FirmPanelDate = theForm.cbDateOfFirmPanel.Text


                     'if date is today or later display error message
                     Case Else

                        'Set Error Provider
                        theForm.ErrorProvider2.SetError(theForm.cbDateOfFirmPanel, "Date of FIRM Panel must be before today.")

                  End Select

               Catch ex As Exception

                  'Set Error Provider
                  theForm.ErrorProvider2.SetError(theForm.cbDateOfFirmPanel, "Please enter a Date of FIRM Panel.")

               End Try

            End If

         End If

         'If the FIRM Zone is not selected....
         If ControlName = "cbFirmZone" Or ControlName = "" Then

            tbValue = CStr(theForm.cbFirmZone.SelectedIndex)

            If CDbl(tbValue) < 1 Then

               'set the error provider to show input is bad
               theForm.ErrorProvider2.SetError(theForm.cbFirmZone, "Please choose a FIRM Zone.")

            Else

               theForm.ErrorProvider2.SetError(theForm.cbFirmZone, "")

               ' set value
               ThisProperty.NFIPInfo.FirmZoneID = CInt(theForm.cbFirmZone.SelectedValue)

            End If

         End If

         'If the Base Flood Elevation is empty....
         If ControlName = "tbBFE" Or ControlName = "" Then

            Dim validBFE As Boolean = True

            tbValue = theForm.tbBFE.Text.Trim

            ' This matches patterns like 9.3, 0.3 or 1.0, meaning numbers with 1 place holder after the decimal
            Dim r As Regex = New Regex("[0-9]\.\d{1}")

            ' The pattern is not anchored: the text needs a digit, a point and another digit
            ' somewhere. So "12.5" and "-3.0" pass, while "12" and ".5" fail. "Or" evaluates every
            ' test.
            If tbValue.Length = 0 Or Not IsNumeric(tbValue) Or Not r.IsMatch(tbValue) Then
               validBFE = False
            Else
               ' -10 itself passes: "-10.0" is allowed, "-10.5" is not.
               If CDbl(tbValue) < -10 Then
                  validBFE = False
               End If
            End If

            If validBFE = False Then
               'set the error provider to show input is bad
               theForm.ErrorProvider2.SetError(theForm.tbBFE, "BFE must have at least one decimal place and/or have a place holder if entering a decimal, and be greater than -10.0.")
            Else
               theForm.ErrorProvider2.SetError(theForm.tbBFE, "")

               ' Set Value
               ThisProperty.NFIPInfo.BaseFloodElevation = theForm.tbBFE.Text

            End If

         End If

         'If the Floodway is not selected....
         If ControlName = "cbFloodWay" Or ControlName = "" Then

            tbValue = CStr(theForm.cbFloodWay.SelectedIndex)

            If CDbl(tbValue) < 1 Then

               'set the error provider to show input is bad
               theForm.ErrorProvider2.SetError(theForm.cbFloodWay, "Please choose a floodway type.")

            Else

               theForm.ErrorProvider2.SetError(theForm.cbFloodWay, "")

               'Set value
               ThisProperty.NFIPInfo.FloodWayID = CInt(theForm.cbFloodWay.SelectedValue)

            End If

         End If

         'if the base cost per SF textbox is empty....
         If ControlName = "tbBaseCostPerSF" Or ControlName = "" Then

            'Initialize Variables
            tbValue = theForm.tbBaseCostPerSF.Text.Trim

            Try
               ' CDbl throws on text that is not a number, including empty text. That lands in the
               ' Catch with the same message as a zero or negative cost.
               If CDbl(tbValue) <= 0 Then
                  theForm.ErrorProvider2.SetError(theForm.tbBaseCostPerSF, "Please enter in a dollar value - do not use '$', only numeric values.")
               Else

                  'set the error provider to no error
                  theForm.ErrorProvider2.SetError(theForm.tbBaseCostPerSF, "")

                  ' ThisAssessment
                  ThisAssessment.BaseCostPerSF = CDbl(theForm.tbBaseCostPerSF.Text)

               End If

            Catch ex As Exception

               'set the error provider to show input is bad
               theForm.ErrorProvider2.SetError(theForm.tbBaseCostPerSF, "Please enter in a dollar value - do not use '$', only numeric values.")

            End Try

         End If

         'if the local multiplier textbox is empty....
         If ControlName = "tbLocalMultiplier" Or ControlName = "" Then

            tbValue = theForm.tbLocalMultiplier.Text.Trim

            Try
               ' Zero and negatives fail, as does unreadable text through the Catch. A valid
               ' multiplier is stored as the box text.
               If CDbl(tbValue) <= 0 Then

                  'set the error provider to show input is bad
                  theForm.ErrorProvider2.SetError(theForm.tbLocalMultiplier, "Please enter the local multiplier.")

               Else

                  'set the error provider to no error
                  theForm.ErrorProvider2.SetError(theForm.tbLocalMultiplier, "")

                  'Set object
                  ThisAssessment.LocalMultiplier = theForm.tbLocalMultiplier.Text

               End If

            Catch ex As Exception

               'set the error provider to show input is bad
               theForm.ErrorProvider2.SetError(theForm.tbLocalMultiplier, "Please enter the local multiplier.")

            End Try

         End If

         'If the Depreciation Drop Down List is not selected....
         If ControlName = "cbDepreciation" Or ControlName = "" Then

            ' Is Physical Damage selected
            tbValue = theForm.cbDepreciation.Text

            ' Compares the display text "Select One...", so the prompt wording is part of the
            ' rule, and a hidden box never fails. When no-physical-damage is checked, the error is
            ' neither set nor cleared here.
            If tbValue = "Select One..." And theForm.cbDepreciation.Visible Then

               'set the error provider to show input is bad
               theForm.ErrorProvider2.SetError(theForm.cbDepreciation, "Please choose the depreciation.")

            Else

               If Not theForm.cbNoPyhsicalDamage.Checked Then
                  'set the error provider to show input is good
                  theForm.ErrorProvider2.SetError(theForm.cbDepreciation, "")
               End If

            End If

         End If

         'If the Depreciation rating is not selected....
         If ControlName = "cbDepreciationRating" Or ControlName = "" Then

            ' Is physical damage selected
            tbValue = theForm.cbDepreciationRating.Text

            ' The rating check writes to the cbDepreciation slot, the same one the depreciation
            ' check above uses. It clears that slot only when the depreciation itself is chosen
            ' or hidden.
            If tbValue = "Select One..." And theForm.cbDepreciationRating.Visible Then

               'set the error provider to show input is bad
               theForm.ErrorProvider2.SetError(theForm.cbDepreciation, "Please choose the depreciation rating.")

            Else

               If Not theForm.cbNoPyhsicalDamage.Checked And Not (theForm.cbDepreciation.Text = "Select One..." And theForm.cbDepreciation.Visible) Then
                  'set the error provider to show input is good
                  theForm.ErrorProvider2.SetError(theForm.cbDepreciation, "")
               End If

            End If

         End If

         'if the depreciation textbox is empty....
         If ControlName = "tbDepreciation" Or ControlName = "" Then

            'Initialize Variables
            tbValue = "0"

            Try

               'Get input string

               tbValue = CDbl((theForm.tbDepreciationPercent.Text.Trim.Replace("%", "")))

               ' Only a zero depreciation with no physical damage checked is stored, as a
               ' DepreciationValue of 1. Other values are not stored here.
               If CDbl(tbValue) = 0 And theForm.cbNoPyhsicalDamage.Checked Then
                  ThisAssessment.TheDepreciation.DepreciationValue = 1
               End If

            Catch ex As Exception

               'set the error provider to show input is bad
               theForm.ErrorProvider2.SetError(theForm.tbDepreciationPercent, "Please enter a Depreciation.")

               ' -1 marks a parse failure for the test below.
               tbValue = "-1"

            End Try

            ' Any value of -1 or less, typed or the marker, blanks the box. Only a parse failure
            ' sets the error message. A typed value at or below -1 is blanked without one.
            If CDbl(tbValue) > -1 Then

               'set the error provider to no error
               theForm.ErrorProvider2.SetError(theForm.tbDepreciationPercent, "")

            Else

               theForm.tbDepreciationPercent.Text = ""

            End If

         End If

         'if the explanation textbox is empty....
         If ControlName = "rtbExplanation" Or ControlName = "" Then

            'Validation Rules
            If theForm.rtbExplanation.Visible = True Then

               tbValue = theForm.rtbExplanation.Text.Trim

               If tbValue.Length = 0 Then

                  'set the error provider to show input is bad
                  theForm.ErrorProvider2.SetError(theForm.rtbExplanation, "Please enter an explanation for 'Other'.")

               Else

                  'set the error provider to show input is good
                  theForm.ErrorProvider2.SetError(theForm.rtbExplanation, "")

                  'Set object's explanation
                  ThisAssessment.TheDepreciation.Explanation = theForm.rtbExplanation.Text.Trim

               End If

            Else

               ' When the explanation box is hidden, index 2 of cbDepreciation keeps the hidden
               ' text as the explanation without checking it. Any other index empties it.
               If theForm.cbDepreciation.SelectedIndex = 2 Then
                  ThisAssessment.TheDepreciation.Explanation = theForm.rtbExplanation.Text.Trim
               Else
                  'set the error provider to show input is good
                  theForm.ErrorProvider2.SetError(theForm.rtbExplanation, "")

                  'Set object's explanation
                  ThisAssessment.TheDepreciation.Explanation = ""

               End If

            End If

         End If

         'If the First Name is empty....
         If ControlName = "tbFirstName" Or ControlName = "" Then

            tbValue = theForm.tbFirstName.Text.Trim

            If tbValue.Length = 0 Then

               'set the error provider to show input is bad
               theForm.ErrorProvider3.SetError(theForm.tbFirstName, "Please enter the first name for the building address.")

            Else

               ' The  Address - First Name
               theForm.ErrorProvider3.SetError(theForm.tbFirstName, "")
               ThisProperty.ThePropertyAddress.FirstName = theForm.tbFirstName.Text.Trim

            End If

         End If

         'If the Last Name is empty....
         If ControlName = "tbLastName" Or ControlName = "" Then

            tbValue = theForm.tbLastName.Text.Trim

            If tbValue.Length = 0 Then

               'set the error provider to show input is bad
               theForm.ErrorProvider3.SetError(theForm.tbLastName, "Please enter the last name for the building address.")

            Else

               ' The  Address - Last Name
               theForm.ErrorProvider3.SetError(theForm.tbLastName, "")
               ThisProperty.ThePropertyAddress.LastName = theForm.tbLastName.Text.Trim
            End If

         End If

         'If the Address Line 1 is empty....
         If ControlName = "tbAddressLine1" Or ControlName = "" Then

            tbValue = theForm.tbAddressLine1.Text.Trim

            If tbValue.Length = 0 Then

               'set the error provider to show input is bad
               theForm.ErrorProvider3.SetError(theForm.tbAddressLine1, "Please enter the address number for the building address.")

            Else

               ' The  Address - Line 1
               theForm.ErrorProvider3.SetError(theForm.tbAddressLine1, "")
               ThisProperty.ThePropertyAddress.AddressLine1 = theForm.tbAddressLine1.Text.Trim

            End If

         End If

         'If the Address Line 2 is empty....
         If ControlName = "tbAddressLine2" Or ControlName = "" Then

            tbValue = theForm.tbAddressLine2.Text.Trim

            If tbValue.Length = 0 Then

               'set the error provider to show input is bad
               theForm.ErrorProvider3.SetError(theForm.tbAddressLine2, "Please enter the street (without suffix) for the building address")

            Else

               ' The  Address - Line 2
               theForm.ErrorProvider3.SetError(theForm.tbAddressLine2, "")
               ThisProperty.ThePropertyAddress.AddressLine2 = theForm.tbAddressLine2.Text.Trim

            End If

         End If

         'If the Street Suffix not selected....
         If ControlName = "cbStreetSuffix" Or ControlName = "" Then

            tbValue = CStr(theForm.cbStreetSuffix.SelectedIndex)

            If CDbl(tbValue) < 1 Then

               'set the error provider to show input is bad
               theForm.ErrorProvider3.SetError(theForm.cbStreetSuffix, "Please enter the street suffix for the building address.")

            Else

               ' The  Address - Street Suffix
               theForm.ErrorProvider3.SetError(theForm.cbStreetSuffix, "")
               ' The stored suffix ID is the list position, not SelectedValue, so the item order
               ' in cbStreetSuffix must match the IDs.
               ThisProperty.ThePropertyAddress.StreetSuffixID = theForm.cbStreetSuffix.SelectedIndex

            End If

         End If

         'If the City is empty....
         If ControlName = "tbCity" Or ControlName = "" Then

            tbValue = theForm.tbCity.Text.Trim

            If tbValue.Length = 0 Then

               'set the error provider to show input is bad
               theForm.ErrorProvider3.SetError(theForm.tbCity, "Please enter the city for the building address.")

            Else

               ' The  Address - City
               theForm.ErrorProvider3.SetError(theForm.tbCity, "")
               ' Checked on the trimmed text but stored as typed. The same holds for the zips,
               ' phones and several owner fields below.
               ThisProperty.ThePropertyAddress.City = theForm.tbCity.Text

            End If

         End If

         'If the State is not selected....
         If ControlName = "cbState" Or ControlName = "" Then

            tbValue = CStr(theForm.cbState.SelectedIndex)

            If CDbl(tbValue) < 1 Then

               'set the error provider to show input is bad
               theForm.ErrorProvider3.SetError(theForm.cbState, "Please enter the state for the building address.")

            Else

               ' The  Address - State
               theForm.ErrorProvider3.SetError(theForm.cbState, "")
               ' The stored StateID is the list position, while the county uses SelectedValue. The
               ' order of cbState must match the state IDs, both for this value and for
               ' checkLongitude and checkLatitude.
               ThisProperty.ThePropertyAddress.StateID = theForm.cbState.SelectedIndex

            End If

         End If

         'If the County is not selected....
         If ControlName = "cbCounty" Or ControlName = "" Then

            tbValue = CStr(theForm.cbCounty.SelectedIndex)

            If CDbl(tbValue) < 1 Then

               'set the error provider to show input is bad
               theForm.ErrorProvider3.SetError(theForm.cbCounty, "Please enter the county for the building address.")

            Else

               ' The  Address - County
               theForm.ErrorProvider3.SetError(theForm.cbCounty, "")
               ThisProperty.ThePropertyAddress.CountyID = CInt(theForm.cbCounty.SelectedValue)

            End If

         End If

         'If the Zip is empty....
         If ControlName = "tbZip" Or ControlName = "" Then

            tbValue = theForm.tbZip.Text.Trim
            ' Anchored, so only whole values match: "12345", "12345-6789" or "123456789". A space
            ' or a four-digit first part fails. The value is tested trimmed and stored as typed.
            Dim r As Regex = New Regex("^(\d{5}-\d{4}|\d{5}|\d{9})$")

            If Not r.IsMatch(tbValue) Then

               'set the error provider to show input is bad
               theForm.ErrorProvider3.SetError(theForm.tbZip, "Please enter a valid zip code for the building address" & vbCrLf & "(Either 'XXXXX', 'XXXXX-XXXX' or 'XXXXXXXXX').")

            Else

               ' The  Address - Zip
               theForm.ErrorProvider3.SetError(theForm.tbZip, "")
               ThisProperty.ThePropertyAddress.Zip = theForm.tbZip.Text
            End If

         End If

         'If the Phone Number is empty....
         If ControlName = "tbPhoneNumber" Or ControlName = "" Then

            tbValue = theForm.tbPhoneNumber.Text.Trim

            'Create pattern
            Dim tbValue2 As String = theForm.tbPhoneNumber.Text.Replace("(", "")
            ' Each Replace starts again from the unchanged text, so tbValue2 ends up with only the
            ' spaces removed and the parentheses kept.
            tbValue2 = theForm.tbPhoneNumber.Text.Replace(")", "")
            tbValue2 = theForm.tbPhoneNumber.Text.Replace(" ", "")
            Dim r As Regex = New Regex("^[01]?[- .]?(\([2-9]\d{2}\)|[2-9]\d{2})[- .]?\d{3}[- .]?\d{4}$")


            ' The number is accepted when the trimmed text matches the pattern, or when the
            ' space-stripped text is exactly three characters long. Either way the text is stored
            ' as typed. "(234) 567-8901" and "234.567.8901" match. "123-456-7890" does not, since
            ' the area code must start with 2 to 9.
            If Not r.IsMatch(tbValue) And Not tbValue2.Length = 3 Then

               'set the error provider to show input is bad
               theForm.ErrorProvider3.SetError(theForm.tbPhoneNumber, "Please enter a valid phone number (with area code) for the building address.")

            Else

               ' The  Address - Phone Number
               theForm.ErrorProvider3.SetError(theForm.tbPhoneNumber, "")
               ThisProperty.ThePropertyAddress.AddressPhone = theForm.tbPhoneNumber.Text

            End If

         End If

         'If the Mailing Address - First Name is empty....
         If ControlName = "tbOwnerFirstName" Or ControlName = "" Then

            tbValue = theForm.tbOwnerFirstName.Text.Trim

            If tbValue.Length = 0 Then

               'set the error provider to show input is bad
               theForm.ErrorProvider3.SetError(theForm.tbOwnerFirstName, "Please enter the first name for the mailing address'.")

            Else

               ' The Address - First Name
               theForm.ErrorProvider3.SetError(theForm.tbOwnerFirstName, "")
               ThisProperty.OwnerAddress.FirstName = theForm.tbOwnerFirstName.Text

            End If

         End If

         'If the Mailing Address - Last Name is empty....
         If ControlName = "tbOwnerLastName" Or ControlName = "" Then

            tbValue = theForm.tbOwnerLastName.Text.Trim

            If tbValue.Length = 0 Then

               'set the error provider to show input is bad
               theForm.ErrorProvider3.SetError(theForm.tbOwnerLastName, "Please enter the last name for the mailing address.")

            Else

               ' The Address - Last Name
               theForm.ErrorProvider3.SetError(theForm.tbOwnerLastName, "")
               ThisProperty.OwnerAddress.LastName = theForm.tbOwnerLastName.Text.Trim

            End If

         End If

         'If the Mailing Address - Address Line 1 is empty....
         If ControlName = "tbOwnerAddressLine1" Or ControlName = "" Then

            tbValue = theForm.tbOwnerAddressLine1.Text.Trim

            If tbValue.Length = 0 Then

               'set the error provider to show input is bad
               theForm.ErrorProvider3.SetError(theForm.tbOwnerAddressLine1, "Please enter the address number for the mailing address.")

            Else

               ' The Address - Address Line 1
               theForm.ErrorProvider3.SetError(theForm.tbOwnerAddressLine1, "")
               ThisProperty.OwnerAddress.AddressLine1 = theForm.tbOwnerAddressLine1.Text.Trim

            End If

         End If

         'If the Mailing Address - Address Line 2 is empty....
         If ControlName = "tbOwnerAddressLine2" Or ControlName = "" Then

            tbValue = theForm.tbOwnerAddressLine2.Text.Trim

            If tbValue.Length = 0 Then

               'set the error provider to show input is bad
               theForm.ErrorProvider3.SetError(theForm.tbOwnerAddressLine2, "Please enter the street (without suffix) for the mailing address.")

            Else

               ' The Address - Address Line 2
               theForm.ErrorProvider3.SetError(theForm.tbOwnerAddressLine2, "")
               ThisProperty.OwnerAddress.AddressLine2 = theForm.tbOwnerAddressLine2.Text

            End If

         End If

         'If the Mailing Address - Street Suffix is not selected....
         If ControlName = "cbOwnerStreetSuffix" Or ControlName = "" Then

            tbValue = CStr(theForm.cbOwnerStreetSuffix.SelectedIndex)

            If CDbl(tbValue) < 1 Then

               'set the error provider to show input is bad
               theForm.ErrorProvider3.SetError(theForm.cbOwnerStreetSuffix, "Please enter the street suffix for the mailing address.")

            Else

               ' The Address - Street Suffix
               theForm.ErrorProvider3.SetError(theForm.cbOwnerStreetSuffix, "")
               ' As for the building address, the owner street suffix ID is the list position.
               ThisProperty.OwnerAddress.StreetSuffixID = theForm.cbOwnerStreetSuffix.SelectedIndex

            End If

         End If

         'If the Mailing Address - City is empty....
         If ControlName = "tbOwnerCity" Or ControlName = "" Then

            tbValue = theForm.tbOwnerCity.Text.Trim

            If tbValue.Length = 0 Then

               'set the error provider to show input is bad
               theForm.ErrorProvider3.SetError(theForm.tbOwnerCity, "Please enter the city for the mailing address.")

            Else

               ' The Address - City
               theForm.ErrorProvider3.SetError(theForm.tbOwnerCity, "")
               ThisProperty.OwnerAddress.City = theForm.tbOwnerCity.Text

            End If

         End If

         'If the Mailing Address - State is  not selected....
         If ControlName = "cbOwnerState" Or ControlName = "" Then

            tbValue = CStr(theForm.cbOwnerState.SelectedIndex)

            If CDbl(tbValue) < 1 Then

               'set the error provider to show input is bad
               theForm.ErrorProvider3.SetError(theForm.cbOwnerState, "Please enter the state for the mailing address.")

            Else

               ' The Address - State
               theForm.ErrorProvider3.SetError(theForm.cbOwnerState, "")
               ' The owner StateID is also the list position, so cbOwnerState's order must match
               ' the state IDs.
               ThisProperty.OwnerAddress.StateID = theForm.cbOwnerState.SelectedIndex

            End If

         End If

         'If the Mailing Address - County is  not selected....
         If ControlName = "cbOwnerCounty" Or ControlName = "" Then


            'this data element is a different type from what is below as this CAN be a null and not participate
            ' in the required validation

            If theForm.cbOwnerState.SelectedIndex > 0 _
               And theForm.cbOwnerState.SelectedIndex < 60 Then

               ' Owner county is required only for owner state positions 1 through 59. For any
               ' other position the check is skipped and the stored CountyID keeps its earlier
               ' value.
               tbValue = CStr(theForm.cbOwnerCounty.SelectedIndex)

               If CDbl(tbValue) < 1 Then

                  'set the error provider to show input is bad
                  theForm.ErrorProvider3.SetError(theForm.cbOwnerCounty, "Please enter the county for the mailing address.")

               Else

                  ' The Address - County
                  theForm.ErrorProvider3.SetError(theForm.cbOwnerCounty, "")
                  ThisProperty.OwnerAddress.CountyID = CInt(theForm.cbOwnerCounty.SelectedValue)

               End If

            End If

         End If

         'If the Mailing Address - Zip is empty....
         If ControlName = "tbOwnerZip" Or ControlName = "" Then

            tbValue = theForm.tbOwnerZip.Text.Trim
            ' Same anchored zip rule as the building address.
            Dim r As Regex = New Regex("^(\d{5}-\d{4}|\d{5}|\d{9})$")

            If Not r.IsMatch(tbValue) Then

               'set the error provider to show input is bad
               theForm.ErrorProvider3.SetError(theForm.tbOwnerZip, "Please enter a valid zip code for the mailing address (Either 'XXXXX', 'XXXXX-XXXX' or 'XXXXXXXXX').")

            Else

               ' The Address - Zip
               theForm.ErrorProvider3.SetError(theForm.tbOwnerZip, "")
               ThisProperty.OwnerAddress.Zip = theForm.tbOwnerZip.Text
            End If

         End If

         'If the Mailing Address - Phone is empty....
         If ControlName = "tbOwnerPhone" Or ControlName = "" Then

            tbValue = theForm.tbOwnerPhone.Text.Trim

            'Create Pattern
            Dim tbValue2 As String = theForm.tbOwnerPhone.Text.Replace("(", "")
            tbValue2 = theForm.tbOwnerPhone.Text.Replace(")", "")
            tbValue2 = theForm.tbOwnerPhone.Text.Replace(" ", "")
            Dim r As Regex = New Regex("^[01]?[- .]?(\([2-9]\d{2}\)|[2-9]\d{2})[- .]?\d{3}[- .]?\d{4}$")

            ' Same rule as the building phone: a pattern match, or a space-stripped text of
            ' exactly three characters, is accepted and stored as typed.
            If Not r.IsMatch(tbValue) And Not tbValue2.Length = 3 Then

               'set the error provider to show input is bad
               theForm.ErrorProvider3.SetError(theForm.tbOwnerPhone, "Please enter a valid phone number (with area code) for the mailing address.")

            Else

               ' The Address - Phone Number
               theForm.ErrorProvider3.SetError(theForm.tbOwnerPhone, "")
               ThisProperty.OwnerAddress.AddressPhone = theForm.tbOwnerPhone.Text

            End If

         End If

         'If the Inspector Name is empty....
         If ControlName = "tbInspectorName" Or ControlName = "" Then

            tbValue = theForm.tbInspectorName.Text.Trim

            If tbValue.Length = 0 Then

               'set the error provider to show input is bad
               theForm.ErrorProvider3.SetError(theForm.tbInspectorName, "Please enter the inspector's name.")

            Else

               'set the error provider to show input is good
               theForm.ErrorProvider3.SetError(theForm.tbInspectorName, "")

               ' The Inspector Name
               ThisAssessment.TheInspector.InspectorName = theForm.tbInspectorName.Text
               ThisAssessment.TheAssessmentPreview.InspectorName = theForm.tbInspectorName.Text

            End If

         End If

         'If the Inspector Phone Number is empty....
         If ControlName = "tbInspectorPhoneNumber" Or ControlName = "" Then

            tbValue = theForm.tbInspectorPhoneNumber.Text.Trim
            ' Same pattern as the address phones but without the three-character exception, so
            ' only a full match is accepted.
            Dim r As Regex = New Regex("^[01]?[- .]?(\([2-9]\d{2}\)|[2-9]\d{2})[- .]?\d{3}[- .]?\d{4}$")

            If Not r.IsMatch(tbValue) Then

               'set the error provider to show input is bad
               theForm.ErrorProvider3.SetError(theForm.tbInspectorPhoneNumber, "Please enter a valid phone number (with area code) for the inspector.")

            Else

               'set the error provider to show input is good
               theForm.ErrorProvider3.SetError(theForm.tbInspectorPhoneNumber, "")

               ' The Inspector Phone Number
               ThisAssessment.TheInspector.InspectorPhoneNumber = theForm.tbInspectorPhoneNumber.Text
               ThisAssessment.TheAssessmentPreview.InspectorPhone = theForm.tbInspectorPhoneNumber.Text

            End If

         End If

         'If the User Define Location Subdividison textbox is empty....
         If ControlName = "tbSubdivision" Or ControlName = "" Then

            ' The Subdivision
            ThisProperty.Subdivision = theForm.tbSubdivision.Text.Trim

         End If

         ' If the parcel number is blank....
         If ControlName = "tbParcelNumber" Or ControlName = "" Then

            ' The Parcel Number
            ThisProperty.ParcelNumber = theForm.tbParcelNumber.Text.Trim

         End If

         ' If the User Define Location Lot Number is empty....
         If ControlName = "tbLotNumber" Or ControlName = "" Then

            ' The Lot Number
            ThisProperty.LotNumber = theForm.tbLotNumber.Text.Trim

         End If

         ' If the User Define Location Lot Number is empty....
         If ControlName = "tbLotNumber" Or ControlName = "" Then

            ' The Lot Number
            ThisProperty.LotNumber = theForm.tbLotNumber.Text.Trim

         End If

         ' If the datum is blank....
         If ControlName = "tbDatum" Or ControlName = "" Then

            ' The Datum Number
            ThisProperty.Datum = theForm.tbDatum.Text.Trim

         End If

         'If the Name of Community is empty....
         If ControlName = "tbCommunityName" Or ControlName = "" Then

            ' NFIP Community Name
            ThisProperty.NFIPInfo.CommunityName = theForm.tbCommunityName.Text.Trim

         End If

         'If the cell phone is empty....
         If ControlName = "tbCellPhone" Or ControlName = "" Then

            ' The  Address - Cell Phone Number
            ThisProperty.ThePropertyAddress.CellPhone = theForm.tbCellPhone.Text.Trim
         End If

         'If the Mailing Address - In Care Of is empty....
         If ControlName = "tbCareOf" Or ControlName = "" Then

            ' The Address - In Care Of
            ThisProperty.OwnerAddress.CareOf = theForm.tbCareOf.Text.Trim

         End If

         'If the Mailing Address - Same Address is empty....
         If ControlName = "cbSameChecked" Or ControlName = "" Then

            ' SameChecked
            ThisProperty.OwnerAddress.SameChecked = theForm.cbSame.Checked

         End If

         'If the Residence Information is empty....
         If ControlName = "tbResidenceInformation" Or ControlName = "" Then

            'Set Comments on Property
            ThisProperty.ResidenceInformation = theForm.tbResidenceInformation.Text.Trim

         End If

         'If the Community Use is empty....
         If ControlName = "rtbCommunityUse" Or ControlName = "" Then

            ' The Community Use
            ThisAssessment.CommunityUse = theForm.rtbCommunityUse.Text

         End If

         'If the Additional Refinement tbAddRefine1Name1 textbox is empty....
         If ControlName = "tbAddRefine1Name" Or ControlName = "" Then

            ThisAssessment.TheAdditionalAdjustments.AddRefine1Name = theForm.tbAddRefine1Name.Text

         End If

         'If the Additional Refinement tbAddRefine2Name2 textbox is empty....
         If ControlName = "tbAddRefine2Name" Or ControlName = "" Then

            ThisAssessment.TheAdditionalAdjustments.AddRefine2Name = theForm.tbAddRefine2Name.Text

         End If

         'If the Additional Refinement tbAddRefine3Name3 textbox is empty....
         If ControlName = "tbAddRefine3Name" Or ControlName = "" Then

            ThisAssessment.TheAdditionalAdjustments.AddRefine3Name = theForm.tbAddRefine3Name.Text

         End If

         'If the Additional Refinement LumpSumRefine1Name1 textbox is empty....
         If ControlName = "rtbLumpSumRefine1Name" Or ControlName = "" Then

            ThisAssessment.TheAdditionalAdjustments.LumpSumRefine1Name = theForm.tbLumpSumRefine1Name.Text

         End If

         'If the Additional Refinement LumpSumRefine2Name2 textbox is empty....
         If ControlName = "rtbCommunityUse" Or ControlName = "" Then

            ThisAssessment.TheAdditionalAdjustments.LumpSumRefine2Name = theForm.tbLumpSumRefine2Name.Text

         End If

         'If the Residence Information is empty....
         If ControlName = "tbResidenceInformation" Or ControlName = "" Then

            'Set Comments on Property
            ThisProperty.ResidenceInformation = theForm.tbResidenceInformation.Text

         End If

         'If the Community Use is empty....
         If ControlName = "rtbCommunityUse" Or ControlName = "" Then

            ' The Community Use
            ThisAssessment.CommunityUse = theForm.rtbCommunityUse.Text

         End If

         'If the Additional Refinement tbAddRefine1Name1 textbox is empty....
         If ControlName = "tbAddRefine1Name" Or ControlName = "" Then

            ThisAssessment.TheAdditionalAdjustments.AddRefine1Name = theForm.tbAddRefine1Name.Text

         End If

         'If the Additional Refinement tbAddRefine2Name2 textbox is empty....
         If ControlName = "tbAddRefine2Name" Or ControlName = "" Then

            ThisAssessment.TheAdditionalAdjustments.AddRefine2Name = theForm.tbAddRefine2Name.Text

         End If

         'If the Additional Refinement tbAddRefine3Name3 textbox is empty....
         If ControlName = "tbAddRefine3Name" Or ControlName = "" Then

            ThisAssessment.TheAdditionalAdjustments.AddRefine3Name = theForm.tbAddRefine3Name.Text

         End If

         'If the Additional Refinement LumpSumRefine1Name1 textbox is empty....
         If ControlName = "rtbLumpSumRefine1Name" Or ControlName = "" Then

            ThisAssessment.TheAdditionalAdjustments.LumpSumRefine1Name = theForm.tbLumpSumRefine1Name.Text

         End If

         'If the Additional Refinement LumpSumRefine2Name2 textbox is empty....
         If ControlName = "rtbLumpSumRefine2Name" Or ControlName = "tbLumpSumRefine2Name" Or ControlName = "" Then

            ThisAssessment.TheAdditionalAdjustments.LumpSumRefine2Name = theForm.tbLumpSumRefine2Name.Text

         End If

         'If the Reference Document is empty....
         If ControlName = "tbReferenceDocument" Or ControlName = "tbReferemceDocument" Or ControlName = "" Then

            ' Reference Document
            ThisAssessment.TheDepreciation.ReferenceDocument = theForm.tbReferenceDocument.Text

         End If

         'if the publication date is empty....
         If ControlName = "cbPublicationDate" Or ControlName = "" Then

            ' Reference Manual Publication Date
            ThisAssessment.TheDepreciation.PublicationDate = theForm.cbPublicationDate.Value

         End If

         'If the Percent Damaged is empty....
         If ControlName = "lbPercentDamaged" Or ControlName = "" Then

            ' The labels' displayed text is copied to the preview in whatever format the form
            ' shows.
            ThisAssessment.TheAssessmentPreview.PercentDamaged = theForm.lbPercentDamaged.Text

         End If

         'If the Repair/Reconstruction is empty....
         If ControlName = "lbRepairReconstructionOST" Or ControlName = "" Then

            ThisAssessment.TheAssessmentPreview.RepairRecontstruction = theForm.lbRepairReconstructionOST.Text

         End If

         'If the Replacement is empty....
         If ControlName = "lbReplacementCostOST" Or ControlName = "" Then

            ThisAssessment.TheAssessmentPreview.ReplacementCost = theForm.lbReplacementCostOST.Text

         End If

         ' Professional Appraisal
         If ControlName = "tbProfessionalAppraisal" Then

            ' This block and the four after it run only when named. A full pass with an empty name
            ' skips them.
            tbValue = theForm.tbProfessionalAppraisal.Text

            If IsNumeric(tbValue) Then 'not empty
               If CDbl(tbValue) >= 0 Then
                  ' {0:C} uses the current culture, so under en-US 1234.5 becomes "$1,234.50".
                  theForm.tbProfessionalAppraisal.Text = String.Format("{0:C}", CDbl(tbValue))

                  theForm.rbProfessionalAppraisal.Enabled = True

                  'Set Values on New Assessment Tab
                  ThisAssessment.TheAssessmentPreview.AppraisalValue = theForm.tbProfessionalAppraisal.Text
                  ' The stored number is read back from the formatted text, so it relies on CDbl
                  ' accepting the currency format written above.
                  ThisAssessment.TheOutputSummary.ProfessionalAppraisal = CDbl(theForm.tbProfessionalAppraisal.Text)
               Else
                  ' A negative amount is treated like no amount. The box is emptied, its option
                  ' unchecked and disabled, and the computed actual cash value option selected
                  ' instead.
                  theForm.tbProfessionalAppraisal.Text = ""
                  theForm.rbProfessionalAppraisal.Checked = False
                  theForm.rbProfessionalAppraisal.Enabled = False
                  theForm.rbComputedActualCashValue.Checked = True

                  'Set Values on New Assessment Tab
                  ThisAssessment.TheAssessmentPreview.AppraisalValue = ""
                  ThisAssessment.TheOutputSummary.ProfessionalAppraisal = 0
               End If
            Else
               theForm.tbProfessionalAppraisal.Text = ""
               theForm.rbProfessionalAppraisal.Checked = False
               theForm.rbProfessionalAppraisal.Enabled = False
               theForm.rbComputedActualCashValue.Checked = True

               'Set Values on New Assessment Tab
               ThisAssessment.TheAssessmentPreview.AppraisalValue = ""
               ThisAssessment.TheOutputSummary.ProfessionalAppraisal = 0
            End If


            ' Update the percent damaged 
            theForm.GetPercentDamaged()

         End If

         ' Contractor's Estimate
         If ControlName = "tbContractorsEstimate" Then

            tbValue = theForm.tbContractorsEstimate.Text

            If IsNumeric(tbValue) Then 'not empty
               If CDbl(tbValue) >= 0 Then

                  theForm.tbContractorsEstimate.Text = String.Format("{0:C}", CDbl(tbValue))

                  theForm.rbContractorsEstimate.Enabled = True

                  'Set Values on New Assessment Tab
                  ThisAssessment.TheAssessmentPreview.ContractorValue = theForm.tbContractorsEstimate.Text
                  ThisAssessment.TheOutputSummary.ContractorEstimate = CDbl(theForm.tbContractorsEstimate.Text)
               Else

                  theForm.tbContractorsEstimate.Text = ""
                  theForm.rbContractorsEstimate.Checked = False
                  theForm.rbContractorsEstimate.Enabled = False
                  ' Clearing the contractor's estimate falls back to computed damages, not to
                  ' actual cash value.
                  theForm.rbComputedDamages.Checked = True

                  'Set Values on New Assessment Tab
                  ThisAssessment.TheAssessmentPreview.ContractorValue = ""
                  ThisAssessment.TheOutputSummary.ContractorEstimate = 0
               End If
            Else
               theForm.tbContractorsEstimate.Text = ""
               theForm.rbContractorsEstimate.Checked = False
               theForm.rbContractorsEstimate.Enabled = False
               theForm.rbComputedDamages.Checked = True

               'Set Values on New Assessment Tab
               ThisAssessment.TheAssessmentPreview.ContractorValue = ""
               ThisAssessment.TheOutputSummary.ContractorEstimate = 0
            End If


            ' Update the percent damaged 
            theForm.GetPercentDamaged()

         End If

         ' Community Estimate 
         If ControlName = "tbCommunityEstimate" Then

            tbValue = theForm.tbCommunityEstimate.Text

            If IsNumeric(tbValue) Then 'not empty
               If CDbl(tbValue) >= 0 Then
                  theForm.tbCommunityEstimate.Text = String.Format("{0:C}", CDbl(tbValue))

                  theForm.rbCommunitysEstimate.Enabled = True

                  'Set Values on New Assessment Tab
                  ThisAssessment.TheAssessmentPreview.CommunityValue = theForm.tbCommunityEstimate.Text
                  ThisAssessment.TheOutputSummary.CommunityEstimate = CDbl(theForm.tbCommunityEstimate.Text)

               Else
                  theForm.tbCommunityEstimate.Text = ""
                  theForm.rbCommunitysEstimate.Checked = False
                  theForm.rbCommunitysEstimate.Enabled = False
                  ' The community estimate falls back to computed damages in the same way.
                  theForm.rbComputedDamages.Checked = True

                  'Set Values on New Assessment Tab
                  ThisAssessment.TheAssessmentPreview.CommunityValue = ""
                  ThisAssessment.TheOutputSummary.CommunityEstimate = 0
               End If
            Else
               theForm.tbCommunityEstimate.Text = ""
               theForm.rbCommunitysEstimate.Checked = False
               theForm.rbCommunitysEstimate.Enabled = False
               theForm.rbComputedDamages.Checked = True

               'Set Values on New Assessment Tab
               ThisAssessment.TheAssessmentPreview.CommunityValue = ""
               ThisAssessment.TheOutputSummary.CommunityEstimate = 0
            End If


            ' Update the percent damaged 
            theForm.GetPercentDamaged()

         End If

         ' Tax Assessment
         If ControlName = "tbTaxAssessment" Then

            Dim tbvalue2 As String = ""
            Dim taxVal As Double
            Try
               tbvalue2 = theForm.tbTaxAssessment.Text
               taxVal = CDbl(theForm.tbTaxAssessment.Text)

               ' A zero or negative tax value changes nothing here: the text and stored value stay
               ' as they were. Text CDbl cannot read is replaced by a zero currency amount, and
               ' the actual cash value option is selected.
               If taxVal > 0 Then
                  theForm.tbTaxAssessment.Text = String.Format("{0:C}", taxVal)

                  'Set Values on New Assessment Tab
                  ThisAssessment.TheOutputSummary.TaxAssessment = CDbl(theForm.tbTaxAssessment.Text)
               End If

            Catch Ex As Exception
               theForm.tbTaxAssessment.Text = String.Format("{0:C}", 0)
               theForm.rbComputedActualCashValue.Checked = True

               'Set Values on New Assessment Tab
               ThisAssessment.TheOutputSummary.TaxAssessment = 0
               theForm.GetPercentDamaged()

            End Try

            ' On a failed read GetPercentDamaged runs twice, once in the Catch and once after
            ' HandleTaxValue here.
            theForm.HandleTaxValue()
            theForm.GetPercentDamaged()

         End If

         ' Factor Adjustment
         If ControlName = "tbFactorAdjustment" Then
            tbValue = theForm.tbFactorAdjustment.Text

            If IsNumeric(tbValue) Then 'not empty
               ' The range is 0 to 100 inclusive, and "7.5" is shown as "7.50". Out-of-range or
               ' non-numeric input disables the adjusted tax option and selects computed actual
               ' cash value. Nothing in this block enables that option again.
               If CDbl(tbValue) >= 0 And CDbl(tbValue) <= 100 Then

                  theForm.tbFactorAdjustment.Text = String.Format("{0:0.00}", CDbl(tbValue))

                  'Set Values on New Assessment Tab
                  ThisAssessment.TheOutputSummary.FactorAdjustment = CDbl(theForm.tbFactorAdjustment.Text)

               Else
                  theForm.tbFactorAdjustment.Text = ""
                  theForm.rbAdjTaxValue.Checked = False
                  theForm.rbAdjTaxValue.Enabled = False
                  theForm.rbComputedActualCashValue.Checked = True

                  'Set Values on New Assessment Tab
                  ThisAssessment.TheOutputSummary.FactorAdjustment = 0
               End If
            Else
               theForm.tbFactorAdjustment.Text = ""
               theForm.rbAdjTaxValue.Checked = False
               theForm.rbAdjTaxValue.Enabled = False
               theForm.rbComputedActualCashValue.Checked = True

               'Set Values on New Assessment Tab
               ThisAssessment.TheOutputSummary.FactorAdjustment = 0
            End If


            ' If the factor adjustment >0 then the tax assessment option is enabled
            ' in the Output Summary 
            theForm.HandleTaxValue()

         End If


      Catch ex As Exception

      End Try

   End Function

End Class
