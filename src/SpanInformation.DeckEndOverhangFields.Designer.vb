Partial Class SpanInformation
    Inherits System.Windows.Forms.Form

    Public WithEvents _txtRHSDeckEnd_3 As TextBox
    Public WithEvents _txtRHSDeckEnd_2 As TextBox
    Public WithEvents _txtRHSDeckEnd_1 As TextBox
    Public WithEvents _txtRHSDeckEnd_0 As TextBox
    Public WithEvents txtProjectName As TextBox
    Public WithEvents _txtRHSDeckOverhang_10 As TextBox
    Public WithEvents _txtRHSDeckOverhang_9 As TextBox
    Public WithEvents _txtRHSDeckOverhang_8 As TextBox
    Public WithEvents _txtRHSDeckOverhang_7 As TextBox
    Public WithEvents _txtRHSDeckOverhang_6 As TextBox
    Public WithEvents _txtRHSDeckOverhang_5 As TextBox
    Public WithEvents _txtRHSDeckOverhang_4 As TextBox
    Public WithEvents _txtRHSDeckOverhang_3 As TextBox
    Public WithEvents _txtRHSDeckOverhang_2 As TextBox
    Public WithEvents _txtRHSDeckOverhang_1 As TextBox
    Public WithEvents _txtLHSDeckOverhang_10 As TextBox
    Public WithEvents _txtLHSDeckOverhang_9 As TextBox
    Public WithEvents _txtLHSDeckOverhang_8 As TextBox
    Public WithEvents _txtLHSDeckOverhang_7 As TextBox
    Public WithEvents _txtLHSDeckOverhang_6 As TextBox
End Class
