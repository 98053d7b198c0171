' Collects length, width, story count and description for a square-shaped structure, shows the
' rounded total floor area as the user types, and writes the values into a SquareShape object when
' saved. Each TextChanged handler resets bad input to 0 and then calls doCalculation, which shows
' the save button only for a positive total. Load copies a prefilled TheSquareShape into the text
' boxes, and tbStories_LostFocus checks the entered stories against the public Stories and
' StructureType fields. Closing without saving, by button or window, hides the form and sets
' TheSquareShape to Nothing, so the caller can tell a cancel from a save.
Imports BELMETEC.CALMEVIO.BELMETEC

Public Class frmSquare
    ''' <summary>
    ''' Rounded length × width × stories from the last full calculation; it decides whether the save
    ''' button is visible.
    ''' </summary>
    Dim totalSqFt As Double 'hold the total square foot for validation
    Public NumberOfStories As Integer 'hold the number of stories from the main form
    Public StructureType As String 'hold the type of structure from the main form
    ''' <summary>
    ''' Load fills the boxes from this object when it is not Nothing, getNewData overwrites its
    ''' values, and the cancel paths set it to Nothing; the caller reads it once the form is hidden.
    ''' </summary>
    Public TheSquareShape As New BELMETEC.CALMEVIO.BELMETEC.SquareShape 'hold the measurements entered on the form
    ''' <summary>
    ''' Story count compared with tbStories in tbStories_LostFocus; 0 or less skips the check.
    ''' </summary>
    Public Stories As Integer
    ''' <summary>
    ''' Set only by a successful getNewData and cleared on Load; while False, FormClosing turns a
    ''' close into a hide.
    ''' </summary>
    Dim didSave As Boolean
    Dim theMessage As frmMessage
    ''' <summary>
    ''' Lets the stories mismatch dialog appear at most once per Load, however often the box loses
    ''' focus.
    ''' </summary>
    Dim ShowWarning As Boolean

    ''' <summary>
    ''' An unsaved close is cancelled and the form is hidden instead, so the instance stays usable
    ''' and TheSquareShape reads as Nothing; after a save the close goes ahead normally.
    ''' </summary>
    Private Sub frmSquare_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If didSave = False Then
            e.Cancel = True
            TheSquareShape = Nothing
            Me.Hide()
        End If


    End Sub

  
    Private Sub frmSquare_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Resetting these here makes each load start unsaved and able to warn once.
        didSave = False
        ShowWarning = True

        Try
            ' With no prefilled shape the boxes keep their designer values.
            If TheSquareShape Is Nothing Then
                Return
            End If

            ' Assigning Text fires each TextChanged handler, so the total and the save button are
            ' worked out during load.
            tbWidth.Text = TheSquareShape.Width
            tbLength.Text = TheSquareShape.Length
            tbStories.Text = TheSquareShape.Stories
            tbDescription.Text = TheSquareShape.Description
        Catch ex As Exception
            ' The error context passed to ErrorWriter.Publish records the form name, time, stack
            ' trace and source.
            Dim NVC As New System.Collections.Specialized.NameValueCollection
            NVC.Add("Form Name", Me.Name)
            NVC.Add("Date / Time", Now)
            NVC.Add("Stack Trace", ex.StackTrace)
            NVC.Add("The Source", ex.Source)
            ErrorWriter.Publish(ex, NVC)

            theMessage = New frmMessage
            theMessage.BannerText = "Square Shaped Calculator"
            theMessage.theMessage = "There was an error, please try again."

            ' Places the dialog 150 pixels left of and above this form's centre, measured from the
            ' client area's screen origin; a client origin at (100, 100) on a 600 × 400 form gives
            ' (250, 150).
            Dim loc As Point = Me.PointToScreen(New Point(0, 0))
            Dim locX As Integer = loc.X + Me.Width / 2 - 150
            Dim locY As Integer = loc.Y + Me.Height / 2 - 150
            Dim NewPoint As New Point(locX, locY)

            theMessage.StartPosition = FormStartPosition.Manual
            theMessage.Location = NewPoint
            theMessage.ShowDialog()
            theMessage.Dispose()

            ' Close passes through FormClosing, which cancels it while didSave is False, so the
            ' form ends hidden with TheSquareShape set to Nothing.
            Me.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Selecting the whole entry on click lets a typed value replace it.
    ''' </summary>
    Private Sub tbLength_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLength.Click
        tbLength.SelectAll()
    End Sub
    Private Sub tbLength_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLength.TextChanged

        ' Because Not binds only to the comparison, the check runs for any text except a lone ".",
        ' which is allowed so a decimal can be started; empty, non-numeric or negative text throws
        ' and is replaced by "0", which fires this handler once more with a valid value.
        If Not tbLength.Text = "." Or tbLength.Text.Trim.Length = 0 Then
            Try
                Dim T As Double = CDbl(tbLength.Text)
                If T < 0 Then
                    Throw New Exception()
                End If
            Catch ex As Exception
                tbLength.Text = "0"
                tbLength.SelectAll()
            End Try
        End If
        ' Runs after every change; with a lone "." IsNumeric fails and the previous total stays
        ' shown.
        doCalculation()
    End Sub
  
    Private Sub tbWidth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbWidth.Click
        tbWidth.SelectAll()
    End Sub
    Private Sub tbWidth_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbWidth.TextChanged

        ' Same rule as tbLength: any text but a lone "." must parse to a non-negative number or
        ' becomes "0".
        If Not tbWidth.Text = "." Or tbWidth.Text.Trim.Length = 0 Then
            Try
                Dim T As Double = CDbl(tbWidth.Text)
                If T < 0 Then
                    Throw New Exception()
                End If
            Catch ex As Exception
                tbWidth.Text = "0"
                tbWidth.SelectAll()
            End Try
        End If
        doCalculation()
    End Sub


    Private Sub tbStories_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbStories.Click
        tbStories.SelectAll()
    End Sub

    ''' <summary>
    ''' On leaving the stories box, warns once when the entered count conflicts with Stories for the
    ''' current StructureType; no check is made when either count is 0.
    ''' </summary>
    Private Sub tbStories_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbStories.LostFocus
        ' Because And evaluates both sides, CDbl runs even when Stories is 0; a lone "." throws
        ' and the empty Catch drops the check silently.
        Try
            ' StructureType values other than these two strings skip the check.
            Select Case StructureType
                Case "Residential"
                    ' Residential: a main form value of 1 needs exactly 1, and 2 needs at least 2;
                    ' e.g. Stories 2 with 1 entered warns, with 3 entered does not.
                    If Stories > 0 And Not CDbl(tbStories.Text) = 0 Then
                        If Stories = 1 And CDbl(tbStories.Text) <> 1 Then
                            If ShowWarning = True Then
                                ShowWarning = False
                                theMessage = New frmMessage
                                theMessage.BannerText = "Square Shaped Calculator"
                                theMessage.theMessage = "The number of stories does not match your selection in the Main Form."

                                Dim loc As Point = Me.PointToScreen(New Point(0, 0))
                                Dim locX As Integer = loc.X + Me.Width / 2 - 150
                                Dim locY As Integer = loc.Y + Me.Height / 2 - 150
                                Dim NewPoint As New Point(locX, locY)

                                theMessage.StartPosition = FormStartPosition.Manual
                                theMessage.Location = NewPoint
                                theMessage.ShowDialog()
                                theMessage.Dispose()
                            End If
                        ElseIf Stories = 2 And CDbl(tbStories.Text) < 2 Then
                            If ShowWarning = True Then
                                ShowWarning = False
                                theMessage = New frmMessage
                                theMessage.BannerText = "Square Shaped Calculator"
                                theMessage.theMessage = "The number of stories does not match your selection in the Main Form."

                                Dim loc As Point = Me.PointToScreen(New Point(0, 0))
                                Dim locX As Integer = loc.X + Me.Width / 2 - 150
                                Dim locY As Integer = loc.Y + Me.Height / 2 - 150
                                Dim NewPoint As New Point(locX, locY)

                                theMessage.StartPosition = FormStartPosition.Manual
                                theMessage.Location = NewPoint
                                theMessage.ShowDialog()
                                theMessage.Dispose()
                            End If
                        End If
                    End If

                ' NonResidential: 1 needs exactly 1, 2 needs 2, 3 or 4, and 3 needs 5 or more;
                ' e.g. Stories 2 with 5 entered warns.
                Case "NonResidential"
                    If Stories > 0 And Not CDbl(tbStories.Text) = 0 Then
                        If Stories = 1 And CDbl(tbStories.Text) <> 1 Then
                            If ShowWarning = True Then
                                ShowWarning = False
                                theMessage = New frmMessage
                                theMessage.BannerText = "Square Shaped Calculator"
                                theMessage.theMessage = "The number of stories does not match your selection in the Main Form."

                                Dim loc As Point = Me.PointToScreen(New Point(0, 0))
                                Dim locX As Integer = loc.X + Me.Width / 2 - 150
                                Dim locY As Integer = loc.Y + Me.Height / 2 - 150
                                Dim NewPoint As New Point(locX, locY)

                                theMessage.StartPosition = FormStartPosition.Manual
                                theMessage.Location = NewPoint
                                theMessage.ShowDialog()
                                theMessage.Dispose()
                            End If
                        ElseIf Stories = 2 Then
                            ' Fractional entries such as 2.5 fail all three comparisons and also
                            ' warn.
                            If CDbl(tbStories.Text) <> 2 And CDbl(tbStories.Text) <> 3 And CDbl(tbStories.Text) <> 4 Then
                                If ShowWarning = True Then
                                    ShowWarning = False
                                    theMessage = New frmMessage
                                    theMessage.BannerText = "Square Shaped Calculator"
                                    theMessage.theMessage = "The number of stories does not match your selection in the Main Form."

                                    Dim loc As Point = Me.PointToScreen(New Point(0, 0))
                                    Dim locX As Integer = loc.X + Me.Width / 2 - 150
                                    Dim locY As Integer = loc.Y + Me.Height / 2 - 150
                                    Dim NewPoint As New Point(locX, locY)

                                    theMessage.StartPosition = FormStartPosition.Manual
                                    theMessage.Location = NewPoint
                                    theMessage.ShowDialog()
                                    theMessage.Dispose()
                                End If
                            End If
                        ElseIf Stories = 3 And CDbl(tbStories.Text) < 5 Then
                            If ShowWarning = True Then
                                ShowWarning = False
                                theMessage = New frmMessage
                                theMessage.BannerText = "Square Shaped Calculator"
                                theMessage.theMessage = "The number of stories does not match your selection in the Main Form."

                                Dim loc As Point = Me.PointToScreen(New Point(0, 0))
                                Dim locX As Integer = loc.X + Me.Width / 2 - 150
                                Dim locY As Integer = loc.Y + Me.Height / 2 - 150
                                Dim NewPoint As New Point(locX, locY)

                                theMessage.StartPosition = FormStartPosition.Manual
                                theMessage.Location = NewPoint
                                theMessage.ShowDialog()
                                theMessage.Dispose()
                            End If
                        End If
                    End If

            End Select
        Catch ex As Exception

        End Try


    End Sub
    Private Sub tbStories_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbStories.TextChanged

        ' Same non-negative rule as the other boxes; fractional story counts pass and are
        ' multiplied in as they are.
        If Not tbStories.Text = "." Or tbStories.Text.Trim.Length = 0 Then
            Try
                Dim T As Double = CDbl(tbStories.Text)
                If T < 0 Then
                    Throw New Exception()
                End If

            Catch ex As Exception
                tbStories.Text = "0"
                tbStories.SelectAll()
            End Try
        End If
        doCalculation()
    End Sub


    ''' <summary>
    ''' Total area is length × width × stories rounded to a whole number, e.g. 20 × 30 × 2 = 1200;
    ''' if any box is not numeric nothing changes, so Label2 and btSave keep their last state.
    ''' </summary>
    Private Sub doCalculation()
        If IsNumeric(tbLength.Text) = True And IsNumeric(tbWidth.Text) = True And IsNumeric(tbStories.Text) = True Then
            totalSqFt = CDbl(tbLength.Text) * CDbl(tbWidth.Text) * CDbl(tbStories.Text)
            ' Math.Round defaults to rounding halves to even, so 12.5 × 1 × 1 shows 12 while 13.5
            ' × 1 × 1 shows 14.
            totalSqFt = Math.Round(totalSqFt)
            Label2.Text = totalSqFt
            ' Save is offered only for a positive total, so a 0 in any box hides it.
            If totalSqFt > 0 Then
                btSave.Visible = True
            Else
                btSave.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clearing TheSquareShape marks the result as cancelled; Hide does not raise FormClosing.
    ''' </summary>
    Private Sub btClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btClose.Click
        TheSquareShape = Nothing
        Me.Hide()
    End Sub

    Private Sub btSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSave.Click
        ' The form is hidden only when getNewData succeeds; on failure it stays open after its error message.
        getNewData()
        If didSave Then
            Me.Hide()
        End If
    End Sub


    ''' <summary>
    ''' Parses the three boxes, defaults a blank description to "Main Structure", and writes all
    ''' values with a fresh GUID string id into TheSquareShape; any failure leaves didSave False and
    ''' shows the error dialog.
    ''' </summary>
    Private Sub getNewData()
        Dim tStoriesNumber As Double
        Dim tLength As Double
        Dim tWidth As Double
        Dim tType As String
        Dim tDescription As String

        Try
            tStoriesNumber = CDbl(tbStories.Text)
            tLength = CDbl(tbLength.Text)
            tWidth = CDbl(tbWidth.Text)
            tType = "Square"
            If tbDescription.Text.Trim().Length = 0 Then
                tDescription = "Main Structure"
            Else
                tDescription = tbDescription.Text
            End If


            ' A new id is made on every save, so editing a prefilled shape replaces its existing
            ' id.
            TheSquareShape.SquareShapeID = System.Guid.NewGuid.ToString
            TheSquareShape.Length = tLength
            TheSquareShape.Width = tWidth
            TheSquareShape.Stories = tStoriesNumber
            TheSquareShape.Description = tDescription

            ' Set last, so it is True only when every assignment above succeeded.
            didSave = True
        Catch ex As Exception
            Dim NVC As New System.Collections.Specialized.NameValueCollection
            NVC.Add("Form Name", Me.Name)
            NVC.Add("Date / Time", Now)
            NVC.Add("Stack Trace", ex.StackTrace)
            NVC.Add("The Source", ex.Source)
            ErrorWriter.Publish(ex, NVC)

            ' Cleared here so a failed save after an earlier success still keeps the form open and
            ' FormClosing still cancels.
            didSave = False

            theMessage = New frmMessage
            theMessage.BannerText = "Square Shaped Calculator"
            theMessage.theMessage = "There was an error, please try again."

            Dim loc As Point = Me.PointToScreen(New Point(0, 0))
            Dim locX As Integer = loc.X + Me.Width / 2 - 150
            Dim locY As Integer = loc.Y + Me.Height / 2 - 150
            Dim NewPoint As New Point(locX, locY)

            theMessage.StartPosition = FormStartPosition.Manual
            theMessage.Location = NewPoint
            theMessage.ShowDialog()
            theMessage.Dispose()

            Exit Sub
        End Try

    End Sub

End Class
