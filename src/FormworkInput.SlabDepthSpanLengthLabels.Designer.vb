Partial Class FormworkInput
    Inherits System.Windows.Forms.Form

    Public WithEvents _lblSlabDepth_0 As System.Windows.Forms.Label
    Public WithEvents _lblSpanLength_0 As System.Windows.Forms.Label
End Class
