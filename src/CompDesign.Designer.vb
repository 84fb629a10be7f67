Partial Class CompDesign
    Inherits System.Windows.Forms.Form

    Public WithEvents _lblSupportNo_6 As Label
    Public WithEvents _lblSupportNo_5 As Label
    Public WithEvents _lblSupportNo_4 As Label
    Public WithEvents _lblSupportNo_3 As Label
    Public WithEvents _lblSupportNo_2 As Label
    Public WithEvents _lblSupportNo_1 As Label
    Public WithEvents lblSupportNoTitle As Label
    Public WithEvents lblPosMomCap As Label
    Public WithEvents lblPosMom As Label
    Public WithEvents lblStageIIa As Label
    Public WithEvents _lblSpanNo_10 As Label
    Public WithEvents _lblSpanNo_9 As Label
    Public WithEvents _lblSpanNo_8 As Label
    Public WithEvents _lblSpanNo_7 As Label
    Public WithEvents _lblSpanNo_6 As Label
    Public WithEvents _lblSpanNo_5 As Label
    Public WithEvents _lblSpanNo_4 As Label
    Public WithEvents _lblSpanNo_3 As Label
    Public WithEvents _lblSpanNo_2 As Label
    Public WithEvents _lblSpanNo_1 As Label
    Public WithEvents lblSpanNumber As Label
    Public WithEvents lblProjectName As Label
    Public WithEvents lblProject As Label
End Class
