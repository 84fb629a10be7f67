Partial Class ChangePropPos
    Inherits System.Windows.Forms.Form

    Public WithEvents _txtBlockSpan_8 As TextBox
    Public WithEvents _txtBlockSpan_7 As TextBox
    Public WithEvents _txtBlockSpan_6 As TextBox
    Public WithEvents _txtBlockSpan_5 As TextBox
    Public WithEvents _txtBlockSpan_4 As TextBox
    Public WithEvents _txtBlockSpan_3 As TextBox
    Public WithEvents _txtBlockSpan_2 As TextBox
    Public WithEvents _txtBlockSpan_1 As TextBox
    Public WithEvents _lblBlockSpan_10 As Label
    Public WithEvents lblNewSpans As Label
    Public WithEvents _lblBlockSpan_9 As Label
    Public WithEvents _lblBlockSpan_8 As Label
    Public WithEvents _lblBlockSpan_7 As Label
    Public WithEvents _lblBlockSpan_6 As Label
    Public WithEvents _lblBlockSpan_5 As Label
    Public WithEvents _lblBlockSpan_4 As Label
    Public WithEvents _lblBlockSpan_3 As Label
    Public WithEvents _lblBlockSpan_2 As Label
    Public WithEvents _lblBlockSpan_1 As Label
    Public WithEvents lblOldSpans As Label
    Public WithEvents PicSpans As PictureBox
End Class
