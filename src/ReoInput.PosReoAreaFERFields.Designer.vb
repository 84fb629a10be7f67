Partial Class ReoInput
    Inherits System.Windows.Forms.Form

    Public WithEvents _txtPosReoArea_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtPosReoArea_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtPosReoArea_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtPosReoArea_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtPosReoArea_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtPosReoArea_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtPosReoArea_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtFERStrength_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtFERStrength_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtFERStrength_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtFERStrength_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtFERStrength_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtFERStrength_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtFERStrength_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtFERStrength_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtFERStrength_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtFERStrength_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtFERArea_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtFERArea_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtFERArea_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtFERArea_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtFERArea_6 As System.Windows.Forms.TextBox
End Class
