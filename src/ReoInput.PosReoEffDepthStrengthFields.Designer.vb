Partial Class ReoInput
    Inherits System.Windows.Forms.Form

    Friend WithEvents _txtPosReoEffDepth_8 As System.Windows.Forms.TextBox
    Friend WithEvents _txtPosReoEffDepth_7 As System.Windows.Forms.TextBox
    Friend WithEvents _txtPosReoEffDepth_6 As System.Windows.Forms.TextBox
    Friend WithEvents _txtPosReoEffDepth_5 As System.Windows.Forms.TextBox
    Friend WithEvents _txtPosReoEffDepth_4 As System.Windows.Forms.TextBox
    Friend WithEvents _txtPosReoEffDepth_3 As System.Windows.Forms.TextBox
    Friend WithEvents _txtPosReoEffDepth_2 As System.Windows.Forms.TextBox
    Friend WithEvents _txtPosReoEffDepth_1 As System.Windows.Forms.TextBox
    Friend WithEvents _txtPosReoStrength_10 As System.Windows.Forms.TextBox
    Friend WithEvents _txtPosReoStrength_9 As System.Windows.Forms.TextBox
    Friend WithEvents _txtPosReoStrength_8 As System.Windows.Forms.TextBox
    Friend WithEvents _txtPosReoStrength_7 As System.Windows.Forms.TextBox
    Friend WithEvents _txtPosReoStrength_6 As System.Windows.Forms.TextBox
    Friend WithEvents _txtPosReoStrength_5 As System.Windows.Forms.TextBox
    Friend WithEvents _txtPosReoStrength_4 As System.Windows.Forms.TextBox
    Friend WithEvents _txtPosReoStrength_3 As System.Windows.Forms.TextBox
    Friend WithEvents _txtPosReoStrength_2 As System.Windows.Forms.TextBox
    Friend WithEvents _txtPosReoStrength_1 As System.Windows.Forms.TextBox
    Friend WithEvents _txtPosReoArea_10 As System.Windows.Forms.TextBox
    Friend WithEvents _txtPosReoArea_9 As System.Windows.Forms.TextBox
    Friend WithEvents _txtPosReoArea_8 As System.Windows.Forms.TextBox
End Class
