Partial Class FormworkInput
    Inherits System.Windows.Forms.Form

    Public WithEvents _txtFmwkDefLimit_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtFmwkDefLimit_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtFmwkDefLimit_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtFmwkDefLimit_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtFmwkDefLimit_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtFmwkDefLimit_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtFmwkDefLimit_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtFmwkDefLimit_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtFmwkDefLimit_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtFmwkDefLimit_1 As System.Windows.Forms.TextBox
    Public WithEvents lblPropInfo As System.Windows.Forms.Label
    Public WithEvents lblMaxDef As System.Windows.Forms.Label
    Public WithEvents _LblSpanNo_10 As System.Windows.Forms.Label
    Public WithEvents _LblSpanNo_9 As System.Windows.Forms.Label
    Public WithEvents _LblSpanNo_8 As System.Windows.Forms.Label
    Public WithEvents _LblSpanNo_7 As System.Windows.Forms.Label
    Public WithEvents _LblSpanNo_6 As System.Windows.Forms.Label
    Public WithEvents _LblSpanNo_5 As System.Windows.Forms.Label
    Public WithEvents _LblSpanNo_4 As System.Windows.Forms.Label
    Public WithEvents _LblSpanNo_3 As System.Windows.Forms.Label
    Public WithEvents _LblSpanNo_2 As System.Windows.Forms.Label
    Public WithEvents _LblSpanNo_1 As System.Windows.Forms.Label
    Public WithEvents _LblSpanNo_0 As System.Windows.Forms.Label
    Public WithEvents lblDefInfo As System.Windows.Forms.Label
    Public WithEvents lblProjectName As System.Windows.Forms.Label
    Public WithEvents lblProject As System.Windows.Forms.Label
    Public WithEvents lblStackdMat As System.Windows.Forms.Label
    Public WithEvents lblReoAllow As System.Windows.Forms.Label
    Public WithEvents lblConcDens As System.Windows.Forms.Label
    Public WithEvents lblLoadInfo As System.Windows.Forms.Label
    Public WithEvents lblFmwkDefLimit As System.Windows.Forms.Label
    Public WithEvents _lblSlabDepth_10 As System.Windows.Forms.Label
    Public WithEvents _lblSlabDepth_9 As System.Windows.Forms.Label
    Public WithEvents _lblSlabDepth_8 As System.Windows.Forms.Label
    Public WithEvents _lblSlabDepth_7 As System.Windows.Forms.Label
    Public WithEvents _lblSlabDepth_6 As System.Windows.Forms.Label
    Public WithEvents _lblSlabDepth_5 As System.Windows.Forms.Label
    Public WithEvents _lblSlabDepth_4 As System.Windows.Forms.Label
    Public WithEvents _lblSlabDepth_3 As System.Windows.Forms.Label
    Public WithEvents _lblSlabDepth_2 As System.Windows.Forms.Label
    Public WithEvents _lblSlabDepth_1 As System.Windows.Forms.Label
    Public WithEvents _lblSpanLength_10 As System.Windows.Forms.Label
    Public WithEvents _lblSpanLength_9 As System.Windows.Forms.Label
    Public WithEvents _lblSpanLength_8 As System.Windows.Forms.Label
    Public WithEvents _lblSpanLength_7 As System.Windows.Forms.Label
    Public WithEvents _lblSpanLength_6 As System.Windows.Forms.Label
    Public WithEvents _lblSpanLength_5 As System.Windows.Forms.Label
    Public WithEvents _lblSpanLength_4 As System.Windows.Forms.Label
    Public WithEvents _lblSpanLength_3 As System.Windows.Forms.Label
    Public WithEvents _lblSpanLength_2 As System.Windows.Forms.Label
    Public WithEvents _lblSpanLength_1 As System.Windows.Forms.Label

End Class
