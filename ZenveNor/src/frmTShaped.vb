' Runs a T-shaped floor-area calculator dialog. Three sections are each sized from one length, one
' width and a story count, and their areas are summed into a total square footage. Text boxes feed
' the numeric fields as the user types. Leaving a length or width box runs a cross-check over all
' lengths or all widths, which can reject the value or fill in a missing one. Leaving one of those
' boxes, or entering a non-negative story count, ends in doCalculation, which shows the total.
' Load reads TheTShape, Stories and StructureType, and the form leaves its result in TheTShape
' when it hides: a filled shape after a save, Nothing after a close.
Imports System.Collections.Specialized
Imports BELMETEC.CALMEVIO
''' <summary>
''' The form is hidden rather than disposed on both save and close, so the caller can still read
''' TheTShape afterwards.
''' </summary>
Public Class frmTShaped
    Dim theGreater As Double

    ''' <summary>
    ''' Story count chosen on the main form, compared against each section's stories when a stories
    ''' box loses focus; a value of 0 turns that comparison off.
    ''' </summary>
    Public Stories As Integer
    ''' <summary>
    ''' Selects the story rule set in the stories LostFocus handlers: "Residential" or
    ''' "NonResidential". Any other value skips the comparison entirely.
    ''' </summary>
    Public StructureType As String
    Public SquareFootID As String
    ''' <summary>
    ''' Source of the initial box values on Load and target of getNewData on save. The close paths
    ''' set it to Nothing, so a caller can tell a cancelled dialog from a saved one.
    ''' </summary>
    Public TheTShape As New BELMETEC.CALMEVIO.BELMETEC.TShape
    Private SectionASqFt As Double = 0
    Private SectionBSqFt As Double = 0
    Private SectionCSqFt As Double = 0

    ''' <summary>
    ''' Parsed copies of the width boxes. checkWidth requires WidthA, the full width, to equal
    ''' WidthB + WidthC + WidthD once all four are filled in.
    ''' </summary>
    Private WidthA As Double = 0
    Private WidthB As Double = 0
    Private WidthC As Double = 0
    Private WidthD As Double = 0

    ''' <summary>
    ''' Parsed copies of the length boxes. checkLength treats LengthB as the overall length that
    ''' LengthA, LengthC and LengthD must each stay below.
    ''' </summary>
    Private LengthA As Double = 0
    Private LengthB As Double = 0
    Private LengthC As Double = 0
    Private LengthD As Double = 0

    ''' <summary>
    ''' Stories per section, held as Double so a fractional entry such as 1.5 is accepted and
    ''' multiplied into the area.
    ''' </summary>
    Private StoriesA As Double = 0
    Private StoriesB As Double = 0
    Private StoriesC As Double = 0

    ''' <summary>
    ''' While True, the length and width TextChanged handlers skip parsing. checkWidth and the
    ''' checkLength functions set it, and the LostFocus branches clear it only when they reject a
    ''' value.
    ''' </summary>
    Private checking As Boolean = False
    ''' <summary>
    ''' Set only by getNewData. btSave_Click reads it to decide whether to hide, and FormClosing
    ''' reads it to decide whether to cancel the close.
    ''' </summary>
    Private didSave As Boolean
    Private theMessage As frmMessage
    ''' <summary>
    ''' Lets the story mismatch warning appear at most once per Load, however many stories boxes
    ''' lose focus with a mismatching value.
    ''' </summary>
    Private ShowWarning As Boolean

    ''' <summary>
    ''' Copies the values of an existing shape into the boxes, so reopening the form shows the last
    ''' saved entry.
    ''' </summary>
    Private Sub frmTShaped_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Reset on every Load because the form is hidden rather than closed, and may be shown
        ' again with stale flags.
        didSave = False
        ShowWarning = True
        Try
            Me.Cursor = Cursors.Arrow
            ' Each Text assignment below raises that box's TextChanged handler, which parses the
            ' value into its field. The stories boxes also run doCalculation, so a complete shape
            ' shows its total as soon as the form loads.
            If TheTShape IsNot Nothing Then
                tbLengthA.Text = TheTShape.LengthA
                tbLengthB.Text = TheTShape.LengthB
                tbLengthC.Text = TheTShape.LengthC
                tbLengthD.Text = TheTShape.LengthD
                tbWidthA.Text = TheTShape.WidthA
                tbWidthB.Text = TheTShape.WidthB
                tbWidthC.Text = TheTShape.WidthC
                tbWidthD.Text = TheTShape.WidthD
                tbStoriesA.Text = TheTShape.StoriesA
                tbStoriesB.Text = TheTShape.StoriesB
                tbStoriesC.Text = TheTShape.StoriesC
                tbDescriptionA.Text = TheTShape.DescriptionA
                tbDescriptionB.Text = TheTShape.DescriptionB
                tbDescriptionC.Text = TheTShape.DescriptionC

            End If
        Catch ex As Exception
            ' The error is published with the form name, time, stack trace and source, and the
            ' user is then shown a generic retry message.
            Dim nvc As New NameValueCollection
            nvc.Add("Form Name", Me.Name)
            nvc.Add("Date / Time", Now)
            nvc.Add("Stack Trace", ex.StackTrace)
            nvc.Add("The Source", ex.Source)
            ErrorWriter.Publish(ex, nvc)
            theMessage = New frmMessage
            theMessage.BannerText = "T Shaped Calculator"
            theMessage.theMessage = "There was an error, please try again."
            ' Places the 300-pixel message box over the form's centre. For example, a form at
            ' screen X 100 that is 600 wide gives 100 + 300 - 150 = 250. The Double result is
            ' converted to Integer on assignment.
            Dim pt As Point = Me.PointToScreen(New System.Drawing.Point(0, 0))
            Dim newx As Integer = (pt.X + Me.Width / 2) - (300 / 2)
            Dim newy As Integer = (pt.Y + Me.Height / 2) - (300 / 2)

            Dim uiPoint As New Point(newx, newy)

            theMessage.StartPosition = FormStartPosition.Manual
            theMessage.Location = uiPoint
            theMessage.ShowDialog()
            theMessage.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Without a save, the close is cancelled and the form is hidden with TheTShape cleared, as the
    ''' Close button does. After a save, the close goes ahead normally.
    ''' </summary>
    Private Sub frmTShaped_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not didSave Then
            e.Cancel = True
            TheTShape = Nothing
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Selecting the whole text on click and on entry means the next keystroke replaces the value
    ''' instead of appending to it.
    ''' </summary>
    Private Sub tbStoriesA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbStoriesA.Click
        tbStoriesA.SelectAll()
    End Sub

    Private Sub tbStoriesA_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbStoriesA.Enter
        tbStoriesA.SelectAll()
    End Sub

    ''' <summary>
    ''' Checks section A's stories against the main form's Stories and StructureType. It only warns;
    ''' the entered value is kept either way.
    ''' </summary>
    Private Sub tbStoriesA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbStoriesA.LostFocus
        Try
            ' Any StructureType other than the two cases below falls through with no check.
            Select Case StructureType
                Case "Residential"
                    ' The check is skipped while either count is 0, so an empty main selection or
                    ' an untouched box never triggers the warning.
                    If Stories > 0 And StoriesA <> 0 Then
                        ' A one-story residential building needs exactly 1 here; both 2 and 1.5
                        ' trigger the warning.
                        If Stories = 1 And StoriesA <> 1 Then
                            If ShowWarning Then
                                ShowWarning = False
                                ' ShowWarning is cleared before the dialog opens, so focus changes
                                ' caused by the modal box cannot raise a second warning.
                                theMessage = New frmMessage
                                theMessage.BannerText = "T Shaped Calculator"
                                theMessage.theMessage = "The number of stories does not match your selection in the Main Form."
                                Dim pt As Point = Me.PointToScreen(New System.Drawing.Point(0, 0))
                                Dim newx As Integer = (pt.X + Me.Width / 2) - (300 / 2)
                                Dim newy As Integer = (pt.Y + Me.Height / 2) - (300 / 2)

                                Dim uiPoint As New Point(newx, newy)

                                theMessage.StartPosition = FormStartPosition.Manual
                                theMessage.Location = uiPoint
                                theMessage.ShowDialog()
                                theMessage.Dispose()
                            End If
                        ElseIf Stories = 2 And StoriesA < 2 Then
                            ' Reached when the main form says 2 stories and this section has
                            ' fewer, for example 1 or 1.5. Higher counts such as 3 pass without a
                            ' warning.
                            If ShowWarning Then
                                ShowWarning = False
                                theMessage = New frmMessage
                                theMessage.BannerText = "T Shaped Calculator"
                                theMessage.theMessage = "The number of stories does not match your selection in the Main Form."
                                Dim pt As Point = Me.PointToScreen(New System.Drawing.Point(0, 0))
                                Dim newx As Integer = (pt.X + Me.Width / 2) - (300 / 2)
                                Dim newy As Integer = (pt.Y + Me.Height / 2) - (300 / 2)

                                Dim uiPoint As New Point(newx, newy)

                                theMessage.StartPosition = FormStartPosition.Manual
                                theMessage.Location = uiPoint
                                theMessage.ShowDialog()
                                theMessage.Dispose()
                            End If
                        End If
                    End If
                ' Non-residential sections follow a wider mapping: main Stories 1 needs exactly 1,
                ' main 2 accepts 2, 3 or 4, and main 3 needs at least 5.
                Case "NonResidential"
                    If Stories > 0 And StoriesA <> 0 Then
                        If Stories = 1 And StoriesA <> 1 Then
                            If ShowWarning Then
                                ShowWarning = False
                                theMessage = New frmMessage
                                theMessage.BannerText = "T Shaped Calculator"
                                theMessage.theMessage = "The number of stories does not match your selection in the Main Form."
                                Dim pt As Point = Me.PointToScreen(New System.Drawing.Point(0, 0))
                                Dim newx As Integer = (pt.X + Me.Width / 2) - (300 / 2)
                                Dim newy As Integer = (pt.Y + Me.Height / 2) - (300 / 2)

                                Dim uiPoint As New Point(newx, newy)

                                theMessage.StartPosition = FormStartPosition.Manual
                                theMessage.Location = uiPoint
                                theMessage.ShowDialog()
                                theMessage.Dispose()
                            End If
                        ElseIf Stories = 2 Then
                            ' Only the whole values 2, 3 and 4 pass here; 2.5 or 5 warns. The
                            ' exact equality tests the Double field against those integers.
                            If Not (StoriesA = 2 Or StoriesA = 3 Or StoriesA = 4) Then
                                If ShowWarning Then
                                    ShowWarning = False
                                    theMessage = New frmMessage
                                    theMessage.BannerText = "T Shaped Calculator"
                                    theMessage.theMessage = "The number of stories does not match your selection in the Main Form."
                                    Dim pt As Point = Me.PointToScreen(New System.Drawing.Point(0, 0))
                                    Dim newx As Integer = (pt.X + Me.Width / 2) - (300 / 2)
                                    Dim newy As Integer = (pt.Y + Me.Height / 2) - (300 / 2)

                                    Dim uiPoint As New Point(newx, newy)

                                    theMessage.StartPosition = FormStartPosition.Manual
                                    theMessage.Location = uiPoint
                                    theMessage.ShowDialog()
                                    theMessage.Dispose()
                                End If
                            End If
                        ElseIf Stories = 3 And StoriesA < 5 Then
                            ' Reached when the main count is 3 and this section has fewer than 5,
                            ' for example 4. Main counts above 3 are not compared at all.
                            If ShowWarning Then
                                ShowWarning = False
                                theMessage = New frmMessage
                                theMessage.BannerText = "T Shaped Calculator"
                                theMessage.theMessage = "The number of stories does not match your selection in the Main Form."
                                Dim pt As Point = Me.PointToScreen(New System.Drawing.Point(0, 0))
                                Dim newx As Integer = (pt.X + Me.Width / 2) - (300 / 2)
                                Dim newy As Integer = (pt.Y + Me.Height / 2) - (300 / 2)

                                Dim uiPoint As New Point(newx, newy)

                                theMessage.StartPosition = FormStartPosition.Manual
                                theMessage.Location = uiPoint
                                theMessage.ShowDialog()
                                theMessage.Dispose()
                            End If
                        End If
                    End If
            End Select


        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A lone "." is left alone so the user can start typing a decimal such as .5 without the box
    ''' being reset to 0.
    ''' </summary>
    Private Sub tbStoriesA_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbStoriesA.TextChanged
        If tbStoriesA.Text <> "." Then
            Try
                ' CDbl throws on empty or non-numeric text. The box is then reset to "0", and
                ' assigning that text raises this handler again, which parses it as 0.
                StoriesA = CDbl(tbStoriesA.Text)

            Catch ex As Exception
                'Quiet error
                tbStoriesA.Text = "0"
                tbStoriesA.SelectAll()
                StoriesA = 0
            End Try
            ' A leading "-" alone makes CDbl throw and is handled above; a complete negative
            ' number such as -2 parses and is reset here.
            If StoriesA < 0 Then
                'Quiet error
                tbStoriesA.Text = "0"
                tbStoriesA.SelectAll()
                StoriesA = 0
            Else
                ' Story changes recalculate immediately, unlike length and width changes, which
                ' recalculate only when their box loses focus.
                doCalculation()
            End If
        End If


    End Sub

    ''' <summary>
    ''' Same select-all behaviour as tbStoriesA_Click, for section B.
    ''' </summary>
    Private Sub tbStoriesB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbStoriesB.Click
        tbStoriesB.SelectAll()
    End Sub

    ''' <summary>
    ''' Same select-all behaviour on entry, so tabbing into the box also replaces its contents.
    ''' </summary>
    Private Sub tbStoriesB_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbStoriesB.Enter
        tbStoriesB.SelectAll()
    End Sub

    ''' <summary>
    ''' Applies the same story rules as tbStoriesA_LostFocus to section B. It shares the single
    ''' ShowWarning flag, so a warning already shown for A suppresses this one.
    ''' </summary>
    Private Sub tbStoriesB_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbStoriesB.LostFocus
        Try
            Select Case StructureType
                Case "Residential"
                    If Stories > 0 And StoriesB <> 0 Then
                        ' Residential, main count 1: section B must be exactly 1.
                        If Stories = 1 And StoriesB <> 1 Then
                            If ShowWarning Then
                                ShowWarning = False
                                theMessage = New frmMessage
                                theMessage.BannerText = "T Shaped Calculator"
                                theMessage.theMessage = "The number of stories does not match your selection in the Main Form."
                                Dim pt As Point = Me.PointToScreen(New System.Drawing.Point(0, 0))
                                Dim newx As Integer = (pt.X + Me.Width / 2) - (300 / 2)
                                Dim newy As Integer = (pt.Y + Me.Height / 2) - (300 / 2)

                                Dim uiPoint As New Point(newx, newy)

                                theMessage.StartPosition = FormStartPosition.Manual
                                theMessage.Location = uiPoint
                                theMessage.ShowDialog()
                                theMessage.Dispose()
                            End If
                        ElseIf Stories = 2 And StoriesB < 2 Then
                            ' Residential, main count 2: section B below 2 warns.
                            If ShowWarning Then
                                ShowWarning = False
                                theMessage = New frmMessage
                                theMessage.BannerText = "T Shaped Calculator"
                                theMessage.theMessage = "The number of stories does not match your selection in the Main Form."
                                Dim pt As Point = Me.PointToScreen(New System.Drawing.Point(0, 0))
                                Dim newx As Integer = (pt.X + Me.Width / 2) - (300 / 2)
                                Dim newy As Integer = (pt.Y + Me.Height / 2) - (300 / 2)

                                Dim uiPoint As New Point(newx, newy)

                                theMessage.StartPosition = FormStartPosition.Manual
                                theMessage.Location = uiPoint
                                theMessage.ShowDialog()
                                theMessage.Dispose()
                            End If
                        End If
                    End If
                ' Non-residential rules for section B: 1 needs exactly 1, 2 needs 2, 3 or 4, and 3
                ' needs at least 5.
                Case "NonResidential"
                    If Stories > 0 And StoriesB <> 0 Then
                        If Stories = 1 And StoriesB <> 1 Then
                            If ShowWarning Then
                                ShowWarning = False
                                theMessage = New frmMessage
                                theMessage.BannerText = "T Shaped Calculator"
                                theMessage.theMessage = "The number of stories does not match your selection in the Main Form."
                                Dim pt As Point = Me.PointToScreen(New System.Drawing.Point(0, 0))
                                Dim newx As Integer = (pt.X + Me.Width / 2) - (300 / 2)
                                Dim newy As Integer = (pt.Y + Me.Height / 2) - (300 / 2)

                                Dim uiPoint As New Point(newx, newy)

                                theMessage.StartPosition = FormStartPosition.Manual
                                theMessage.Location = uiPoint
                                theMessage.ShowDialog()
                                theMessage.Dispose()
                            End If
                        ElseIf Stories = 2 Then
                            ' Any value other than exactly 2, 3 or 4 warns while the main count is
                            ' 2.
                            If Not (StoriesB = 2 Or StoriesB = 3 Or StoriesB = 4) Then
                                If ShowWarning Then
                                    ShowWarning = False
                                    theMessage = New frmMessage
                                    theMessage.BannerText = "T Shaped Calculator"
                                    theMessage.theMessage = "The number of stories does not match your selection in the Main Form."
                                    Dim pt As Point = Me.PointToScreen(New System.Drawing.Point(0, 0))
                                    Dim newx As Integer = (pt.X + Me.Width / 2) - (300 / 2)
                                    Dim newy As Integer = (pt.Y + Me.Height / 2) - (300 / 2)

                                    Dim uiPoint As New Point(newx, newy)

                                    theMessage.StartPosition = FormStartPosition.Manual
                                    theMessage.Location = uiPoint
                                    theMessage.ShowDialog()
                                    theMessage.Dispose()
                                End If
                            End If
                        ElseIf Stories = 3 And StoriesB < 5 Then
                            ' Main count 3 with section B below 5 warns.
                            If ShowWarning Then
                                ShowWarning = False
                                theMessage = New frmMessage
                                theMessage.BannerText = "T Shaped Calculator"
                                theMessage.theMessage = "The number of stories does not match your selection in the Main Form."
                                Dim pt As Point = Me.PointToScreen(New System.Drawing.Point(0, 0))
                                Dim newx As Integer = (pt.X + Me.Width / 2) - (300 / 2)
                                Dim newy As Integer = (pt.Y + Me.Height / 2) - (300 / 2)

                                Dim uiPoint As New Point(newx, newy)

                                theMessage.StartPosition = FormStartPosition.Manual
                                theMessage.Location = uiPoint
                                theMessage.ShowDialog()
                                theMessage.Dispose()
                            End If
                        End If
                    End If
            End Select

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Parses section B's stories exactly as tbStoriesA_TextChanged does: "." is skipped, and bad
    ''' or negative input resets to "0".
    ''' </summary>
    Private Sub tbStoriesB_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbStoriesB.TextChanged
        If tbStoriesB.Text <> "." Then
            Try
                ' Empty text after a delete throws here and becomes "0" through the catch.
                StoriesB = CDbl(tbStoriesB.Text)

            Catch ex As Exception
                'Quiet error
                tbStoriesB.Text = "0"
                tbStoriesB.SelectAll()
                StoriesB = 0
            End Try
            If StoriesB < 0 Then
                'Quiet error
                tbStoriesB.Text = "0"
                tbStoriesB.SelectAll()
                StoriesB = 0
            Else
                ' A valid entry recalculates at once, so the total and Save button follow each
                ' keystroke.
                doCalculation()
            End If
        End If


    End Sub

    ''' <summary>
    ''' Same select-all behaviour for section C.
    ''' </summary>
    Private Sub tbStoriesC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbStoriesC.Click
        tbStoriesC.SelectAll()
    End Sub

    ''' <summary>
    ''' Select-all on entry mirrors the click handler above.
    ''' </summary>
    Private Sub tbStoriesC_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbStoriesC.Enter
        tbStoriesC.SelectAll()
    End Sub

    ''' <summary>
    ''' Applies the section story rules to section C. It uses the same shared warning flag and never
    ''' changes the entered value.
    ''' </summary>
    Private Sub tbStoriesC_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbStoriesC.LostFocus
        Try
            Select Case StructureType
                Case "Residential"
                    If Stories > 0 And StoriesC <> 0 Then
                        ' Residential, main count 1: section C must be exactly 1.
                        If Stories = 1 And StoriesC <> 1 Then
                            If ShowWarning Then
                                ShowWarning = False
                                theMessage = New frmMessage
                                theMessage.BannerText = "T Shaped Calculator"
                                theMessage.theMessage = "The number of stories does not match your selection in the Main Form."
                                Dim pt As Point = Me.PointToScreen(New System.Drawing.Point(0, 0))
                                Dim newx As Integer = (pt.X + Me.Width / 2) - (300 / 2)
                                Dim newy As Integer = (pt.Y + Me.Height / 2) - (300 / 2)

                                Dim uiPoint As New Point(newx, newy)

                                theMessage.StartPosition = FormStartPosition.Manual
                                theMessage.Location = uiPoint
                                theMessage.ShowDialog()
                                theMessage.Dispose()
                            End If
                        ElseIf Stories = 2 And StoriesC < 2 Then
                            ' Residential, main count 2: section C below 2 warns.
                            If ShowWarning Then
                                ShowWarning = False
                                theMessage = New frmMessage
                                theMessage.BannerText = "T Shaped Calculator"
                                theMessage.theMessage = "The number of stories does not match your selection in the Main Form."
                                Dim pt As Point = Me.PointToScreen(New System.Drawing.Point(0, 0))
                                Dim newx As Integer = (pt.X + Me.Width / 2) - (300 / 2)
                                Dim newy As Integer = (pt.Y + Me.Height / 2) - (300 / 2)

                                Dim uiPoint As New Point(newx, newy)

                                theMessage.StartPosition = FormStartPosition.Manual
                                theMessage.Location = uiPoint
                                theMessage.ShowDialog()
                                theMessage.Dispose()
                            End If
                        End If
                    End If
                ' Non-residential rules for section C follow the same 1, 2-to-4, 5-or-more mapping
                ' as the other sections.
                Case "NonResidential"
                    If Stories > 0 And StoriesC <> 0 Then
                        If Stories = 1 And StoriesC <> 1 Then
                            If ShowWarning Then
                                ShowWarning = False
                                theMessage = New frmMessage
                                theMessage.BannerText = "T Shaped Calculator"
                                theMessage.theMessage = "The number of stories does not match your selection in the Main Form."
                                Dim pt As Point = Me.PointToScreen(New System.Drawing.Point(0, 0))
                                Dim newx As Integer = (pt.X + Me.Width / 2) - (300 / 2)
                                Dim newy As Integer = (pt.Y + Me.Height / 2) - (300 / 2)

                                Dim uiPoint As New Point(newx, newy)

                                theMessage.StartPosition = FormStartPosition.Manual
                                theMessage.Location = uiPoint
                                theMessage.ShowDialog()
                                theMessage.Dispose()
                            End If
                        ElseIf Stories = 2 Then
                            ' With main count 2, only 2, 3 or 4 stories in section C pass.
                            If Not (StoriesC = 2 Or StoriesC = 3 Or StoriesC = 4) Then
                                If ShowWarning Then
                                    ShowWarning = False
                                    theMessage = New frmMessage
                                    theMessage.BannerText = "T Shaped Calculator"
                                    theMessage.theMessage = "The number of stories does not match your selection in the Main Form."
                                    Dim pt As Point = Me.PointToScreen(New System.Drawing.Point(0, 0))
                                    Dim newx As Integer = (pt.X + Me.Width / 2) - (300 / 2)
                                    Dim newy As Integer = (pt.Y + Me.Height / 2) - (300 / 2)

                                    Dim uiPoint As New Point(newx, newy)

                                    theMessage.StartPosition = FormStartPosition.Manual
                                    theMessage.Location = uiPoint
                                    theMessage.ShowDialog()
                                    theMessage.Dispose()
                                End If
                            End If
                        ElseIf Stories = 3 And StoriesC < 5 Then
                            ' Main count 3 with section C below 5 warns.
                            If ShowWarning Then
                                ShowWarning = False
                                theMessage = New frmMessage
                                theMessage.BannerText = "T Shaped Calculator"
                                theMessage.theMessage = "The number of stories does not match your selection in the Main Form."
                                Dim pt As Point = Me.PointToScreen(New System.Drawing.Point(0, 0))
                                Dim newx As Integer = (pt.X + Me.Width / 2) - (300 / 2)
                                Dim newy As Integer = (pt.Y + Me.Height / 2) - (300 / 2)

                                Dim uiPoint As New Point(newx, newy)

                                theMessage.StartPosition = FormStartPosition.Manual
                                theMessage.Location = uiPoint
                                theMessage.ShowDialog()
                                theMessage.Dispose()
                            End If
                        End If
                    End If
            End Select

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Parses section C's stories. This StoriesC field, not the box text, is what getNewData
    ''' stores.
    ''' </summary>
    Private Sub tbStoriesC_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbStoriesC.TextChanged
        If tbStoriesC.Text <> "." Then
            Try
                ' Non-numeric or empty text throws and is reset to "0" below.
                StoriesC = CDbl(tbStoriesC.Text)

            Catch ex As Exception
                'Quiet error
                tbStoriesC.Text = "0"
                tbStoriesC.SelectAll()
                StoriesC = 0
            End Try
            If StoriesC < 0 Then
                'Quiet error
                tbStoriesC.Text = "0"
                tbStoriesC.SelectAll()
                StoriesC = 0
            Else
                ' Each accepted non-negative value recalculates the total.
                doCalculation()
            End If
        End If


    End Sub

    ''' <summary>
    ''' Click selects all so a new length replaces the old one.
    ''' </summary>
    Private Sub tbLengthA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLengthA.Click
        tbLengthA.SelectAll()
    End Sub

    ''' <summary>
    ''' Validates LengthA against the other lengths when the box is left. A parse failure resets the
    ''' box to 0 without touching checking, while a failed cross-check resets it and clears
    ''' checking.
    ''' </summary>
    Private Sub tbLengthA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLengthA.LostFocus
        Try
            ' LostFocus parses again by itself, so a value typed while checking was True, when
            ' TextChanged did nothing, still reaches the field here.
            LengthA = CDbl(tbLengthA.Text)
            'Do this after were sure that LengthA is a double,
            Dim lengthsOK As Boolean = checkLengthA()
            If Not lengthsOK Then
                'Quiet error
                tbLengthA.Text = "0"
                tbLengthA.SelectAll()
                LengthA = 0
                ' Clearing checking lets the length and width TextChanged handlers parse
                ' keystrokes again after a rejection.
                checking = False
            End If
        Catch ex As Exception
            'Quiet error
            tbLengthA.Text = "0"
            tbLengthA.SelectAll()
            LengthA = 0
        End Try
        ' Runs even after a reset, so a rejected length drops the total to 0 and hides the Save
        ' button.
        doCalculation()
    End Sub

    ''' <summary>
    ''' Tracks LengthA while typing, without recalculating; the total is refreshed only in the
    ''' LostFocus handler.
    ''' </summary>
    Private Sub tbLengthA_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLengthA.TextChanged
        ' Skipping while checking is True keeps derived values written by checkLength from being
        ' re-parsed mid-check.
        If Not checking Then
            If tbLengthA.Text <> "." Then
                Try
                    LengthA = CDbl(tbLengthA.Text)

                Catch ex As Exception
                    'Quiet error
                    tbLengthA.Text = "0"
                    tbLengthA.SelectAll()
                    LengthA = 0
                End Try
                ' A negative length is reset to 0 at once; the cross-length rules wait until the
                ' box is left.
                If LengthA < 0 Then
                    'Quiet error
                    tbLengthA.Text = "0"
                    tbLengthA.SelectAll()
                    LengthA = 0
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Click selects all in the overall length box.
    ''' </summary>
    Private Sub tbLengthB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLengthB.Click
        tbLengthB.SelectAll()
    End Sub

    ''' <summary>
    ''' Validates LengthB, the overall length, when the box is left. If it has no value yet,
    ''' checkLength can fill it from LengthC plus the smaller of LengthA and LengthD.
    ''' </summary>
    Private Sub tbLengthB_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLengthB.LostFocus
        Try
            ' Re-parsed here rather than trusted from TextChanged, which may have skipped while
            ' checking was True.
            LengthB = CDbl(tbLengthB.Text)
            'Do this after were sure that LengthB is a double,
            Dim lengthsOK As Boolean = checkLengthB()
            If Not lengthsOK Then
                'Quiet error
                tbLengthB.Text = "0"
                tbLengthB.SelectAll()
                LengthB = 0
                ' Re-enables TextChanged parsing after the rejection.
                checking = False
            End If
        Catch ex As Exception
            'Quiet error
            tbLengthB.Text = "0"
            tbLengthB.SelectAll()
            LengthB = 0
        End Try
        ' Recalculates whether the value was accepted or reset, keeping the total in step with
        ' LengthB.
        doCalculation()
    End Sub

    ''' <summary>
    ''' Parses LengthB as typed unless a check is in progress; the total waits for LostFocus.
    ''' </summary>
    Private Sub tbLengthB_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLengthB.TextChanged
        If Not checking Then
            If tbLengthB.Text <> "." Then
                Try
                    LengthB = CDbl(tbLengthB.Text)

                Catch ex As Exception
                    'Quiet error
                    tbLengthB.Text = "0"
                    tbLengthB.SelectAll()
                    LengthB = 0
                End Try
                ' Negative values reset immediately to "0".
                If LengthB < 0 Then
                    'Quiet error
                    tbLengthB.Text = "0"
                    tbLengthB.SelectAll()
                    LengthB = 0
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Click selects all in the LengthC box.
    ''' </summary>
    Private Sub tbLengthC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLengthC.Click
        tbLengthC.SelectAll()
    End Sub

    ''' <summary>
    ''' Validates LengthC when the box is left. checkLength can also derive LengthC itself when it
    ''' is 0 and A, B and D are known.
    ''' </summary>
    Private Sub tbLengthC_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLengthC.LostFocus
        Try
            ' A fresh parse, so text entered while checking was True is still used.
            LengthC = CDbl(tbLengthC.Text)
            'Do this after were sure that LengthC is a double,
            Dim lengthsOK As Boolean = checkLengthC()
            If Not lengthsOK Then
                'Quiet error
                tbLengthC.Text = "0"
                tbLengthC.SelectAll()
                LengthC = 0
                ' Re-enables TextChanged parsing after a rejection.
                checking = False
            End If
        Catch ex As Exception
            'Quiet error
            tbLengthC.Text = "0"
            tbLengthC.SelectAll()
            LengthC = 0
        End Try
        ' Always recalculates, so a rejected LengthC zeroes the total.
        doCalculation()
    End Sub

    ''' <summary>
    ''' Parses LengthC as typed while no check is running.
    ''' </summary>
    Private Sub tbLengthC_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLengthC.TextChanged
        If Not checking Then
            If tbLengthC.Text <> "." Then
                Try
                    LengthC = CDbl(tbLengthC.Text)

                Catch ex As Exception
                    'Quiet error
                    tbLengthC.Text = "0"
                    tbLengthC.SelectAll()
                    LengthC = 0
                End Try
                ' Negative input resets at once.
                If LengthC < 0 Then
                    'Quiet error
                    tbLengthC.Text = "0"
                    tbLengthC.SelectAll()
                    LengthC = 0
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Click selects all in the LengthD box.
    ''' </summary>
    Private Sub tbLengthD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLengthD.Click
        tbLengthD.SelectAll()
    End Sub

    ''' <summary>
    ''' Validates LengthD when the box is left. LengthD is never derived; it only feeds the
    ''' min(LengthA, LengthD) term in checkLength and section C's area.
    ''' </summary>
    Private Sub tbLengthD_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLengthD.LostFocus
        Try
            ' A fresh parse, independent of whether TextChanged was skipping.
            LengthD = CDbl(tbLengthD.Text)
            'Do this after were sure that LengthD is a double,
            Dim lengthsOK As Boolean = checkLengthD()
            If Not lengthsOK Then
                'Quiet error
                tbLengthD.Text = "0"
                tbLengthD.SelectAll()
                LengthD = 0
                ' Re-enables TextChanged parsing after a rejection.
                checking = False
            End If
        Catch ex As Exception
            'Quiet error
            tbLengthD.Text = "0"
            tbLengthD.SelectAll()
            LengthD = 0
        End Try
        ' Recalculates in every path, so section C's area reflects the value just kept or reset.
        doCalculation()
    End Sub

    ''' <summary>
    ''' Parses LengthD as typed while checking is False.
    ''' </summary>
    Private Sub tbLengthD_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLengthD.TextChanged
        If Not checking Then
            If tbLengthD.Text <> "." Then
                Try
                    LengthD = CDbl(tbLengthD.Text)

                Catch ex As Exception
                    'Quiet error
                    tbLengthD.Text = "0"
                    tbLengthD.SelectAll()
                    LengthD = 0
                End Try
                ' Negative input resets at once.
                If LengthD < 0 Then
                    'Quiet error
                    tbLengthD.Text = "0"
                    tbLengthD.SelectAll()
                    LengthD = 0
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Click selects all in the WidthA box.
    ''' </summary>
    Private Sub tbWidthA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbWidthA.Click
        tbWidthA.SelectAll()
    End Sub

    ''' <summary>
    ''' Validates the full width. Unlike B, C and D, a zero or negative WidthA is rejected outright
    ''' without calling checkWidth, so WidthA can only be derived when another width box loses
    ''' focus.
    ''' </summary>
    Private Sub tbWidthA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbWidthA.LostFocus
        Try
            ' Parsed here so the zero test below sees the current text.
            WidthA = CDbl(tbWidthA.Text)

            Dim widthOK As Boolean
            If WidthA > 0 Then
                widthOK = checkWidth()
            Else
                widthOK = False
            End If

            ' Rejection resets only this box; the other widths keep their values.
            If Not widthOK Then
                'Quiet error
                tbWidthA.Text = "0"
                tbWidthA.SelectAll()
                WidthA = 0
                ' Re-enables TextChanged parsing after the rejection.
                checking = False
            End If
        Catch ex As Exception
            'Quiet error
            tbWidthA.Text = "0"
            tbWidthA.SelectAll()
            WidthA = 0
        End Try
        ' Recalculates in every path; WidthA itself is not part of any section's area.
        doCalculation()
    End Sub

    ''' <summary>
    ''' Parses WidthA as typed while no check is running.
    ''' </summary>
    Private Sub tbWidthA_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbWidthA.TextChanged
        If Not checking Then
            If tbWidthA.Text <> "." Then
                Try
                    WidthA = CDbl(tbWidthA.Text)

                Catch ex As Exception
                    'Quiet error
                    tbWidthA.Text = "0"
                    tbWidthA.SelectAll()
                    WidthA = 0
                End Try
                ' Negative input resets at once.
                If WidthA < 0 Then
                    'Quiet error
                    tbWidthA.Text = "0"
                    tbWidthA.SelectAll()
                    WidthA = 0
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Click selects all in the WidthB box.
    ''' </summary>
    Private Sub tbWidthB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbWidthB.Click
        tbWidthB.SelectAll()
    End Sub

    ''' <summary>
    ''' Validates WidthB, which is section A's width in doCalculation, against the other widths. A
    ''' zero WidthB reaches checkWidth and can be derived there.
    ''' </summary>
    Private Sub tbWidthB_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbWidthB.LostFocus
        Try
            WidthB = CDbl(tbWidthB.Text)
            'Do this after were sure that WidthB is a double,
            Dim widthOK As Boolean = checkWidth()
            If Not widthOK Then
                'Quiet error
                tbWidthB.Text = "0"
                tbWidthB.SelectAll()
                WidthB = 0
                ' Re-enables TextChanged parsing after a rejection.
                checking = False
            End If
        Catch ex As Exception
            'Quiet error
            tbWidthB.Text = "0"
            tbWidthB.SelectAll()
            WidthB = 0
        End Try
        ' Recalculates in every path, so section A's area follows the value just kept or reset.
        doCalculation()
    End Sub

    ''' <summary>
    ''' Parses WidthB as typed while checking is False.
    ''' </summary>
    Private Sub tbWidthB_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbWidthB.TextChanged
        If Not checking Then
            If tbWidthB.Text <> "." Then
                Try
                    WidthB = CDbl(tbWidthB.Text)

                Catch ex As Exception
                    'Quiet error
                    tbWidthB.Text = "0"
                    tbWidthB.SelectAll()
                    WidthB = 0
                End Try
                ' Negative input resets at once.
                If WidthB < 0 Then
                    'Quiet error
                    tbWidthB.Text = "0"
                    tbWidthB.SelectAll()
                    WidthB = 0
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Click selects all in the WidthC box.
    ''' </summary>
    Private Sub tbWidthC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbWidthC.Click
        tbWidthC.SelectAll()
    End Sub

    ''' <summary>
    ''' Validates WidthC, which is section B's width in doCalculation, against the other widths.
    ''' </summary>
    Private Sub tbWidthC_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbWidthC.LostFocus
        Try
            WidthC = CDbl(tbWidthC.Text)
            'Do this after were sure that WidthC is a double,
            Dim widthOK As Boolean = checkWidth()
            If Not widthOK Then
                'Quiet error
                tbWidthC.Text = "0"
                tbWidthC.SelectAll()
                WidthC = 0
                ' Re-enables TextChanged parsing after a rejection.
                checking = False
            End If
        Catch ex As Exception
            'Quiet error
            tbWidthC.Text = "0"
            tbWidthC.SelectAll()
            WidthC = 0
        End Try
        ' Always recalculates, so section B's area follows WidthC.
        doCalculation()
    End Sub

    ''' <summary>
    ''' Parses WidthC as typed while no check is running.
    ''' </summary>
    Private Sub tbWidthC_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbWidthC.TextChanged
        If Not checking Then
            If tbWidthC.Text <> "." Then
                Try
                    WidthC = CDbl(tbWidthC.Text)

                Catch ex As Exception
                    'Quiet error
                    tbWidthC.Text = "0"
                    tbWidthC.SelectAll()
                    WidthC = 0
                End Try
                ' Negative input resets at once.
                If WidthC < 0 Then
                    'Quiet error
                    tbWidthC.Text = "0"
                    tbWidthC.SelectAll()
                    WidthC = 0
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Click selects all in the WidthD box.
    ''' </summary>
    Private Sub tbWidthD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbWidthD.Click
        tbWidthD.SelectAll()
    End Sub

    ''' <summary>
    ''' Validates WidthD, which is section C's width, against the other widths.
    ''' </summary>
    Private Sub tbWidthD_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbWidthD.LostFocus
        Try
            WidthD = CDbl(tbWidthD.Text)
            'Do this after were sure that WidthD is a double,
            Dim widthOK As Boolean = checkWidth()
            If Not widthOK Then
                'Quiet error
                tbWidthD.Text = "0"
                tbWidthD.SelectAll()
                WidthD = 0
                ' Re-enables TextChanged parsing after a rejection.
                checking = False
            End If
        Catch ex As Exception
            'Quiet error
            tbWidthD.Text = "0"
            tbWidthD.SelectAll()
            WidthD = 0
        End Try
        ' Recalculates in every path, so section C's area follows WidthD.
        doCalculation()
    End Sub

    ''' <summary>
    ''' Parses WidthD as typed while checking is False.
    ''' </summary>
    Private Sub tbWidthD_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbWidthD.TextChanged
        If Not checking Then
            If tbWidthD.Text <> "." Then
                Try
                    WidthD = CDbl(tbWidthD.Text)

                Catch ex As Exception
                    'Quiet error
                    tbWidthD.Text = "0"
                    tbWidthD.SelectAll()
                    WidthD = 0
                End Try
                ' Negative input resets at once.
                If WidthD < 0 Then
                    'Quiet error
                    tbWidthD.Text = "0"
                    tbWidthD.SelectAll()
                    WidthD = 0
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns False when the widths cannot form the T: a part at least as wide as WidthA, two
    ''' parts summing to WidthA or more, or all four filled but A not equal to B + C + D. Zero
    ''' widths count as not yet entered. When the rules pass and exactly one width is 0, that width
    ''' is filled in from the others.
    ''' </summary>
    Private Function checkWidth() As Boolean
        Dim ret As Boolean = True

        Try
            ' All four boxes are re-read, so text typed while TextChanged was skipping is
            ' included. Any box CDbl cannot convert ends in the catch and a False result.
            WidthA = CDbl(tbWidthA.Text)
            WidthB = CDbl(tbWidthB.Text)
            WidthC = CDbl(tbWidthC.Text)
            WidthD = CDbl(tbWidthD.Text)

            ' Set before derived widths are written back, so the TextChanged handlers of those
            ' boxes leave the fields alone.
            checking = True
            If WidthA > 0 And WidthB > 0 And WidthC > 0 And WidthD > 0 Then
                ' Compared as Decimal so that sums such as 10.1 + 14.9 + 15 match 40 exactly,
                ' rather than differing by binary rounding in Double.
                If CDec(WidthA) <> (CDec(WidthD) + CDec(WidthB) + CDec(WidthC)) Then
                    'Something's wrong
                    ret = False
                End If
                ' With all four filled, no single part may reach WidthA. For example, A 40 with B
                ' 40 fails even if the sum happened to match.
                If (WidthD >= WidthA) Or (WidthB >= WidthA) Or (WidthC >= WidthA) Then
                    'Something's wrong
                    'Quiet error
                    ret = False
                End If

            End If
            'WidthB, WidthC, WidthD and WidthA math breakers
            If WidthA > 0 AndAlso WidthD > 0 AndAlso WidthD >= WidthA Then
                'Something's wrong
                'Quiet error
                ret = False
            End If
            ' These single-part rules apply as soon as WidthA and that one part are entered,
            ' before the full set is filled in.
            If WidthB > 0 AndAlso WidthA > 0 AndAlso WidthB >= WidthA Then
                'Something's wrong
                'Quiet error
                ret = False
            End If
            ' WidthC alone must stay below WidthA.
            If WidthC > 0 AndAlso WidthA > 0 AndAlso WidthC >= WidthA Then
                'Something's wrong
                'Quiet error
                ret = False
            End If
            'Cross breakers
            If WidthA > 0 AndAlso WidthB > 0 AndAlso WidthC > 0 AndAlso WidthC + WidthB >= WidthA Then
                'Something's wrong
                'Quiet error
                ret = False
            End If
            ' Any two parts together must also stay below WidthA, so the third derived part always
            ' comes out positive.
            If WidthA > 0 AndAlso WidthC > 0 AndAlso WidthD > 0 AndAlso WidthD + WidthC >= WidthA Then
                'Something's wrong
                'Quiet error
                ret = False
            End If
            ' WidthB plus WidthD must stay below WidthA; the checks above cover the other two
            ' pairs.
            If WidthA > 0 AndAlso WidthB > 0 AndAlso WidthD > 0 AndAlso WidthB + WidthD >= WidthA Then
                'Something's wrong
                'Quiet error
                ret = False
            End If

            ' Derivation runs only after every rule has passed, and fills at most the one width
            ' that is still 0. For example, B 10, C 15 and D 15 with A at 0 give WidthA = 40.
            If ret Then
                'Check to see what widths, if any, need updating
                If WidthD > 0 And WidthB > 0 And WidthC > 0 And WidthA = 0 Then
                    'Update WidthA
                    WidthA = WidthD + WidthB + WidthC
                    ' Writing the box while checking is True keeps the TextChanged handler from
                    ' re-parsing the derived value.
                    tbWidthA.Text = WidthA
                End If
                ' With A 40, B 10 and D 15 known, WidthC = 40 - 25 = 15. The pair rule above
                ' already ensured the result is positive.
                If WidthA > 0 And WidthB > 0 And WidthD > 0 And WidthC = 0 Then
                    'Update WidthC
                    WidthC = WidthA - (WidthD + WidthB)
                    tbWidthC.Text = WidthC
                End If
                ' With A 40, C 15 and D 15 known, WidthB = 40 - 30 = 10.
                If WidthA > 0 And WidthC > 0 And WidthD > 0 And WidthB = 0 Then
                    'Update WidthB
                    WidthB = WidthA - (WidthD + WidthC)
                    tbWidthB.Text = WidthB
                End If
                ' With A 40, B 10 and C 15 known, WidthD = 40 - 25 = 15.
                If WidthB > 0 And WidthC > 0 And WidthA > 0 And WidthD = 0 Then
                    'Update WidthD
                    WidthD = WidthA - (WidthB + WidthC)
                    tbWidthD.Text = WidthD
                End If

            End If
        Catch ex As Exception
            'Quiet error
            ret = False
        End Try
        ' The caller resets its own box when this returns False; the other width boxes are left as
        ' they are.
        Return ret
    End Function

    ''' <summary>
    ''' Uses the current length fields without re-reading the boxes. It requires LengthB = LengthC +
    ''' min(LengthA, LengthD) once all four are known, and requires A, C and D each below B. It can
    ''' derive LengthB or LengthC when exactly that one is 0.
    ''' </summary>
    Private Function checkLength() As Boolean
        Dim ret As Boolean = True
        ' Set before any derived length is written to its box, so that box's TextChanged does not
        ' re-parse.
        checking = True
        ' Zero means not entered, so the sum rule applies only once all four lengths are positive.
        If LengthA > 0 And LengthB > 0 And LengthC > 0 And LengthD > 0 Then
            'All lengths are filled in, check they add up correctly
            If CDec(LengthB) <> (CDec(LengthC) + CDec(Math.Min(LengthA, LengthD))) Then
                'Something's wrong
                ret = False
            End If
            ' With all four filled, no part may reach the overall length, even if the sum rule
            ' passed.
            If LengthA >= LengthB OrElse LengthC >= LengthB OrElse LengthD >= LengthB Then
                'Can't have aspects of the Shape longer than the whole thing
                'Quiet error
                ret = False
            End If
        End If
        ' These single-part rules apply as soon as LengthB and that part are entered.
        If LengthA > 0 AndAlso LengthB > 0 AndAlso LengthA >= LengthB Then
            'Can't have aspects of the Shape longer than the whole thing
            'Quiet error
            ret = False
        End If
        ' LengthC alone must stay below LengthB.
        If LengthC > 0 AndAlso LengthB > 0 AndAlso LengthC >= LengthB Then
            'Can't have aspects of the Shape longer than the whole thing
            'Quiet error
            ret = False
        End If
        ' LengthD alone must stay below LengthB.
        If LengthD > 0 AndAlso LengthB > 0 AndAlso LengthD >= LengthB Then
            'Can't have aspects of the Shape longer than the whole thing
            'Quiet error
            ret = False
        End If
        ' Derivation uses the smaller of LengthA and LengthD. For example, A 20, D 25 and C 30
        ' with B at 0 give LengthB = 30 + 20 = 50. With B 50, A 20 and D 25, LengthC = 50 - 20 =
        ' 30.
        If ret Then
            'Check to see what lengths, if any, need updating
            If LengthA > 0 And LengthC > 0 And LengthD > 0 And LengthB = 0 Then
                'Update LengthB
                LengthB = LengthC + (Math.Min(LengthA, LengthD))
                ' Writing the box while checking is True keeps the derived value from being
                ' re-parsed by TextChanged.
                tbLengthB.Text = LengthB
            End If
            If LengthA > 0 And LengthB > 0 And LengthD > 0 And LengthC = 0 Then
                'Update LengthC
                LengthC = LengthB - (Math.Min(LengthA, LengthD))
                tbLengthC.Text = LengthC
            End If

        End If
        ' Only LengthB and LengthC are ever derived; LengthA and LengthD must always be typed.
        Return ret
    End Function
    ''' <summary>
    ''' Rejects a negative LengthA and otherwise defers to checkLength. LengthA is already parsed by
    ''' the caller, so no conversion happens here.
    ''' </summary>
    Private Function checkLengthA() As Boolean
        Dim ret As Boolean = True

        ' Set even on the negative path, so the caller's reset of the box happens while
        ' TextChanged is skipping.
        checking = True
        If LengthA < 0 Then
            'Something's wrong
            ret = False
        Else
            'Check to make sure the addition works for all lengths
            ret = checkLength()
        End If

        Return ret
    End Function
    ''' <summary>
    ''' Same pattern for LengthB: a negative value is rejected, anything else goes to the full
    ''' cross-check.
    ''' </summary>
    Private Function checkLengthB() As Boolean
        Dim ret As Boolean = True

        ' Set before any box text changes, as in checkLengthA.
        checking = True
        If LengthB < 0 Then
            'Something's wrong
            ret = False
        Else
            'Check to make sure the addition works for all lengths
            ret = checkLength()
        End If

        Return ret
    End Function
    ''' <summary>
    ''' Same pattern for LengthC.
    ''' </summary>
    Private Function checkLengthC() As Boolean
        Dim ret As Boolean = True

        ' Set before any box text changes.
        checking = True
        If LengthC < 0 Then
            'Something's wrong
            ret = False
        Else
            'Check to make sure the addition works for all lengths
            ret = checkLength()
        End If
        Return ret
    End Function
    ''' <summary>
    ''' Same pattern for LengthD.
    ''' </summary>
    Private Function checkLengthD() As Boolean
        Dim ret As Boolean = True

        ' Set before any box text changes.
        checking = True
        If LengthD < 0 Then
            'Something's wrong
            ret = False
        Else
            'Check to make sure the addition works for all lengths
            ret = checkLength()
        End If
        Return ret
    End Function
    ''' <summary>
    ''' Computes each section's area as length times width times stories and shows the sum. The
    ''' total is shown, and Save offered, only when every section's area is above 0.
    ''' </summary>
    Private Sub doCalculation()
        Try
            Dim total As Double = 0
            Dim SqFtA As Double = 0
            Dim SqFtB As Double = 0
            Dim SqFtC As Double = 0

            ' Section A uses LengthA with WidthB, section B uses LengthB with WidthC, and section
            ' C uses LengthD with WidthD; LengthC and WidthA enter only through the validation
            ' rules. For example, 20×10×1 = 200, 50×15×2 = 1500 and 20×10×1 = 200.
            SqFtA = (LengthA * WidthB * StoriesA)
            SqFtB = (LengthB * WidthC * StoriesB)
            SqFtC = (LengthD * WidthD * StoriesC)

            'Round to two decimal places
            SqFtA = Math.Round(SqFtA, 2)
            ' Math.Round with no mode rounds midpoints to the even digit, so each area is rounded
            ' on its own before the sum.
            SqFtB = Math.Round(SqFtB, 2)
            SqFtC = Math.Round(SqFtC, 2)

            ' With the example above, the total is 200 + 1500 + 200 = 1900.
            total = SqFtA + SqFtB + SqFtC

            ' Any section with zero length, width or stories hides Save, so an incomplete shape
            ' cannot be stored.
            If SqFtA > 0 And SqFtB > 0 And SqFtC > 0 Then
                ' The Double is converted to text implicitly, with no fixed number of decimal
                ' places.
                lbTotalSqFt.Text = total
                btSave.Visible = True
            Else
                lbTotalSqFt.Text = "0"
                btSave.Visible = False
            End If
        Catch ex As Exception
            ' Unlike Load and getNewData, a failure here is only logged; no message is shown, and
            ' the label and button keep their last state.
            Dim nvc As New NameValueCollection
            nvc.Add("Form Name", Me.Name)
            nvc.Add("Date / Time", Now)
            nvc.Add("Stack Trace", ex.StackTrace)
            nvc.Add("The Source", ex.Source)
            ErrorWriter.Publish(ex, nvc)
        End Try

    End Sub

    ''' <summary>
    ''' Saves the boxes into TheTShape and hides the form only when that succeeded. On failure the
    ''' form stays open after the error message.
    ''' </summary>
    Private Sub btSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSave.Click
        getNewData()
        If didSave Then
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Discards any entry by clearing TheTShape and hiding, leaving didSave as it was.
    ''' </summary>
    Private Sub btClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btClose.Click
        TheTShape = Nothing
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Copies every box into TheTShape. Boxes are converted implicitly from String to Double, so a
    ''' blank or non-numeric box throws, lands in the catch and leaves didSave False. A TheTShape of
    ''' Nothing fails the same way.
    ''' </summary>
    Private Sub getNewData()
        Dim SectionC As Double
        Dim DescriptionA, DescriptionB, DescriptionC As String
        Dim theLengthA, theLengthB, theLengthC, theLengthD As Double
        Dim theStoriesA, theStoriesB As Double
        Dim theWidthA, theWidthB, theWidthC, theWidthD As Double
        Try
            theStoriesA = tbStoriesA.Text
            theStoriesB = tbStoriesB.Text
            ' SectionC is converted from tbStoriesC only for this check, so a bad box still fails
            ' the save. The stored StoriesC comes from the field kept by tbStoriesC_TextChanged.
            SectionC = tbStoriesC.Text
            theLengthA = tbLengthA.Text
            theLengthB = tbLengthB.Text
            theLengthC = tbLengthC.Text
            theLengthD = tbLengthD.Text
            theWidthA = tbWidthA.Text
            theWidthB = tbWidthB.Text
            theWidthC = tbWidthC.Text
            theWidthD = tbWidthD.Text

            ' Blank or whitespace-only descriptions fall back to fixed labels for the three
            ' sections.
            If tbDescriptionA.Text.Trim.Length <> 0 Then
                DescriptionA = tbDescriptionA.Text
            Else
                DescriptionA = "West Wing"
            End If
            If tbDescriptionB.Text.Trim.Length <> 0 Then
                DescriptionB = tbDescriptionB.Text
            Else
                DescriptionB = "Middle Wing"
            End If
            If tbDescriptionC.Text.Trim.Length <> 0 Then
                DescriptionC = tbDescriptionC.Text
            Else
                DescriptionC = "East Wing"
            End If

            ' A fresh GUID is assigned on every save, replacing any id the shape had when the form
            ' loaded.
            TheTShape.TShapeID = Guid.NewGuid.ToString
            TheTShape.LengthA = theLengthA
            TheTShape.LengthB = theLengthB
            TheTShape.LengthC = theLengthC
            TheTShape.LengthD = theLengthD
            TheTShape.WidthA = theWidthA
            TheTShape.WidthB = theWidthB
            TheTShape.WidthC = theWidthC
            TheTShape.WidthD = theWidthD
            TheTShape.StoriesA = theStoriesA
            TheTShape.StoriesB = theStoriesB
            ' Taken from the StoriesC field rather than from the converted SectionC value read
            ' above.
            TheTShape.StoriesC = StoriesC
            TheTShape.DescriptionA = DescriptionA
            TheTShape.DescriptionB = DescriptionB
            TheTShape.DescriptionC = DescriptionC
            ' Reached only after every assignment succeeds; btSave_Click and FormClosing both
            ' depend on this flag.
            didSave = True
        Catch ex As Exception
            Dim nvc As New NameValueCollection
            nvc.Add("Form Name", Me.Name)
            nvc.Add("Date / Time", Now)
            nvc.Add("Stack Trace", ex.StackTrace)
            nvc.Add("The Source", ex.Source)
            ErrorWriter.Publish(ex, nvc)
            ' Left False so the form stays open and a later close still clears TheTShape.
            didSave = False
            theMessage = New frmMessage
            theMessage.BannerText = "T Shaped Calculator"
            theMessage.theMessage = "There was an error, please try again."
            Dim pt As Point = Me.PointToScreen(New System.Drawing.Point(0, 0))
            Dim newx As Integer = (pt.X + Me.Width / 2) - (300 / 2)
            Dim newy As Integer = (pt.Y + Me.Height / 2) - (300 / 2)

            Dim uiPoint As New Point(newx, newy)

            theMessage.StartPosition = FormStartPosition.Manual
            theMessage.Location = uiPoint
            theMessage.ShowDialog()
            theMessage.Dispose()
        End Try

    End Sub
End Class
