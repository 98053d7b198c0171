Partial Class frmNewResidential
    Inherits System.Windows.Forms.Form

    Friend WithEvents tbDepreciationPercent As System.Windows.Forms.TextBox
    Friend WithEvents tbReferenceDocument As System.Windows.Forms.TextBox
    Friend WithEvents tbLumpSumRefine1Value As Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
    Friend WithEvents tbAddRefine3UnitCost As Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
    Friend WithEvents tbLumpSumRefine2Value As Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
    Friend WithEvents tbAddRefine2UnitCost As Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
    Friend WithEvents tbLumpSumRefine1Name As System.Windows.Forms.TextBox
    Friend WithEvents lbLumpSumRefine1ItemCost As System.Windows.Forms.Label
    Friend WithEvents tbAddRefine1UnitCost As Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
    Friend WithEvents tbAddRefine3Name As System.Windows.Forms.TextBox
    Friend WithEvents tbAddRefine2Name As System.Windows.Forms.TextBox
    Friend WithEvents tbLumpSumRefine2Name As System.Windows.Forms.TextBox
    Friend WithEvents tbAddRefine1Name As System.Windows.Forms.TextBox
    Friend WithEvents lbAddRefine3ItemCost As System.Windows.Forms.Label
    Friend WithEvents lbLumpSumRefine2ItemCost As System.Windows.Forms.Label
    Friend WithEvents lbAddRefine2ItemCost As System.Windows.Forms.Label
    Friend WithEvents lbAddRefine1ItemCost As System.Windows.Forms.Label
    Friend WithEvents Label117 As System.Windows.Forms.Label
    Friend WithEvents Label116 As System.Windows.Forms.Label
    Friend WithEvents tbAddRefine3Qty As System.Windows.Forms.TextBox
    Friend WithEvents tbAddRefine2Qty As System.Windows.Forms.TextBox
    Friend WithEvents tbAddRefine1Qty As System.Windows.Forms.TextBox
    Friend WithEvents Label115 As System.Windows.Forms.Label
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents tbRefinement6UnitCost As Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
    Friend WithEvents tbRefinement5UnitCost As Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
    Friend WithEvents tbRefinement4UnitCost As Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
    Friend WithEvents tbRefinement3UnitCost As Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
    Friend WithEvents tbRefinement2UnitCost As Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
    Friend WithEvents tbRefinement1UnitCost As Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
    Friend WithEvents lbRefinement7ItemCost As System.Windows.Forms.Label
    Friend WithEvents lbRefinement6ItemCost As System.Windows.Forms.Label
    Friend WithEvents lbRefinement5ItemCost As System.Windows.Forms.Label
    Friend WithEvents lbRefinement4ItemCost As System.Windows.Forms.Label
    Friend WithEvents lbRefinement3ItemCost As System.Windows.Forms.Label
    Friend WithEvents lbRefinement2ItemCost As System.Windows.Forms.Label
    Friend WithEvents lbRefinement1ItemCost As System.Windows.Forms.Label
    Friend WithEvents lbRefinement7Units As System.Windows.Forms.Label
    Friend WithEvents lbRefinement6Units As System.Windows.Forms.Label
    Friend WithEvents lbRefinement5Units As System.Windows.Forms.Label
End Class
