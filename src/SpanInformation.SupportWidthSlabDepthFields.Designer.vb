Partial Class SpanInformation
    Inherits System.Windows.Forms.Form

    Public WithEvents _txtLHSDeckOverhang_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtLHSDeckOverhang_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtLHSDeckOverhang_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtLHSDeckOverhang_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtLHSDeckOverhang_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtSupportWidth_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtSupportWidth_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtSupportWidth_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtSupportWidth_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtSupportWidth_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtSupportWidth_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtSupportWidth_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtSupportWidth_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtSupportWidth_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtSupportWidth_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtSlabDepth_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtSlabDepth_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtSlabDepth_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtSlabDepth_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtSlabDepth_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtSlabDepth_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtSlabDepth_4 As System.Windows.Forms.TextBox

End Class
