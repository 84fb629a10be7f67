Partial Class CompositeInput
    Inherits System.Windows.Forms.Form

    Public WithEvents _lblSpanNo_5 As System.Windows.Forms.Label
    Public WithEvents _lblSpanNo_4 As System.Windows.Forms.Label
    Public WithEvents _lblSpanNo_3 As System.Windows.Forms.Label
    Public WithEvents _lblSpanNo_2 As System.Windows.Forms.Label
    Public WithEvents _lblSpanNo_1 As System.Windows.Forms.Label
    Public WithEvents lblimplddeflim2 As System.Windows.Forms.Label
    Public WithEvents lblOtherInfo As System.Windows.Forms.Label
    Public WithEvents lblCombFac As System.Windows.Forms.Label
    Public WithEvents lblkcs As System.Windows.Forms.Label
    Public WithEvents lblLongTermFac As System.Windows.Forms.Label
    Public WithEvents lblShortTermFac As System.Windows.Forms.Label
    Public WithEvents lblSlabDefLimit As System.Windows.Forms.Label
    Public WithEvents lblSlabDefCriterion As System.Windows.Forms.Label
    Public WithEvents lblConcStrength As System.Windows.Forms.Label
    Public WithEvents lblConcInfo As System.Windows.Forms.Label
    Public WithEvents lblDefInfo As System.Windows.Forms.Label
    Public WithEvents lblImposedLoad As System.Windows.Forms.Label
    Public WithEvents lblSuperDeadLoad As System.Windows.Forms.Label
    Public WithEvents lblLoadInfo As System.Windows.Forms.Label
    Public WithEvents lblProjectName As System.Windows.Forms.Label
    Public WithEvents lblProject As System.Windows.Forms.Label
    Public WithEvents _lblSlabDepth_10 As System.Windows.Forms.Label
    Public WithEvents _lblSlabDepth_9 As System.Windows.Forms.Label
    Public WithEvents _lblSlabDepth_8 As System.Windows.Forms.Label
    Public WithEvents _lblSlabDepth_7 As System.Windows.Forms.Label
    Public WithEvents _lblSlabDepth_6 As System.Windows.Forms.Label
    Public WithEvents _lblSlabDepth_5 As System.Windows.Forms.Label
    Public WithEvents _lblSlabDepth_4 As System.Windows.Forms.Label
    Public WithEvents _lblSlabDepth_3 As System.Windows.Forms.Label
    Public WithEvents _lblSlabDepth_2 As System.Windows.Forms.Label
    Public WithEvents _lblSlabDepth_1 As System.Windows.Forms.Label
    Public WithEvents _lblSpanLength_10 As System.Windows.Forms.Label
    Public WithEvents _lblSpanLength_9 As System.Windows.Forms.Label
    Public WithEvents _lblSpanLength_8 As System.Windows.Forms.Label
    Public WithEvents _lblSpanLength_7 As System.Windows.Forms.Label
    Public WithEvents _lblSpanLength_6 As System.Windows.Forms.Label
    Public WithEvents _lblSpanLength_5 As System.Windows.Forms.Label
    Public WithEvents _lblSpanLength_4 As System.Windows.Forms.Label
    Public WithEvents _lblSpanLength_3 As System.Windows.Forms.Label
    Public WithEvents _lblSpanLength_2 As System.Windows.Forms.Label
    Public WithEvents _lblSlabDepth_0 As System.Windows.Forms.Label
    Public WithEvents _lblSpanLength_0 As System.Windows.Forms.Label
    Public WithEvents _lblSpanLength_1 As System.Windows.Forms.Label

End Class
