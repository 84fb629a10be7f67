Partial Class SpanInformation
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        LHSValid = False
        RHSValid = False
        LblSpanNo = New System.Windows.Forms.Label(10) {}
        txtSpanLength = New System.Windows.Forms.TextBox(10) {}
        txtSlabDepth = New System.Windows.Forms.TextBox(10) {}
        lblSupportNo = New System.Windows.Forms.Label(11) {}
        txtSupportWidth = New System.Windows.Forms.TextBox(11) {}
        txtBandBeamDepth = New System.Windows.Forms.TextBox(11) {}
        txtRHSDeckEnd = New System.Windows.Forms.TextBox(11) {}
        lblIsCantilever = New System.Windows.Forms.Label(10) {}
        txtLHSDeckOverhang = New System.Windows.Forms.TextBox(10) {}
        txtRHSDeckOverhang = New System.Windows.Forms.TextBox(10) {}
        If Not Common.InitializeSpanInformation Then
            InitializeComponent()
            Common.InitializeSpanInformation = True
        End If
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not m_Terminate_Called Then
                Form_Terminate()
                m_Terminate_Called = True
            End If
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Public WithEvents _optCoating_2 As System.Windows.Forms.RadioButton
    Public WithEvents _optCoating_1 As System.Windows.Forms.RadioButton
    Public WithEvents FrmCoating As System.Windows.Forms.GroupBox
    Public WithEvents cmdPrintForm As System.Windows.Forms.Button
    Public WithEvents cmdCapture As System.Windows.Forms.Button
    Public WithEvents _txtBandBeamDepth_11 As System.Windows.Forms.TextBox
    Public WithEvents _txtBandBeamDepth_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtBandBeamDepth_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtBandBeamDepth_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtBandBeamDepth_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtBandBeamDepth_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtBandBeamDepth_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtBandBeamDepth_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtBandBeamDepth_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtBandBeamDepth_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtBandBeamDepth_1 As System.Windows.Forms.TextBox
    Public WithEvents Picture1 As System.Windows.Forms.PictureBox
    Public WithEvents PictLogo As System.Windows.Forms.PictureBox
    Public WithEvents _txtRHSDeckEnd_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtSupportWidth_11 As System.Windows.Forms.TextBox
    Public WithEvents _txtRHSDeckEnd_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtRHSDeckEnd_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtRHSDeckEnd_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtRHSDeckEnd_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtRHSDeckEnd_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtRHSDeckEnd_4 As System.Windows.Forms.TextBox
End Class
