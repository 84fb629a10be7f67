Partial Class ReoInput
    Inherits System.Windows.Forms.Form

    Public WithEvents _txtPosReoEffLHS_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtPosReoEffRHS_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtPosReoEffLHS_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtPosReoEffRHS_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtPosReoEffLHS_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtPosReoEffRHS_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtPosReoEffLHS_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtPosReoEffRHS_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtPosReoEffLHS_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtPosReoEffRHS_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtPosReoEffLHS_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtPosReoEffRHS_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtPosReoEffLHS_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtPosReoEffRHS_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtPosReoEffLHS_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtPosReoEffRHS_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtPosReoEffLHS_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtPosReoEffRHS_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtPosReoEffLHS_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtPosReoEffDepth_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtPosReoEffDepth_9 As System.Windows.Forms.TextBox
End Class
