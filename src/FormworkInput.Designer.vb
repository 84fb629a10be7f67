Partial Class FormworkInput
    Inherits System.Windows.Forms.Form

    Public txtFmwkDefLimit(10) As System.Windows.Forms.TextBox
    Public txtMaxDef(10) As System.Windows.Forms.TextBox
    Public txtConcDens(10) As System.Windows.Forms.TextBox
    Public txtReoAllow(10) As System.Windows.Forms.TextBox
    Public txtStackdMat(10) As System.Windows.Forms.TextBox
    Public lblSpanLength(10) As System.Windows.Forms.Label
    Public lblSlabDepth(10) As System.Windows.Forms.Label
    Public lblSpanNo(10) As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        On Error GoTo 0
        If Not Common.InitializeFormworkInput Then
            InitializeComponent()
            Common.InitializeFormworkInput = True
        End If
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents FrmHPPlusExtra As System.Windows.Forms.GroupBox
    Public WithEvents cmdPrintForm As System.Windows.Forms.Button
    Public WithEvents cmdCapture As System.Windows.Forms.Button
    Public WithEvents Picture1 As System.Windows.Forms.PictureBox
    Public WithEvents _txtMaxDef_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtMaxDef_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtMaxDef_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtMaxDef_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtMaxDef_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtMaxDef_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtMaxDef_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtMaxDef_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtMaxDef_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtMaxDef_1 As System.Windows.Forms.TextBox
    Public WithEvents frmPropType As System.Windows.Forms.GroupBox
    Public WithEvents _optAnalysis_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optAnalysis_2 As System.Windows.Forms.RadioButton
    Public WithEvents frmAnalysisOption As System.Windows.Forms.GroupBox
    Public WithEvents PictLogo As System.Windows.Forms.PictureBox
    Public WithEvents _txtStackdMat_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtStackdMat_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtStackdMat_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtStackdMat_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtStackdMat_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtStackdMat_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtStackdMat_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtStackdMat_3 As System.Windows.Forms.TextBox
End Class
