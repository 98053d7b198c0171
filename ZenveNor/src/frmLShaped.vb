' Edits the dimensions of two rectangular wings, A and B, each with its own story count and
' description, and totals their floor area across stories. Load copies TheLShape's properties into
' the text boxes, and each TextChanged handler parses its box into a matching Double field. Each
' LostFocus handler on a length or width box reparses the box, runs checkLength or checkWidth so
' the two parts agree with the total and a missing third value is filled in, then recomputes.
' doCalculation multiplies out both wings and shows btSave only once both are positive. Saving
' copies the boxes back into TheLShape and hides the form; closing without saving hides it with
' TheLShape set to Nothing.
Imports BELMETEC.CALMEVIO.BELMETEC

Public Class frmLShaped
    ''' <summary>
    ''' Serves as both input and result: Load reads from it, getNewData writes into it, and both
    ''' unsaved exits set it to Nothing, so a Nothing value after the form hides marks a close
    ''' without a save.
    ''' </summary>
    Public TheLShape As New BELMETEC.CALMEVIO.BELMETEC.LShape
    ''' <summary>
    ''' Expected story count for the LostFocus story checks; this class never assigns it, and a
    ''' value the Select cases don't list (including 0) produces no warning.
    ''' </summary>
    Public Stories As Integer
    ''' <summary>
    ''' Picks which rule table the story checks use; only "Residential" and "NonResidential" are
    ''' handled, and any other value skips the checks.
    ''' </summary>
    Public StructureType As String
    ''' <summary>
    ''' Parsed values of the dimension and story boxes; 0 stands for not entered, which is why
    ''' checkLength, checkWidth and the story checks skip zero values.
    ''' </summary>
    Private WidthA As Double = 0
    Private TotalLength As Double = 0
    Private LengthA As Double = 0
    Private StoriesA As Double = 0
    Private StoriesB As Double = 0
    Private WidthB As Double = 0
    Private TotalWidth As Double = 0
    Private LengthB As Double = 0
    ''' <summary>
    ''' Set True by checkLength and checkWidth, and set False again only when a check fails; while
    ''' it is True the length and width TextChanged handlers skip parsing, so those fields are
    ''' updated only through LostFocus.
    ''' </summary>
    Private checking As Boolean = False
    ''' <summary>
    ''' False until getNewData completes; FormClosing uses it to turn an unsaved close into a hide.
    ''' </summary>
    Private didSave As Boolean
    Private theMessage As frmMessage
    ''' <summary>
    ''' Reset to True on Load and cleared by the first story mismatch warning, so across both story
    ''' boxes the warning appears at most once per load.
    ''' </summary>
    Private ShowWarning As Boolean

    Private Sub frmLShaped_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        didSave = False
        ShowWarning = True
        Try

            Me.Cursor = Cursors.Arrow
            ' The box-to-property mapping is shifted: tbTotalLength takes LengthA, tbLengthA takes
            ' LengthB, tbLengthB takes LengthC, and the widths likewise; getNewData writes back
            ' with the same mapping, so the two must change together.
            If TheLShape IsNot Nothing Then
                ' Each assignment raises that box's TextChanged, which parses it into its field;
                ' the story handlers also call doCalculation, and because tbStoriesB is set after
                ' all dimensions, its handler computes the total from the loaded values.
                Me.tbTotalLength.Text = TheLShape.LengthA
                Me.tbLengthA.Text = TheLShape.LengthB
                Me.tbLengthB.Text = TheLShape.LengthC
                Me.tbStoriesA.Text = TheLShape.StoriesA
                Me.tbTotalWidth.Text = TheLShape.WidthA
                Me.tbWidthA.Text = TheLShape.WidthB
                Me.tbWidthB.Text = TheLShape.WidthC
                Me.tbStoriesB.Text = TheLShape.StoriesB
                Me.tbDescriptionA.Text = TheLShape.DescriptionA
                Me.tbDescriptionB.Text = TheLShape.DescriptionB
            End If

        Catch ex As Exception
            ' Logs the exception with the form name, time and stack details through ErrorWriter,
            ' then shows a message box; Now() is stored in its string form.
            Dim info As New System.Collections.Specialized.NameValueCollection
            info.Add("Form Name", Me.Name)
            info.Add("Date / Time", Now())
            info.Add("Stack Trace", ex.StackTrace)
            info.Add("The Source", ex.Source)
            ErrorWriter.Publish(ex, info)
            theMessage = New frmMessage
            theMessage.BannerText = "L Shaped Calculator"
            theMessage.theMessage = "There was an error, please try again."
            ' Places the message's top-left corner 150 pixels up and to the left of this form's
            ' center, in screen coordinates; the Double arithmetic is converted to Integer for
            ' Point.
            Dim ltcorner As New Point(Me.PointToScreen(New Point(0, 0)).X + Me.Width / 2 - 150, Me.PointToScreen(New Point(0, 0)).Y + Me.Height / 2 - 150)
            theMessage.StartPosition = FormStartPosition.Manual
            theMessage.Location = ltcorner
            theMessage.ShowDialog()
            theMessage.Dispose()

        End Try

    End Sub

    ''' <summary>
    ''' Only an unsaved close is intercepted: the close is cancelled, TheLShape is cleared and the
    ''' form is hidden, so the instance survives as it does after btClose; once didSave is True the
    ''' close goes ahead.
    ''' </summary>
    Private Sub frmLShaped_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If didSave = False Then
            e.Cancel = True
            TheLShape = Nothing
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Selecting on click lets a typed value replace the whole entry.
    ''' </summary>
    Private Sub tbStoriesA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbStoriesA.Click
        tbStoriesA.SelectAll()

    End Sub

    ''' <summary>
    ''' Warns, without changing the value, when StoriesA does not fit Stories under StructureType's
    ''' rules; a StoriesA of 0 or a Stories of 0 skips the check.
    ''' </summary>
    Private Sub tbStoriesA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbStoriesA.LostFocus
        Try
            Select Case StructureType
                ' Residential: Stories 1 needs exactly 1, and Stories 2 needs at least 2; for
                ' example, Stories 2 with StoriesA 1 warns, while StoriesA 3 does not.
                Case "Residential"
                    If Stories > 0 And StoriesA <> 0 Then
                        If Stories = 1 And StoriesA <> 1 Then
                            If ShowWarning = True Then
                                ShowWarning = False
                                theMessage = New frmMessage
                                theMessage.BannerText = "L Shaped Calculator"
                                theMessage.theMessage = "The number of stories does not match your selection in the Main Form."
                                Dim ltcorner As New Point(Me.PointToScreen(New Point(0, 0)).X + Me.Width / 2 - 150, Me.PointToScreen(New Point(0, 0)).Y + Me.Height / 2 - 150)
                                theMessage.StartPosition = FormStartPosition.Manual
                                theMessage.Location = ltcorner
                                theMessage.ShowDialog()
                                theMessage.Dispose()
                            End If

                        ElseIf Stories = 2 And StoriesA < 2 Then
                            If ShowWarning = True Then
                                ShowWarning = False
                                theMessage = New frmMessage
                                theMessage.BannerText = "L Shaped Calculator"
                                theMessage.theMessage = "The number of stories does not match your selection in the Main Form."
                                Dim ltcorner As New Point(Me.PointToScreen(New Point(0, 0)).X + Me.Width / 2 - 150, Me.PointToScreen(New Point(0, 0)).Y + Me.Height / 2 - 150)
                                theMessage.StartPosition = FormStartPosition.Manual
                                theMessage.Location = ltcorner
                                theMessage.ShowDialog()
                                theMessage.Dispose()
                            End If

                        End If
                    End If

                ' NonResidential: Stories 1 needs exactly 1, Stories 2 needs 2, 3 or 4, and
                ' Stories 3 needs at least 5; for example, Stories 3 with StoriesA 4 warns.
                Case "NonResidential"
                    If Stories > 0 And StoriesA <> 0 Then
                        If Stories = 1 And StoriesA <> 1 Then
                            If ShowWarning = True Then
                                ShowWarning = False
                                theMessage = New frmMessage
                                theMessage.BannerText = "L Shaped Calculator"
                                theMessage.theMessage = "The number of stories does not match your selection in the Main Form."
                                Dim ltcorner As New Point(Me.PointToScreen(New Point(0, 0)).X + Me.Width / 2 - 150, Me.PointToScreen(New Point(0, 0)).Y + Me.Height / 2 - 150)
                                theMessage.StartPosition = FormStartPosition.Manual
                                theMessage.Location = ltcorner
                                theMessage.ShowDialog()
                                theMessage.Dispose()
                            End If

                        ElseIf Stories = 2 Then
                            If StoriesA <> 2 And StoriesA <> 3 And StoriesA <> 4 Then
                                If ShowWarning = True Then
                                    ShowWarning = False
                                    theMessage = New frmMessage
                                    theMessage.BannerText = "L Shaped Calculator"
                                    theMessage.theMessage = "The number of stories does not match your selection in the Main Form."
                                    Dim ltcorner As New Point(Me.PointToScreen(New Point(0, 0)).X + Me.Width / 2 - 150, Me.PointToScreen(New Point(0, 0)).Y + Me.Height / 2 - 150)
                                    theMessage.StartPosition = FormStartPosition.Manual
                                    theMessage.Location = ltcorner
                                    theMessage.ShowDialog()
                                    theMessage.Dispose()

                                End If
                            End If

                        ElseIf Stories = 3 And StoriesA < 5 Then
                            If ShowWarning = True Then
                                ShowWarning = False
                                theMessage = New frmMessage
                                theMessage.BannerText = "L Shaped Calculator"
                                theMessage.theMessage = "The number of stories does not match your selection in the Main Form."
                                Dim ltcorner As New Point(Me.PointToScreen(New Point(0, 0)).X + Me.Width / 2 - 150, Me.PointToScreen(New Point(0, 0)).Y + Me.Height / 2 - 150)
                                theMessage.StartPosition = FormStartPosition.Manual
                                theMessage.Location = ltcorner
                                theMessage.ShowDialog()
                                theMessage.Dispose()

                            End If
                        End If
                    End If

            End Select

        Catch ex As Exception
            ' Failures here are only logged; no message is shown.
            Dim info As New System.Collections.Specialized.NameValueCollection
            info.Add("Form Name", Me.Name)
            info.Add("Date / Time", Now())
            info.Add("Stack Trace", ex.StackTrace)
            info.Add("The Source", ex.Source)
            ErrorWriter.Publish(ex, info)

        End Try

    End Sub

    ''' <summary>
    ''' Parses on every keystroke and recomputes; unlike the length and width boxes it ignores
    ''' checking, so story edits always update the total.
    ''' </summary>
    Private Sub tbStoriesA_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbStoriesA.TextChanged
        ' A lone "." is not parsed, so StoriesA keeps its previous value while a decimal entry is
        ' being started.
        If tbStoriesA.Text <> "." Then
            Try
                ' The implicit String-to-Double conversion throws on non-numeric text, and the
                ' Catch resets the box and field to 0.
                StoriesA = tbStoriesA.Text
            Catch ex As Exception
                ' Writing "0" re-raises this handler, which parses 0 and runs doCalculation before
                ' control returns here.
                tbStoriesA.Text = "0"
                tbStoriesA.SelectAll()
                StoriesA = 0
            End Try
            ' Negative counts are clamped to 0; Exit Sub skips a second doCalculation, because the
            ' nested event raised by writing "0" already ran one.
            If StoriesA < 0 Then
                tbStoriesA.Text = "0"
                tbStoriesA.SelectAll()
                StoriesA = 0
                Exit Sub
            End If
            doCalculation()
        End If
    End Sub

    Private Sub tbStoriesB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbStoriesB.Click
        tbStoriesB.SelectAll()
    End Sub

    ''' <summary>
    ''' Applies the same rules as tbStoriesA_LostFocus to StoriesB and shares its ShowWarning flag,
    ''' so a warning from either box silences the other.
    ''' </summary>
    Private Sub tbStoriesB_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbStoriesB.LostFocus
        Try
            Select Case StructureType
                Case "Residential"
                    If Stories > 0 And StoriesB <> 0 Then
                        If Stories = 1 And StoriesB <> 1 Then
                            If ShowWarning = True Then
                                ShowWarning = False
                                theMessage = New frmMessage
                                theMessage.BannerText = "L Shaped Calculator"
                                theMessage.theMessage = "The number of stories does not match your selection in the Main Form."
                                Dim ltcorner As New Point(Me.PointToScreen(New Point(0, 0)).X + Me.Width / 2 - 150, Me.PointToScreen(New Point(0, 0)).Y + Me.Height / 2 - 150)
                                theMessage.StartPosition = FormStartPosition.Manual
                                theMessage.Location = ltcorner
                                theMessage.ShowDialog()
                                theMessage.Dispose()
                            End If

                        ElseIf Stories = 2 And StoriesB < 2 Then
                            If ShowWarning = True Then
                                ShowWarning = False
                                theMessage = New frmMessage
                                theMessage.BannerText = "L Shaped Calculator"
                                theMessage.theMessage = "The number of stories does not match your selection in the Main Form."
                                Dim ltcorner As New Point(Me.PointToScreen(New Point(0, 0)).X + Me.Width / 2 - 150, Me.PointToScreen(New Point(0, 0)).Y + Me.Height / 2 - 150)
                                theMessage.StartPosition = FormStartPosition.Manual
                                theMessage.Location = ltcorner
                                theMessage.ShowDialog()
                                theMessage.Dispose()
                            End If


                        End If
                    End If

                Case "NonResidential"
                    If Stories > 0 And StoriesB <> 0 Then
                        If Stories = 1 And StoriesB <> 1 Then
                            If ShowWarning = True Then
                                ShowWarning = False
                                theMessage = New frmMessage
                                theMessage.BannerText = "L Shaped Calculator"
                                theMessage.theMessage = "The number of stories does not match your selection in the Main Form."
                                Dim ltcorner As New Point(Me.PointToScreen(New Point(0, 0)).X + Me.Width / 2 - 150, Me.PointToScreen(New Point(0, 0)).Y + Me.Height / 2 - 150)
                                theMessage.StartPosition = FormStartPosition.Manual
                                theMessage.Location = ltcorner
                                theMessage.ShowDialog()
                                theMessage.Dispose()
                            End If

                        ElseIf Stories = 2 Then
                            If StoriesB <> 2 And StoriesB <> 3 And StoriesB <> 4 Then
                                If ShowWarning = True Then
                                    ShowWarning = False
                                    theMessage = New frmMessage
                                    theMessage.BannerText = "L Shaped Calculator"
                                    theMessage.theMessage = "The number of stories does not match your selection in the Main Form."
                                    Dim ltcorner As New Point(Me.PointToScreen(New Point(0, 0)).X + Me.Width / 2 - 150, Me.PointToScreen(New Point(0, 0)).Y + Me.Height / 2 - 150)
                                    theMessage.StartPosition = FormStartPosition.Manual
                                    theMessage.Location = ltcorner
                                    theMessage.ShowDialog()
                                    theMessage.Dispose()
                                End If

                            End If

                        ElseIf Stories = 3 And StoriesB < 5 Then
                            If ShowWarning = True Then
                                ShowWarning = False
                                theMessage = New frmMessage
                                theMessage.BannerText = "L Shaped Calculator"
                                theMessage.theMessage = "The number of stories does not match your selection in the Main Form."
                                Dim ltcorner As New Point(Me.PointToScreen(New Point(0, 0)).X + Me.Width / 2 - 150, Me.PointToScreen(New Point(0, 0)).Y + Me.Height / 2 - 150)
                                theMessage.StartPosition = FormStartPosition.Manual
                                theMessage.Location = ltcorner
                                theMessage.ShowDialog()
                                theMessage.Dispose()
                            End If

                        End If
                    End If

            End Select

        Catch ex As Exception
            Dim info As New System.Collections.Specialized.NameValueCollection
            info.Add("Form Name", Me.Name)
            info.Add("Date / Time", Now())
            info.Add("Stack Trace", ex.StackTrace)
            info.Add("The Source", ex.Source)
            ErrorWriter.Publish(ex, info)

        End Try


    End Sub

    ''' <summary>
    ''' Mirrors tbStoriesA_TextChanged for StoriesB, including the re-entry when "0" is written
    ''' back.
    ''' </summary>
    Private Sub tbStoriesB_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbStoriesB.TextChanged
        If tbStoriesB.Text <> "." Then
            Try
                StoriesB = tbStoriesB.Text
            Catch ex As Exception
                tbStoriesB.Text = "0"
                tbStoriesB.SelectAll()
                StoriesB = 0
            End Try
            If StoriesB < 0 Then
                tbStoriesB.Text = "0"
                tbStoriesB.SelectAll()
                StoriesB = 0
                Exit Sub
            End If
            doCalculation()
        End If
    End Sub

    Private Sub tbLengthA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLengthA.Click
        tbLengthA.SelectAll()
    End Sub

    ''' <summary>
    ''' Commits the entry: it reparses the box, which is needed because TextChanged stops parsing
    ''' once checking is True, validates it against the other lengths, and always recomputes at the
    ''' end, even after a reset.
    ''' </summary>
    Private Sub tbLengthA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLengthA.LostFocus
        Try
            LengthA = tbLengthA.Text
            ' checkLength may also fill tbTotalLength or tbLengthB from this value; those writes
            ' happen while checking is True, so their TextChanged handlers don't parse, and the
            ' fields are set inside checkLength itself.
            Dim lengthsOK As Boolean = checkLength()
            If lengthsOK = False Then
                ' On failure the box is zeroed while checking is still True, so its TextChanged
                ' ignores the "0"; the field is therefore zeroed by hand, and only then is
                ' checking released.
                tbLengthA.Text = "0"
                tbLengthA.SelectAll()
                LengthA = 0
                checking = False
            End If
        Catch ex As Exception
            ' Non-numeric text lands here before checkLength runs, so checking keeps whatever
            ' state it had.
            tbLengthA.Text = "0"
            tbLengthA.SelectAll()
            LengthA = 0
        End Try
        doCalculation()
    End Sub

    ''' <summary>
    ''' Live parsing for LengthA; it does not recompute, leaving doCalculation to LostFocus, and it
    ''' does nothing while checking is True.
    ''' </summary>
    Private Sub tbLengthA_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLengthA.TextChanged

        If checking = False Then
            If tbLengthA.Text <> "." Then
                Try
                    LengthA = tbLengthA.Text
                Catch ex As Exception
                    tbLengthA.Text = "0"
                    tbLengthA.SelectAll()
                    LengthA = 0
                End Try
                ' Negative input is clamped to 0; writing "0" re-enters this handler, which parses
                ' 0.
                If LengthA < 0 Then
                    tbLengthA.Text = "0"
                    tbLengthA.SelectAll()
                    LengthA = 0
                End If
            End If
        End If
    End Sub

    Private Sub tbLengthB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLengthB.Click
        tbLengthB.SelectAll()
    End Sub

    ''' <summary>
    ''' Mirrors tbLengthA_LostFocus for LengthB; for example, TotalLength 50 and LengthB 20 with
    ''' LengthA at 0 fills tbLengthA with 30.
    ''' </summary>
    Private Sub tbLengthB_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLengthB.LostFocus
        Try
            LengthB = tbLengthB.Text
            Dim lengthsOK As Boolean = checkLength()
            If lengthsOK = False Then
                tbLengthB.Text = "0"
                tbLengthB.SelectAll()
                LengthB = 0
                checking = False
            End If
        Catch ex As Exception
            tbLengthB.Text = "0"
            tbLengthB.SelectAll()
            LengthB = 0
        End Try
        doCalculation()
    End Sub

    ''' <summary>
    ''' Same live parsing and clamping as tbLengthA_TextChanged, also suppressed while checking is
    ''' True.
    ''' </summary>
    Private Sub tbLengthB_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLengthB.TextChanged
        If checking = False Then
            If tbLengthB.Text <> "." Then
                Try
                    LengthB = tbLengthB.Text
                Catch ex As Exception
                    tbLengthB.Text = "0"
                    tbLengthB.SelectAll()
                    LengthB = 0
                End Try
                If LengthB < 0 Then
                    tbLengthB.Text = "0"
                    tbLengthB.SelectAll()
                    LengthB = 0
                End If
            End If
        End If
    End Sub

    Private Sub tbTotalLength_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbTotalLength.Click
        tbTotalLength.SelectAll()
    End Sub

    ''' <summary>
    ''' Mirrors the part handlers for TotalLength; entering 50 when LengthA is 30 and LengthB is 0
    ''' fills LengthB with 20, while entering 25 against a LengthA of 30 fails and zeroes this box.
    ''' </summary>
    Private Sub tbTotalLength_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbTotalLength.LostFocus
        Try
            TotalLength = tbTotalLength.Text
            Dim lengthsOK As Boolean = checkLength()
            If lengthsOK = False Then
                tbTotalLength.Text = "0"
                tbTotalLength.SelectAll()
                TotalLength = 0
                checking = False
            End If
        Catch ex As Exception
            tbTotalLength.Text = "0"
            tbTotalLength.SelectAll()
            TotalLength = 0
        End Try
        doCalculation()
    End Sub

    ''' <summary>
    ''' Live parsing for TotalLength, suppressed while checking is True and never recomputing on its
    ''' own.
    ''' </summary>
    Private Sub tbTotalLength_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbTotalLength.TextChanged
        If checking = False Then
            If tbTotalLength.Text <> "." Then
                Try
                    TotalLength = tbTotalLength.Text
                Catch ex As Exception
                    tbTotalLength.Text = "0"
                    tbTotalLength.SelectAll()
                    TotalLength = 0
                End Try
                If TotalLength < 0 Then
                    tbTotalLength.Text = "0"
                    tbTotalLength.SelectAll()
                    TotalLength = 0
                End If
            End If
        End If
    End Sub

    Private Sub tbWidthA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbWidthA.Click
        tbWidthA.SelectAll()
    End Sub

    ''' <summary>
    ''' Same flow as the length handlers, using checkWidth; for example, TotalWidth 40 and WidthA 25
    ''' fill WidthB with 15.
    ''' </summary>
    Private Sub tbWidthA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbWidthA.LostFocus
        Try
            WidthA = tbWidthA.Text
            Dim widthOK As Boolean = checkWidth()
            If widthOK = False Then
                tbWidthA.Text = "0"
                tbWidthA.SelectAll()
                WidthA = 0
                checking = False
            End If
        Catch ex As Exception
            tbWidthA.Text = "0"
            tbWidthA.SelectAll()
            WidthA = 0
        End Try
        doCalculation()
    End Sub

    ''' <summary>
    ''' Live parsing for WidthA; while checking is True the field changes only through LostFocus or
    ''' a fill in checkWidth.
    ''' </summary>
    Private Sub tbWidthA_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbWidthA.TextChanged
        If checking = False Then
            If tbWidthA.Text <> "." Then
                Try
                    WidthA = tbWidthA.Text
                Catch ex As Exception
                    tbWidthA.Text = "0"
                    tbWidthA.SelectAll()
                    WidthA = 0
                End Try
                If WidthA < 0 Then
                    tbWidthA.Text = "0"
                    tbWidthA.SelectAll()
                    WidthA = 0

                End If

            End If

        End If

    End Sub

    Private Sub tbWidthB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbWidthB.Click
        tbWidthB.SelectAll()
    End Sub

    ''' <summary>
    ''' Mirrors tbWidthA_LostFocus for WidthB; a WidthB of 40 against a TotalWidth of 40 fails the
    ''' strict-less check and zeroes this box.
    ''' </summary>
    Private Sub tbWidthB_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbWidthB.LostFocus
        Try
            WidthB = tbWidthB.Text
            Dim widthOK As Boolean = checkWidth()
            If widthOK = False Then
                tbWidthB.Text = "0"
                tbWidthB.SelectAll()
                WidthB = 0
                checking = False
            End If
        Catch ex As Exception
            tbWidthB.Text = "0"
            tbWidthB.SelectAll()
            WidthB = 0
        End Try
        doCalculation()
    End Sub

    ''' <summary>
    ''' Same live parsing and clamping as tbWidthA_TextChanged, for WidthB.
    ''' </summary>
    Private Sub tbWidthB_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbWidthB.TextChanged
        If checking = False Then
            If tbWidthB.Text <> "." Then
                Try
                    WidthB = tbWidthB.Text
                Catch ex As Exception
                    tbWidthB.Text = "0"
                    tbWidthB.SelectAll()
                    WidthB = 0
                End Try
                If WidthB < 0 Then
                    tbWidthB.Text = "0"
                    tbWidthB.SelectAll()
                    WidthB = 0
                End If

            End If

        End If


    End Sub

    Private Sub tbTotalWidth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbTotalWidth.Click
        tbTotalWidth.SelectAll()
    End Sub

    ''' <summary>
    ''' Commits TotalWidth through checkWidth; with WidthA 25 and WidthB 15 already set, any total
    ''' other than 40 fails and is zeroed.
    ''' </summary>
    Private Sub tbTotalWidth_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbTotalWidth.LostFocus
        Try
            TotalWidth = tbTotalWidth.Text
            Dim widthOK As Boolean = checkWidth()
            If widthOK = False Then
                tbTotalWidth.Text = "0"
                tbTotalWidth.SelectAll()
                TotalWidth = 0
                checking = False
            End If
        Catch ex As Exception
            tbTotalWidth.Text = "0"
            tbTotalWidth.SelectAll()
            TotalWidth = 0
        End Try
        doCalculation()
    End Sub

    ''' <summary>
    ''' Live parsing for TotalWidth, suppressed while checking is True.
    ''' </summary>
    Private Sub tbTotalWidth_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbTotalWidth.TextChanged
        If checking = False Then
            If tbTotalWidth.Text <> "." Then
                Try
                    TotalWidth = tbTotalWidth.Text
                Catch ex As Exception
                    tbTotalWidth.Text = "0"
                    tbTotalWidth.SelectAll()
                    TotalWidth = 0
                End Try
                If TotalWidth < 0 Then
                    tbTotalWidth.Text = "0"
                    tbTotalWidth.SelectAll()
                    TotalWidth = 0
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Validates LengthA, LengthB and TotalLength, treating any 0 as not entered, and when they are
    ''' valid derives a single missing value from the other two; it writes derived values to both
    ''' the fields and the boxes, and leaves checking True for the caller.
    ''' </summary>
    Private Function checkLength() As Boolean
        Dim verify As Boolean = True
        checking = True

        ' When all three are known, the total must equal the sum exactly, compared in Decimal
        ' rather than Double; parts of 30 and 20 pass against 50 and fail against 55.
        If LengthA > 0 And LengthB > 0 And TotalLength > 0 Then
            If CDec(TotalLength) <> CDec(LengthA) + CDec(LengthB) Then
                verify = False
            End If
        End If

        ' Each part must be strictly smaller than the total, so a part equal to the total, which
        ' would leave the other part at 0, fails.
        If LengthA > 0 And TotalLength > 0 Then
            If LengthA >= TotalLength Then
                verify = False
            End If
        End If

        If LengthB > 0 And TotalLength > 0 Then
            If LengthB >= TotalLength Then
                verify = False
            End If
        End If

        ' The three fills need different values at 0, so at most one runs, and a derived part
        ' comes out positive because the strict checks above passed.
        If verify = True Then
            If LengthA > 0 And LengthB > 0 And TotalLength = 0 Then
                TotalLength = LengthA + LengthB
                ' Written while checking is True, so the box's TextChanged skips parsing and the
                ' field set here stands.
                tbTotalLength.Text = TotalLength
            End If

            If LengthA > 0 And TotalLength > 0 And LengthB = 0 Then
                LengthB = TotalLength - LengthA
                tbLengthB.Text = LengthB
            End If

            If LengthB > 0 And TotalLength > 0 And LengthA = 0 Then
                LengthA = TotalLength - LengthB
                tbLengthA.Text = LengthA
            End If
        End If

        Return verify


    End Function
    ''' <summary>
    ''' Applies the same rules as checkLength to WidthA, WidthB and TotalWidth; for example, WidthA
    ''' 25 and WidthB 15 with TotalWidth 0 set TotalWidth to 40.
    ''' </summary>
    Private Function checkWidth() As Boolean
        Dim verify As Boolean = True
        checking = True

        If WidthA > 0 And WidthB > 0 And TotalWidth > 0 Then
            If CDec(TotalWidth) <> CDec(WidthA) + CDec(WidthB) Then
                verify = False
            End If
        End If

        If WidthA > 0 And TotalWidth > 0 Then
            If WidthA >= TotalWidth Then
                verify = False
            End If
        End If

        If WidthB > 0 And TotalWidth > 0 Then
            If WidthB >= TotalWidth Then
                verify = False
            End If
        End If

        If verify = True Then
            If WidthA > 0 And WidthB > 0 And TotalWidth = 0 Then
                TotalWidth = WidthA + WidthB
                tbTotalWidth.Text = TotalWidth
            End If

            If WidthA > 0 And TotalWidth > 0 And WidthB = 0 Then
                WidthB = TotalWidth - WidthA
                tbWidthB.Text = WidthB
            End If

            If WidthB > 0 And TotalWidth > 0 And WidthA = 0 Then
                WidthA = TotalWidth - WidthB
                tbWidthA.Text = WidthA
            End If
        End If

        Return verify

    End Function
    ''' <summary>
    ''' Area per wing is length times width times stories, rounded to 2 places: wing A spans
    ''' TotalLength by WidthA, and wing B spans LengthB by the remaining width TotalWidth minus
    ''' WidthA, so WidthB and LengthA do not enter.
    ''' </summary>
    Private Sub doCalculation()
        Dim A As Double = Math.Round(TotalLength * WidthA * StoriesA, 2)
        Dim B As Double = Math.Round((TotalWidth - WidthA) * LengthB * StoriesB, 2)
        ' For example, TotalLength 50, WidthA 20 and StoriesA 1 give A = 1000; TotalWidth 40,
        ' LengthB 20 and StoriesB 2 give B = (40 - 20) * 20 * 2 = 800; the total is 1800.
        Dim Total As Double = A + B

        ' Both wings must come out positive before btSave appears, so a zero story count, a zero
        ' LengthB or a WidthA not below TotalWidth keeps saving hidden.
        If A > 0 And B > 0 Then
            lbTotalSqFt.Text = Total
            btSave.Visible = True
        Else
            lbTotalSqFt.Text = "0"
            btSave.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Leaves TheLShape as Nothing and hides the form, the same end state as an unsaved
    ''' FormClosing.
    ''' </summary>
    Private Sub btClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btClose.Click
        TheLShape = Nothing
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Hide rather than Close keeps the form and TheLShape available after the dialog returns. The
    ''' form stays open when getNewData fails.
    ''' </summary>
    Private Sub btSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSave.Click
        getNewData()
        If didSave Then Me.Hide()

    End Sub
    ''' <summary>
    ''' Rebuilds the result from the box text rather than the parsed fields; every conversion runs
    ''' before TheLShape is touched, so non-numeric text leaves TheLShape unchanged and reaches the
    ''' Catch.
    ''' </summary>
    Private Sub getNewData()
        Try
            Dim DescriptionA As String
            Dim DescriptionB As String

            Dim newStoriesA As Double = tbStoriesA.Text
            Dim newStoriesB As Double = tbStoriesB.Text

            Dim lengthTotal As Double = tbTotalLength.Text
            Dim newLengthA As Double = tbLengthA.Text
            Dim newLengthB As Double = tbLengthB.Text
            Dim widthTotal As Double = tbTotalWidth.Text
            Dim newWidthA As Double = tbWidthA.Text
            Dim newWidthB As Double = tbWidthB.Text

            ' Blank or whitespace-only descriptions fall back to fixed wing names; a non-blank
            ' description is kept untrimmed.
            If tbDescriptionA.Text.Trim.Length <> 0 Then DescriptionA = tbDescriptionA.Text Else DescriptionA = "West Wing"
            If tbDescriptionB.Text.Trim.Length <> 0 Then DescriptionB = tbDescriptionB.Text Else DescriptionB = "East Wing"


            ' A fresh ID is generated on every save, even when TheLShape arrived holding values
            ' that Load displayed.
            TheLShape.LShapeID = Guid.NewGuid.ToString
            ' Uses the same shifted mapping as Load: the totals go to LengthA and WidthA, and the
            ' parts go to the B and C properties.
            TheLShape.LengthA = lengthTotal
            TheLShape.LengthB = newLengthA
            TheLShape.LengthC = newLengthB
            TheLShape.WidthA = widthTotal
            TheLShape.WidthB = newWidthA
            TheLShape.WidthC = newWidthB
            TheLShape.StoriesA = newStoriesA
            TheLShape.StoriesB = newStoriesB
            TheLShape.DescriptionA = DescriptionA
            TheLShape.DescriptionB = DescriptionB

            ' Set only after every property has been written; btSave_Click and FormClosing both
            ' depend on it.
            didSave = True

        Catch ex As Exception
            Dim info As New System.Collections.Specialized.NameValueCollection
            info.Add("Form Name", Me.Name)
            info.Add("Date / Time", Now())
            info.Add("Stack Trace", ex.StackTrace)
            info.Add("The Source", ex.Source)
            ErrorWriter.Publish(ex, info)
            ' Cleared so that FormClosing still intercepts a close after this failed attempt.
            didSave = False
            theMessage = New frmMessage
            theMessage.BannerText = "L Shaped Calculator"
            theMessage.theMessage = "There was an error, please try again."
            Dim ltcorner As New Point(Me.PointToScreen(New Point(0, 0)).X + Me.Width / 2 - 150, Me.PointToScreen(New Point(0, 0)).Y + Me.Height / 2 - 150)
            theMessage.StartPosition = FormStartPosition.Manual
            theMessage.Location = ltcorner
            theMessage.ShowDialog()
            theMessage.Dispose()

        End Try

    End Sub

End Class
