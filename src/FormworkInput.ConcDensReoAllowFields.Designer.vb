Partial Class FormworkInput
    Inherits System.Windows.Forms.Form

    Public WithEvents _txtStackdMat_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtReoAllow_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtReoAllow_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtReoAllow_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtReoAllow_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtReoAllow_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtReoAllow_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtReoAllow_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtReoAllow_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtReoAllow_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtConcDens_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtConcDens_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtConcDens_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtConcDens_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtConcDens_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtConcDens_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtConcDens_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtConcDens_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtConcDens_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtStackdMat_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtReoAllow_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtConcDens_1 As System.Windows.Forms.TextBox
End Class
