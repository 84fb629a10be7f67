Partial Class FormPointload
    Inherits System.Windows.Forms.Form

    Public WithEvents _txtWheelWidth_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtWheelWidth_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtWheelWidth_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtWheelWidth_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtWheelWidth_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtWheelWidth_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtWheelWidth_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtWheelWidth_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtWheelWidth_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtWheelLength_0 As System.Windows.Forms.TextBox
    Public WithEvents _txtWheelWidth_0 As System.Windows.Forms.TextBox
    Public WithEvents _txtanalpos_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtanalpos_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtanalpos_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtanalpos_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtanalpos_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtanalpos_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtanalpos_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtanalpos_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtanalpos_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtanalpos_0 As System.Windows.Forms.TextBox
    Public WithEvents _txtendpoint_9 As System.Windows.Forms.TextBox
End Class
