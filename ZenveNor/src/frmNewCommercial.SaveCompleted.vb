' Runs when the background save finishes: it closes the progress popup, fills the summary control
' from the form's fields and the current assessment, and shows the summary panel. It then opens a
' modal message reporting success or failure based on the worker's result.
Partial Public Class frmNewCommercial
    Inherits System.Windows.Forms.Form

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bcgWorker1.RunWorkerCompleted
        popup.Close()
        Try
            UcSummaryView1.AssessmentID = AssessmentID
            ' Parts are joined with single spaces, so a blank second address line leaves a double
            ' space.
            UcSummaryView1.Address = tbAddressLine1.Text & " " & tbAddressLine2.Text & " " & cbStreetSuffix.Text
            UcSummaryView1.City = tbCity.Text
            UcSummaryView1.DamageDate = ThisAssessment.DateOfDamage
            UcSummaryView1.InspectionDate = ThisAssessment.DateOfAssessment
            UcSummaryView1.OwnerName = tbFirstName.Text & " " & tbLastName.Text
            UcSummaryView1.PercentDamaged = ThisAssessment.TheAssessmentPreview.PercentDamaged
            UcSummaryView1.State = cbState.Text
            pnlSummary.Visible = True
            ' If anything in this block throws, the rest of the summary is skipped, but the save
            ' message below still appears.
            UcSummaryView1.LoadData()
        Catch ex As Exception

        End Try


        If e.Result = True Then ' If the SaveData process is returned with no error.
            theMessage = New frmMessage
            theMessage.BannerText = "Add / Edit Non Residential Structure"
            theMessage.theMessage = "Save Complete"
            theMessage.ShowDialog()
        Else
            theMessage = New frmMessage
            theMessage.BannerText = "Add / Edit Non Residential Structure"
            theMessage.theMessage = "There was an error, please try again."
            theMessage.ShowDialog()
        End If
    End Sub

End Class
