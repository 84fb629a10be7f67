Partial Class ReoInput
    Inherits System.Windows.Forms.Form

    Public WithEvents _lblSpanNo_7 As System.Windows.Forms.Label
    Public WithEvents _lblSpanNo_6 As System.Windows.Forms.Label
    Public WithEvents _lblSpanNo_5 As System.Windows.Forms.Label
    Public WithEvents _lblSpanNo_4 As System.Windows.Forms.Label
    Public WithEvents _lblSpanNo_3 As System.Windows.Forms.Label
    Public WithEvents _lblSpanNo_2 As System.Windows.Forms.Label
    Public WithEvents _lblSpanNo_1 As System.Windows.Forms.Label
    Public WithEvents lblSpanNumber As System.Windows.Forms.Label
    Public WithEvents lblPosReoRHSDist As System.Windows.Forms.Label
    Public WithEvents lblPosReoEffDepth As System.Windows.Forms.Label
    Public WithEvents lblPosReoStrength As System.Windows.Forms.Label
    Public WithEvents lblPosReoArea As System.Windows.Forms.Label
    Public WithEvents lblStrengthFER As System.Windows.Forms.Label
    Public WithEvents lblAreaFER As System.Windows.Forms.Label
    Public WithEvents lblProjectName As System.Windows.Forms.Label
    Public WithEvents _lblSlabDepth_10 As System.Windows.Forms.Label
    Public WithEvents _lblSlabDepth_9 As System.Windows.Forms.Label
    Public WithEvents _lblSlabDepth_8 As System.Windows.Forms.Label
    Public WithEvents _lblSlabDepth_7 As System.Windows.Forms.Label
    Public WithEvents _lblSlabDepth_6 As System.Windows.Forms.Label
    Public WithEvents _lblSlabDepth_5 As System.Windows.Forms.Label
    Public WithEvents _lblSlabDepth_4 As System.Windows.Forms.Label
    Public WithEvents _lblSlabDepth_3 As System.Windows.Forms.Label
    Public WithEvents _lblSlabDepth_2 As System.Windows.Forms.Label
    Public WithEvents _lblSpanLength_10 As System.Windows.Forms.Label
    Public WithEvents _lblSpanLength_9 As System.Windows.Forms.Label
    Public WithEvents _lblSpanLength_8 As System.Windows.Forms.Label
    Public WithEvents _lblSpanLength_7 As System.Windows.Forms.Label
    Public WithEvents _lblSpanLength_6 As System.Windows.Forms.Label
    Public WithEvents _lblSpanLength_5 As System.Windows.Forms.Label
    Public WithEvents _lblSpanLength_4 As System.Windows.Forms.Label
    Public WithEvents _lblSpanLength_3 As System.Windows.Forms.Label
    Public WithEvents _lblSpanLength_2 As System.Windows.Forms.Label
    Public WithEvents _lblSlabDepth_1 As System.Windows.Forms.Label
    Public WithEvents _lblSpanLength_1 As System.Windows.Forms.Label
    Public WithEvents _lblSlabDepth_0 As System.Windows.Forms.Label
    Public WithEvents _lblSpanLength_0 As System.Windows.Forms.Label
    Public WithEvents lblStrengthNegReo As System.Windows.Forms.Label
    Public WithEvents lblPosReo As System.Windows.Forms.Label
    Public WithEvents lblFireReo As System.Windows.Forms.Label
    Public WithEvents lblNegReo As System.Windows.Forms.Label
    Public WithEvents lblAreaNegReo As System.Windows.Forms.Label
    Public WithEvents lblProject As System.Windows.Forms.Label
End Class
