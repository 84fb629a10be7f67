Partial Class FormPointload
    Inherits System.Windows.Forms.Form

    Public WithEvents _txtlineloadwidth_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtlineloadwidth_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtlineloadwidth_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtlineloadwidth_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtlineloadwidth_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtlineloadwidth_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtlineloadwidth_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtlineloadwidth_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtlineloadwidth_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtlineloadwidth_0 As System.Windows.Forms.TextBox
    Public WithEvents ibilineloadwidth As System.Windows.Forms.Label
    Public WithEvents fralineload As System.Windows.Forms.GroupBox
    Public WithEvents _txtxcoordinate_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtxcoordinate_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtxcoordinate_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtxcoordinate_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtxcoordinate_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtxcoordinate_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtxcoordinate_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtxcoordinate_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtxcoordinate_1 As System.Windows.Forms.TextBox
End Class
