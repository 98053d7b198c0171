' Runs validationCheck when the user leaves each property-info textbox, passing the form, the
' textbox's own name and ThisProperty. Longitude also has its sign normalized first and may get an
' extra check against the selected state.
Partial Public Class frmNewResidential
   Private Sub tbSubdivision_Leave(sender As Object, e As EventArgs) Handles tbSubdivision.Leave
      validationCheck(Me, "tbSubdivision", ThisProperty, Nothing)
   End Sub

   Private Sub tbParcelNumber_Leave(sender As Object, e As EventArgs) Handles tbParcelNumber.Leave
      validationCheck(Me, "tbParcelNumber", ThisProperty, Nothing)
   End Sub

   Private Sub tbLotNumber_Leave(sender As Object, e As EventArgs) Handles tbLotNumber.Leave
      validationCheck(Me, "tbLotNumber", ThisProperty, Nothing)
   End Sub

   Private Sub tbFloorElevation_Leave(sender As Object, e As EventArgs) Handles tbFloorElevation.Leave
      validationCheck(Me, "tbFloorElevation", ThisProperty, Nothing)
   End Sub

   Private Sub tbDatum_Leave(sender As Object, e As EventArgs) Handles tbDatum.Leave
      validationCheck(Me, "tbDatum", ThisProperty, Nothing)
   End Sub

   Private Sub tbCommunityNameID_Leave(sender As Object, e As EventArgs) Handles tbCommunityNameID.Leave
      validationCheck(Me, "tbCommunityNameID", ThisProperty, Nothing)
   End Sub

   Private Sub tbCommunityName_Leave(sender As Object, e As EventArgs) Handles tbCommunityName.Leave
      validationCheck(Me, "tbCommunityName", ThisProperty, Nothing)
   End Sub

   Private Sub tbLongitude_Leave(sender As Object, e As EventArgs) Handles tbLongitude.Leave
      ' Runs before validation so that the check sees the sign-corrected value.
      checkLongForNegitive()
      validationCheck(Me, "tbLongitude", ThisProperty, Nothing)
      ' The cross-check runs only for state values 1 to 59, when CheckLatLong is on, and only if
      ' the plain check left no error on tbLongitude. And does not short-circuit, so every operand
      ' is evaluated.
      If cbState.SelectedValue > 0 And cbState.SelectedValue < 60 And CheckLatLong = True And ErrorProvider2.GetError(tbLongitude) = "" Then
         validationCheck(Me, "tbLongitudeVState", ThisProperty, Nothing)
      End If
   End Sub
   Private Sub checkLongForNegitive()
      Try
         ' Implicit conversion from the text. Unparsable text or a non-numeric state value throws,
         ' is caught, and leaves the textbox unchanged.
         Dim longitude As Double = tbLongitude.Text
         If cbState.SelectedValue > 0 And cbState.SelectedValue < 55 Then
            ' For state values 1 to 54 except 2, a positive longitude is negated; for example
            ' "97.5" becomes "-97.5". Zero and values already negative are left alone.
            If cbState.SelectedValue <> 2 And longitude > 0 Then
               tbLongitude.Text = longitude * -1
            End If
         End If
      Catch ex As Exception

      End Try
   End Sub
End Class
