Imports BELMETEC.CALMEVIO.BELMETEC

''' <summary>
''' U-shaped footprint, the twin of frmLShaped and frmTShaped. Left and right elements run their
''' full lengths (LengthA by WidthB, LengthD by WidthD); the middle element spans WidthC and is as
''' long as the shorter of LengthA - LengthB and LengthD - LengthC; the triangle-shaped area counts
''' half its rectangle. frmSquareFootCalculator totals a saved shape the same way.
''' </summary>
Public Class frmUShaped
    ''' <summary>
    ''' Save fills this object in place. Close (No Save) and an unsaved close set it to Nothing.
    ''' </summary>
    Public TheUShape As New BELMETEC.CALMEVIO.BELMETEC.UShape
    Public Stories As Integer
    Public StructureType As String
    Private didSave As Boolean
    Private ShowWarning As Boolean
    Private theMessage As frmMessage

    Private Sub frmUShaped_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        didSave = False
        ShowWarning = True
        Try
            If TheUShape IsNot Nothing Then
                With TheUShape
                    tbLengthA.Text = .LengthA : tbLengthB.Text = .LengthB : tbLengthC.Text = .LengthC : tbLengthD.Text = .LengthD
                    tbWidthA.Text = .WidthA : tbWidthB.Text = .WidthB : tbWidthC.Text = .WidthC : tbWidthD.Text = .WidthD
                    tbStoriesA.Text = .StoriesA : tbStoriesB.Text = .StoriesB : tbStoriesC.Text = .StoriesC
                    tbInnerLength.Text = .InnerLength : tbInnerWidth.Text = .InnerWidth : tbInnerStories.Text = .InnerStories
                    tbDescriptionA.Text = .DescriptionA : tbDescriptionB.Text = .DescriptionB : tbDescriptionC.Text = .DescriptionC
                End With
            End If
            doCalculation()
        Catch ex As Exception
            publishError(ex)
            showMessage("There was an error, please try again.")
        End Try
    End Sub

    ''' <summary>
    ''' Unless a save has succeeded, closing is cancelled and the form is only hidden with
    ''' TheUShape cleared, as Close (No Save) does.
    ''' </summary>
    Private Sub frmUShaped_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If didSave = False Then
            e.Cancel = True
            TheUShape = Nothing
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' A box that is empty, negative or not a number counts as 0.
    ''' </summary>
    Private Function num(ByVal tb As TextBox) As Double
        Dim d As Double
        If Double.TryParse(tb.Text, d) AndAlso d > 0 Then Return d
        Return 0
    End Function

    Private Sub dimension_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLengthA.TextChanged, tbLengthB.TextChanged, tbLengthC.TextChanged, tbLengthD.TextChanged, _
        tbWidthA.TextChanged, tbWidthB.TextChanged, tbWidthC.TextChanged, tbWidthD.TextChanged, tbStoriesA.TextChanged, tbStoriesB.TextChanged, tbStoriesC.TextChanged, _
        tbInnerLength.TextChanged, tbInnerWidth.TextChanged, tbInnerStories.TextChanged
        doCalculation()
    End Sub

    Private Sub box_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLengthA.Enter, tbLengthB.Enter, tbLengthC.Enter, tbLengthD.Enter, _
        tbWidthA.Enter, tbWidthB.Enter, tbWidthC.Enter, tbWidthD.Enter, tbStoriesA.Enter, tbStoriesB.Enter, tbStoriesC.Enter, tbInnerLength.Enter, tbInnerWidth.Enter, tbInnerStories.Enter
        CType(sender, TextBox).SelectAll()
    End Sub

    ''' <summary>
    ''' Same story check as the L and T forms: warns once per load when an element's stories do
    ''' not fit the number of stories chosen on the main form.
    ''' </summary>
    Private Sub stories_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbStoriesA.LostFocus, tbStoriesB.LostFocus, tbStoriesC.LostFocus
        Dim s As Double = num(sender)
        If ShowWarning = False Or Stories <= 0 Or s = 0 Then Exit Sub
        Dim mismatch As Boolean = False
        Select Case StructureType
            Case "Residential"
                mismatch = (Stories = 1 And s <> 1) Or (Stories = 2 And s < 2)
            Case "NonResidential"
                mismatch = (Stories = 1 And s <> 1) Or (Stories = 2 And s <> 2 And s <> 3 And s <> 4) Or (Stories = 3 And s < 5)
        End Select
        If mismatch Then
            ShowWarning = False
            showMessage("The number of stories does not match your selection in the Main Form.")
        End If
    End Sub

    ''' <summary>
    ''' Each element is rounded to 2 decimals before adding. Save is offered only while the left,
    ''' middle and right elements all have a positive area and the inner lengths and total width
    ''' fit (a total width of 0 is derived on save).
    ''' </summary>
    Private Sub doCalculation()
        Dim middle As Double = Math.Min(num(tbLengthA) - num(tbLengthB), num(tbLengthD) - num(tbLengthC))
        Dim A As Double = Math.Round(num(tbLengthA) * num(tbWidthB) * num(tbStoriesA), 2)
        Dim B As Double = Math.Round(middle * num(tbWidthC) * num(tbStoriesB), 2)
        Dim C As Double = Math.Round(num(tbLengthD) * num(tbWidthD) * num(tbStoriesC), 2)
        Dim T As Double = Math.Round(num(tbInnerLength) * num(tbInnerWidth) * num(tbInnerStories), 2) / 2
        Dim fits As Boolean = num(tbWidthA) = 0 Or CDec(num(tbWidthA)) = CDec(num(tbWidthB)) + CDec(num(tbWidthC)) + CDec(num(tbWidthD))
        lbLengthMiddle.Text = middle
        lbCheck.Text = If(fits, "", "Total width must equal the three element widths.")
        If A > 0 And B > 0 And C > 0 And fits Then
            lbTotalSqFt.Text = A + B + C + T
            btSave.Visible = True
        Else
            lbTotalSqFt.Text = "0"
            btSave.Visible = False
        End If
    End Sub

    Private Sub btClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btClose.Click
        TheUShape = Nothing
        Me.Hide()
    End Sub

    Private Sub btSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSave.Click
        getNewData()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Every save assigns a fresh ID. Blank descriptions default to the wing names.
    ''' </summary>
    Private Sub getNewData()
        Try
            With TheUShape
                .UShapeID = Guid.NewGuid.ToString
                .LengthA = num(tbLengthA) : .LengthB = num(tbLengthB) : .LengthC = num(tbLengthC) : .LengthD = num(tbLengthD)
                .WidthB = num(tbWidthB) : .WidthC = num(tbWidthC) : .WidthD = num(tbWidthD)
                .WidthA = If(num(tbWidthA) > 0, num(tbWidthA), .WidthB + .WidthC + .WidthD)
                .StoriesA = num(tbStoriesA) : .StoriesB = num(tbStoriesB) : .StoriesC = num(tbStoriesC)
                .InnerLength = num(tbInnerLength) : .InnerWidth = num(tbInnerWidth) : .InnerStories = num(tbInnerStories)
                .DescriptionA = If(tbDescriptionA.Text.Trim.Length <> 0, tbDescriptionA.Text, "West Wing")
                .DescriptionB = If(tbDescriptionB.Text.Trim.Length <> 0, tbDescriptionB.Text, "Middle Wing")
                .DescriptionC = If(tbDescriptionC.Text.Trim.Length <> 0, tbDescriptionC.Text, "East Wing")
            End With
            didSave = True
        Catch ex As Exception
            publishError(ex)
            didSave = False
            showMessage("There was an error, please try again.")
        End Try
    End Sub

    Private Sub publishError(ByVal ex As Exception)
        Dim info As New System.Collections.Specialized.NameValueCollection
        info.Add("Form Name", Me.Name)
        info.Add("Date / Time", Now())
        info.Add("Stack Trace", ex.StackTrace)
        info.Add("The Source", ex.Source)
        ErrorWriter.Publish(ex, info)
    End Sub

    Private Sub showMessage(ByVal text As String)
        theMessage = New frmMessage
        theMessage.BannerText = "U Shaped Calculator"
        theMessage.theMessage = text
        theMessage.ShowDialog(Me)
        theMessage.Dispose()
    End Sub

End Class
