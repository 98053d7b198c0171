' Copies loaded refinements into the form's numbered refinement rows. The refinement at 1-based
' position n fills the controls named lbRefinementnName, lbRefinementnUnits, tbRefinementnQty,
' tbRefinementnUnitCost and lbRefinementnItemCost, searched for anywhere in the form's control
' tree.
Imports BELMETEC.CALMEVIO.BELMETEC
Partial Public Class frmNewResidential


   Private Sub PopulateRefinementsFromLoad(theRefinements As ArrayList)

      '1. Load the refinement classification name into the refinement label
      '2. Load the unit in the Unit Label
      '3. Load QTY into the QTY Textbox
      '4. Load unit cost into the box


      Dim counter As Integer = 1
      ' Refinements are placed in list order; the first goes to row 1.
      For Each nextItem As BELMETEC.CALMEVIO.BELMETEC.Refinement In theRefinements
         Dim theNextControlName As String = "lbRefinement" & counter & "Name"

         Dim theControl As Control() = Me.Controls.Find(theNextControlName, True)
         ' Any missing row control is skipped, so refinements beyond the rows that exist on the
         ' form are silently ignored.
         If theControl.Length > 0 Then
            Dim theNextLabel As Label = theControl(0)

            theNextLabel.Text = nextItem.Refinement
         End If

         theNextControlName = "lbRefinement" & counter & "Units"
         theControl = Me.Controls.Find(theNextControlName, True)
         If theControl.Length > 0 Then
            Dim theNextLabel As Label = theControl(0)

            theNextLabel.Text = nextItem.Units
         End If

         theNextControlName = "tbRefinement" & counter & "Qty"
         theControl = Me.Controls.Find(theNextControlName, True)
         If theControl.Length > 0 Then
            Dim theNextTextBox As TextBox = theControl(0)
            theNextTextBox.Text = nextItem.Quantity
         End If

         theNextControlName = "tbRefinement" & counter & "UnitCost"
         theControl = Me.Controls.Find(theNextControlName, True)
         If theControl.Length > 0 Then
            Dim theNextUtraEditor As Infragistics.Win.UltraWinEditors.UltraCurrencyEditor = theControl(0)
            theNextUtraEditor.Value = nextItem.UnitCost
         End If

         theNextControlName = "lbRefinement" & counter & "ItemCost"
         theControl = Me.Controls.Find(theNextControlName, True)
         If theControl.Length > 0 Then
            Dim theNextTexbox As Label = theControl(0)
            ' The line total is computed here rather than loaded, and formatted as currency under
            ' the current culture. For example, 3 × 12.50 shows as $37.50 under en-US.
            theNextTexbox.Text = String.Format("{0:C}", nextItem.Quantity * nextItem.UnitCost)
         End If


         counter += 1
      Next


   End Sub
End Class
