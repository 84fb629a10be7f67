Partial Class FormPointload
    Inherits System.Windows.Forms.Form

    Public WithEvents _txtendpoint_8 As TextBox
    Public WithEvents _txtendpoint_7 As TextBox
    Public WithEvents _txtendpoint_6 As TextBox
    Public WithEvents _txtendpoint_5 As TextBox
    Public WithEvents _txtendpoint_4 As TextBox
    Public WithEvents _txtendpoint_3 As TextBox
    Public WithEvents _txtendpoint_2 As TextBox
    Public WithEvents _txtendpoint_1 As TextBox
    Public WithEvents _txtstartpoint_9 As TextBox
    Public WithEvents _txtstartpoint_8 As TextBox
    Public WithEvents _txtstartpoint_7 As TextBox
    Public WithEvents _txtstartpoint_6 As TextBox
    Public WithEvents _txtstartpoint_5 As TextBox
    Public WithEvents _txtstartpoint_4 As TextBox
    Public WithEvents _txtstartpoint_3 As TextBox
    Public WithEvents _txtstartpoint_2 As TextBox
    Public WithEvents _txtstartpoint_1 As TextBox
    Public WithEvents _txtendpoint_0 As TextBox
    Public WithEvents _txtstartpoint_0 As TextBox
    Public WithEvents lblWheelLength As Label
    Public WithEvents lblWheelWidth As Label
    Public WithEvents ibiAnalPos As Label
    Public WithEvents ibiendpoint As Label
    Public WithEvents ibistart As Label
    Public WithEvents framovinglocation As GroupBox
End Class
