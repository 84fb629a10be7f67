Partial Class ReoInput
    Inherits System.Windows.Forms.Form

    Public WithEvents _txtFERArea_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtFERArea_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtFERArea_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtFERArea_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtFERArea_1 As System.Windows.Forms.TextBox

    Public WithEvents _txtNegReoEffRHS_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegReoEffRHS_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegReoEffRHS_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegReoEffRHS_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegReoEffRHS_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegReoEffRHS_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegReoEffRHS_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegReoEffRHS_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegReoEffRHS_2 As System.Windows.Forms.TextBox

    Public WithEvents _txtNegReoStrength_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegReoStrength_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegReoStrength_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegReoStrength_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegReoStrength_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegReoStrength_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegReoStrength_4 As System.Windows.Forms.TextBox

End Class
