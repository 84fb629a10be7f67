Partial Class CompositeInput
    Inherits System.Windows.Forms.Form

    Public lblSpanNo(10) As System.Windows.Forms.Label
    Public lblSpanLength(10) As System.Windows.Forms.Label
    Public lblSlabDepth(10) As System.Windows.Forms.Label
    Public txtSuperDeadLoad(10) As System.Windows.Forms.TextBox
    Public txtImposedLoad(10) As System.Windows.Forms.TextBox
    Public txtConcStrength(10) As System.Windows.Forms.TextBox
    Public txtImpLdDefLim2(10) As System.Windows.Forms.TextBox
    Public txtSlabDefCriterion(10) As System.Windows.Forms.TextBox
    Public txtSlabDefLimit(10) As System.Windows.Forms.TextBox
    Public txtShortTermFac(10) As System.Windows.Forms.TextBox
    Public txtLongTermFac(10) As System.Windows.Forms.TextBox
    Public txtkcs(10) As System.Windows.Forms.TextBox
    Public txtCombFac(10) As System.Windows.Forms.TextBox
    Public cmbMeshSpan(10) As System.Windows.Forms.ComboBox

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        If Not Common.InitializeCompositeInput Then
            InitializeComponent()
            Common.InitializeCompositeInput = True
        End If
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Public WithEvents frmPointLine As System.Windows.Forms.GroupBox
    Public WithEvents cmdPrintForm As System.Windows.Forms.Button
    Public WithEvents cmdCapture As System.Windows.Forms.Button
    Public WithEvents Picture1 As System.Windows.Forms.PictureBox
    Public WithEvents PictLogo As System.Windows.Forms.PictureBox
    Public WithEvents _txtImpLdDefLim2_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtImpLdDefLim2_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtImpLdDefLim2_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtImpLdDefLim2_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtImpLdDefLim2_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtImpLdDefLim2_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtImpLdDefLim2_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtImpLdDefLim2_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtImpLdDefLim2_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtImpLdDefLim2_1 As System.Windows.Forms.TextBox
    Public WithEvents FrmDeckFireReo As System.Windows.Forms.GroupBox
    Public WithEvents FrmCompDesMtd As System.Windows.Forms.GroupBox
    Public WithEvents _optUsage_2 As System.Windows.Forms.RadioButton
    Public WithEvents _optUsage_1 As System.Windows.Forms.RadioButton
    Public WithEvents FrmUsage As System.Windows.Forms.GroupBox
    Public WithEvents _txtkcs_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtkcs_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtkcs_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtkcs_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtkcs_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtkcs_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtkcs_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtkcs_3 As System.Windows.Forms.TextBox
End Class
