Partial Class FormworkDesign
    Inherits System.Windows.Forms.Form

    Public IsPrinting As Boolean = False
    Public lblSpanNo(10) As System.Windows.Forms.Label
    Public lblBlockSpanNo(10) As System.Windows.Forms.Label
    Public lblBlockSpan(10) As System.Windows.Forms.Label
    Public lblBlockSlabDepth(10) As System.Windows.Forms.Label
    Public lblSpanDesignOK(10) As System.Windows.Forms.Label
    Public lblBlockSupportNo(11) As System.Windows.Forms.Label
    Public txtDef(10) As System.Windows.Forms.TextBox
    Public txtAllowDef(10) As System.Windows.Forms.TextBox
    Public txtPosMom1(10) As System.Windows.Forms.TextBox
    Public txtPosMom2a(10) As System.Windows.Forms.TextBox
    Public txtPosMom2b(10) As System.Windows.Forms.TextBox
    Public txtPosMomCap1(10) As System.Windows.Forms.TextBox
    Public txtPosMomCap2(10) As System.Windows.Forms.TextBox
    Public txtNegMom1(11) As System.Windows.Forms.TextBox
    Public txtNegMom2a(11) As System.Windows.Forms.TextBox
    Public txtNegMom2b(11) As System.Windows.Forms.TextBox
    Public txtNegMomCap1(11) As System.Windows.Forms.TextBox
    Public txtNegMomCap2(11) As System.Windows.Forms.TextBox
    Public txtReact1(11) As System.Windows.Forms.TextBox
    Public txtReact2a(11) As System.Windows.Forms.TextBox
    Public txtReact2b(11) As System.Windows.Forms.TextBox
    Public txtReactCap1(11) As System.Windows.Forms.TextBox
    Public txtReactCap2(11) As System.Windows.Forms.TextBox
    Public txtMomReac1(11) As System.Windows.Forms.TextBox
    Public txtMomReac2a(11) As System.Windows.Forms.TextBox
    Public txtMomReac2b(11) As System.Windows.Forms.TextBox
    Public txtMomReacCap1(11) As System.Windows.Forms.TextBox
    Public txtMomReacCap2(11) As System.Windows.Forms.TextBox
    Public txtShear1(11) As System.Windows.Forms.TextBox
    Public txtShear2a(11) As System.Windows.Forms.TextBox
    Public txtShear2b(11) As System.Windows.Forms.TextBox
    Public txtMomShear1(11) As System.Windows.Forms.TextBox
    Public txtMomShear2a(11) As System.Windows.Forms.TextBox
    Public txtMomShear2b(11) As System.Windows.Forms.TextBox
    Public txtMomShearCap1(11) As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        If Not Common.InitializeFormworkDesign Then
            InitializeComponent()
            Common.InitializeFormworkDesign = True
        End If
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Public WithEvents cmdCapture As System.Windows.Forms.Button
    Public WithEvents cmdPrintForm As System.Windows.Forms.Button
    Public WithEvents Picture1 As System.Windows.Forms.PictureBox
    Public WithEvents _txtShear2b_11 As System.Windows.Forms.TextBox
    Public WithEvents _txtShear2b_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtShear2b_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtShear2b_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtShear2b_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtShear2b_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtShear2b_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtShear2b_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtShear2b_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtShear2b_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtShear2b_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtShear2a_11 As System.Windows.Forms.TextBox
    Public WithEvents _txtShear1_11 As System.Windows.Forms.TextBox
    Public WithEvents _txtReactCap1_11 As System.Windows.Forms.TextBox
    Public WithEvents _txtReact2b_11 As System.Windows.Forms.TextBox
    Public WithEvents _txtReact2a_11 As System.Windows.Forms.TextBox
    Public WithEvents _txtReact1_11 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegMom2a_11 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegMom1_11 As System.Windows.Forms.TextBox
    Public WithEvents _txtShear2a_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtShear1_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtReactCap1_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtReact2b_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtReact2a_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtReact1_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegMom2a_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegMom1_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtShear2a_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtShear1_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtReactCap1_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtReact2b_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtReact2a_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtReact1_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegMom2a_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegMom1_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtShear2a_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtShear1_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtReactCap1_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtReact2b_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtReact2a_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtReact1_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegMom2a_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegMom1_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtShear2a_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtShear1_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtReactCap1_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtReact2b_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtReact2a_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtReact1_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegMom2a_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegMom1_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtShear2a_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtShear1_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtReactCap1_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtReact2b_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtReact2a_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtReact1_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegMom2a_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegMom1_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtShear2a_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtShear1_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtReactCap1_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtReact2b_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtReact2a_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtReact1_5 As System.Windows.Forms.TextBox
End Class
