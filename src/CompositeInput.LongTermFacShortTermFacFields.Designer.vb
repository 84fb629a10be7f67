Partial Class CompositeInput
    Inherits System.Windows.Forms.Form

    Public WithEvents _txtLongTermFac_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtLongTermFac_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtLongTermFac_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtLongTermFac_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtLongTermFac_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtLongTermFac_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtLongTermFac_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtLongTermFac_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtShortTermFac_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtShortTermFac_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtShortTermFac_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtShortTermFac_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtShortTermFac_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtShortTermFac_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtShortTermFac_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtShortTermFac_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtSlabDefLimit_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtSlabDefLimit_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtSlabDefLimit_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtSlabDefLimit_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtSlabDefLimit_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtSlabDefLimit_5 As System.Windows.Forms.TextBox
End Class
