Partial Class CompositeInput
    Inherits System.Windows.Forms.Form

    Public WithEvents _txtSlabDefLimit_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtSlabDefLimit_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtSlabDefCriterion_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtSlabDefCriterion_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtSlabDefCriterion_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtSlabDefCriterion_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtSlabDefCriterion_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtSlabDefCriterion_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtSlabDefCriterion_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtSlabDefCriterion_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtkcs_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtLongTermFac_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtShortTermFac_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtSlabDefLimit_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtSlabDefCriterion_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtkcs_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtLongTermFac_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtShortTermFac_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtSlabDefLimit_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtSlabDefCriterion_1 As System.Windows.Forms.TextBox
    Public WithEvents _lblSpanNo_0 As System.Windows.Forms.Label
    Public WithEvents _lblSpanNo_10 As System.Windows.Forms.Label
    Public WithEvents _lblSpanNo_9 As System.Windows.Forms.Label
    Public WithEvents _lblSpanNo_8 As System.Windows.Forms.Label
    Public WithEvents _lblSpanNo_7 As System.Windows.Forms.Label
    Public WithEvents _lblSpanNo_6 As System.Windows.Forms.Label
End Class
