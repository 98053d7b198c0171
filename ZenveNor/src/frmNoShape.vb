' Collects one manually typed total square footage and stores it, with a fresh ID and a fixed
' description, in the public NoShapeSelected object that the calling code reads. The form is
' hidden rather than closed, so its fields stay readable. After hiding, NoShapeSelected set to
' Nothing means the user backed out, while didSave tells whether Save succeeded. Input is filtered
' as it is typed. Parse failures on load or save are published through ErrorWriter and reported in
' a dialog placed over the form.
Imports Microsoft.ApplicationBlocks.ExceptionManagement
Imports System.Collections.Specialized

Public Class frmNoShape
    Private totalSqFt As Double

    Public NumberOfStories As Integer
    Public StructureType As String
    Public NoShapeSelected As New BELMETEC.CALMEVIO.BELMETEC.NoShape
    Public Stories As Integer
    Private didSave As Boolean
    Private ManualSqFt As Double
    Private theMessage As frmMessage
    Private ShowWarning As Boolean


    ''' <summary>
    ''' Until a save succeeds, a close request is turned into hide-and-discard, so the caller sees
    ''' Nothing. After a successful save, the close proceeds normally.
    ''' </summary>
    Private Sub frmNoShape_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not didSave Then
            e.Cancel = True
            Me.NoShapeSelected = Nothing
            Me.Hide()
        End If

    End Sub

    ''' <summary>
    ''' Resets the save and warning flags, then shows any square footage already held by
    ''' NoShapeSelected.
    ''' </summary>
    Private Sub frmNoShape_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

        didSave = False
        ShowWarning = True

        Try


            If Not (Me.NoShapeSelected Is Nothing) Then
                tbTotalSquareFootage.Text = NoShapeSelected.TotalSqFt
            End If

        Catch ex As Exception
            Dim additionalInfo As New NameValueCollection
            additionalInfo.Add("Form Name", Me.Name)
            additionalInfo.Add("Date / Time", Now)
            additionalInfo.Add("Stack Trace", ex.StackTrace)
            additionalInfo.Add("The Source", ex.Source)
            ErrorWriter.Publish(ex, additionalInfo)

            theMessage = New frmMessage
            theMessage.BannerText = "Manual Square Footage Entry"
            theMessage.theMessage = "There was an error, please try again."
            Dim rect As Drawing.Point = Me.PointToScreen(New Point(0, 0))
            ' Places the message's top-left corner 150 pixels left of and above the form's centre.
            ' For a form at screen point (100, 100) sized 600 by 400, the centre is (400, 300), so
            ' the corner lands at (250, 150).
            Dim screenTopLeftX As Integer = (rect.X + Me.Width / 2) - (300 / 2)
            Dim screenTopLeftY As Integer = (rect.Y + Me.Height / 2) - (300 / 2)
            Dim topLeftPoint As New Point(screenTopLeftX, screenTopLeftY)
            theMessage.StartPosition = FormStartPosition.Manual
            theMessage.Location = topLeftPoint
            theMessage.ShowDialog()
            theMessage.Dispose()
            Me.Close()

        End Try
    End Sub



    Private Sub tbTotalSquareFootage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbTotalSquareFootage.Click
        tbTotalSquareFootage.SelectAll()
    End Sub
    Private Sub tbTotalSquareFootage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbTotalSquareFootage.TextChanged
        ' A lone "." is let through so a decimal can be started. Whitespace-only text is never
        ' ".", so the condition is true for any text other than ".".
        If tbTotalSquareFootage.Text <> "." Or tbTotalSquareFootage.Text.Trim.Length = 0 Then
            Try
                Dim i As New Double
                ' Empty, non-numeric or negative text is replaced by "0" and selected, so the next
                ' keystroke overwrites it; for example, "-5" becomes "0". The reassignment raises
                ' this handler again, but "0" parses cleanly.
                i = CDbl(tbTotalSquareFootage.Text)
                If i < 0 Then
                    Throw New Exception()
                End If
            Catch ex As Exception
                tbTotalSquareFootage.Text = "0"
                tbTotalSquareFootage.SelectAll()
            End Try
        End If
    End Sub
    Private Sub btClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btClose.Click
        ' Discarding the object signals cancellation to the caller; didSave is left as it was.
        Me.NoShapeSelected = Nothing
        Me.Hide()
    End Sub

    Private Sub btSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSave.Click
        Me.getNewData()
        ' The form stays open when parsing failed, so the user can correct the value.
        If didSave Then
            Me.Hide()
        End If
    End Sub
    Private Sub getNewData()
        Try

            Dim theSqFt As Double = CDbl(tbTotalSquareFootage.Text)
            Dim theUnderInsuredType As String = "NoShape"
            Dim theDesc As String = "Main Structure"
            ' Each successful save replaces the ID with a new GUID, so saving twice yields two
            ' different IDs.
            NoShapeSelected.NoShapeID = Guid.NewGuid.ToString
            NoShapeSelected.TotalSqFt = theSqFt
            NoShapeSelected.Description = theDesc
            didSave = True

        Catch ex As Exception
            Dim additionalInfo As New NameValueCollection
            additionalInfo.Add("Form Name", Me.Name)
            additionalInfo.Add("Date / Time", Now)
            additionalInfo.Add("Stack Trace", ex.StackTrace)
            additionalInfo.Add("The Source", ex.Source)
            ErrorWriter.Publish(ex, additionalInfo)

            ' Clearing the flag keeps the form from hiding after Save and keeps a later close
            ' cancelled. A lone "." left by the text filter ends up here.
            didSave = False
            theMessage = New frmMessage
            theMessage.BannerText = "Square Shaped Calculator"
            theMessage.theMessage = "There was an error, please try again."
            Dim rect As Drawing.Point = Me.PointToScreen(New Point(0, 0))
            Dim screenTopLeftX As Integer = (rect.X + Me.Width / 2) - (300 / 2)
            Dim screenTopLeftY As Integer = (rect.Y + Me.Height / 2) - (300 / 2)
            Dim topLeftPoint As New Point(screenTopLeftX, screenTopLeftY)
            theMessage.StartPosition = FormStartPosition.Manual
            theMessage.Location = topLeftPoint
            theMessage.ShowDialog()
            theMessage.Dispose()

        End Try
    End Sub
End Class
