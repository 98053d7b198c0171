' Responds to a change of the commercial depreciation rating once use and stories are chosen.
' Rating index 7 unlocks the percent box and asks for an explanation; other ratings fill the
' percent from a table keyed by stories, use and rating. Unless loadingDepreciation is set, the
' handler then turns the shown percent into a factor, stores it and the rating's ID on
' ThisAssessment.TheDepreciation, and calls doCalculations. The two mapping methods convert
' between combo indexes 1–7 and stored IDs 3–9 in both directions.
Imports BELMETEC.CALMEVIO.BELMETEC

Partial Public Class frmNewCommercial
    Inherits System.Windows.Forms.Form

    Public Delegate Sub delShowHelp(ByVal theDoc As String, ByVal thePage As String)
    ''' <summary>
    ''' Does nothing until both cbUse and cbStories have a selection other than index 0.
    ''' </summary>
    Private Sub cbDepreciationRating_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbDepreciationRating.SelectedIndexChanged
        If cbUse.SelectedIndex <> 0 And cbStories.SelectedIndex <> 0 Then 'use and Stories are set
            If cbDepreciationRating.Text = "Other" Then
                tbDepreciationPercent.ReadOnly = False
            Else
                tbDepreciationPercent.ReadOnly = True
            End If
            If cbDepreciationRating.SelectedIndex = 7 Then
                Dim ValueHolder As String = tbDepreciationPercent.Text
                If ValueHolder.Length > 0 Then
                    tbDepreciationPercent.Text = ValueHolder
                Else
                    tbDepreciationPercent.Text = ""
                End If
                tbDepreciationPercent.ReadOnly = False
                lbExplanation.Visible = True
                rtbExplanation.Visible = True
                ' The prompt appears only when both the explanation box and the stored explanation
                ' are empty and cbNoPyhsicalDamage is unchecked.
                If rtbExplanation.Text.Trim.Length < 1 And ThisAssessment.TheDepreciation.Explanation.Length < 1 Then
                    If cbNoPyhsicalDamage.Checked Then

                    Else
                        theMessage = New frmMessage
                        theMessage.BannerText = "Depreciation Explanation"
                        theMessage.theMessage = "Please enter an explanation for the depreciation."
                        theMessage.ShowDialog()
                        rtbExplanation.Focus()
                    End If
                End If
                Try
                    ' The comparison converts the stripped text, so a zero or negative entry
                    ' clears the box, and a non-numeric entry fails conversion and is cleared in
                    ' the Catch.
                    If tbDepreciationPercent.Text.Replace("%", "") <= 0 Then
                        tbDepreciationPercent.Text = ""
                    End If
                Catch ex As Exception
                    tbDepreciationPercent.Text = ""
                End Try
            Else
                tbDepreciationPercent.ReadOnly = True
                lbExplanation.Visible = False
                rtbExplanation.Visible = False
                ErrorProvider2.SetError(tbDepreciationPercent, "")
                GetDeprciationBasedOnRatingFromTable()
            End If
            ' While loadingDepreciation is set, the stored ID and factor are left untouched and
            ' doCalculations is not called.
            If Not loadingDepreciation Then
                validationCheckNon(Me, "cbDepreciationRating", Nothing, Nothing)

                Try
                    ' For example, "12.50%" becomes 12.50, giving (100 - 12.50) / 100 = 0.875,
                    ' while a blank box fails conversion and falls back to 1.0, meaning no
                    ' depreciation.
                    DepreciationFactor = (100 - tbDepreciationPercent.Text.Replace("%", "")) / 100
                Catch ex As Exception
                    DepreciationFactor = 1.0
                End Try

                ThisAssessment.TheDepreciation.DepreciationValueID = getSelectedIndexForRatingBasedOnValue()

                ThisAssessment.TheDepreciation.DepreciationValue = DepreciationFactor
                doCalculations()
            End If
        End If
    End Sub

    Private Sub GetDeprciationBasedOnRatingFromTable()
        Dim ThePercent As String = ""
        Dim GroupID As Integer
        GroupID = Utilities.getGroupIDForCommercial(cbStories.SelectedValue, cbUse.SelectedValue)
        ' Index 0 leaves ThePercent empty, so CDbl fails below and the box is cleared.
        If cbDepreciationRating.SelectedIndex > 0 Then
            ThePercent = Utilities.getDepreciationPercentageForCommercial(cbDepreciationRating.SelectedIndex, GroupID)
        End If
        Try
            ' The "%" format multiplies by 100, so a table value of 0.125 shows as "12.50%".
            tbDepreciationPercent.Text = Format(CDbl(ThePercent), "0.00%")
        Catch ex As Exception
            tbDepreciationPercent.Text = ""
        End Try
    End Sub
    ''' <summary>
    ''' Maps a stored ID of 3–9 to combo index ID - 2; any other ID leaves the current selection
    ''' unchanged.
    ''' </summary>
    Public Sub setSelectedIndexForRatingBasedOnValue()
        Select Case ThisAssessment.TheDepreciation.DepreciationValueID
            Case 3
                cbDepreciationRating.SelectedIndex = 1
            Case 4
                cbDepreciationRating.SelectedIndex = 2
            Case 5
                cbDepreciationRating.SelectedIndex = 3
            Case 6
                cbDepreciationRating.SelectedIndex = 4
            Case 7
                cbDepreciationRating.SelectedIndex = 5
            Case 8
                cbDepreciationRating.SelectedIndex = 6
            Case 9
                cbDepreciationRating.SelectedIndex = 7
        End Select
    End Sub
    ''' <summary>
    ''' This is the inverse of setSelectedIndexForRatingBasedOnValue: index 1–7 gives ID index + 2,
    ''' and index 0 or any other index gives 0.
    ''' </summary>
    Public Function getSelectedIndexForRatingBasedOnValue() As Integer
        Dim IDofCapture As Integer
        IDofCapture = 0
        Select Case cbDepreciationRating.SelectedIndex
            Case 1
                IDofCapture = 3
            Case 2
                IDofCapture = 4
            Case 3
                IDofCapture = 5
            Case 4
                IDofCapture = 6
            Case 5
                IDofCapture = 7
            Case 6
                IDofCapture = 8
            Case 7
                IDofCapture = 9
        End Select
        Return IDofCapture
    End Function
End Class
