' Builds and tears down a Windows Forms form that holds many numbered result labels. The
' constructor runs InitializeComponent only while the shared Common.InitializeCompDesign flag is
' False, then sets it True. That flag is state shared across every instance, so it must be cleared
' between constructions for each form to get its controls. Dispose releases the components
' container before passing to the base form. Designer-style WithEvents fields with numeric
' suffixes, such as _lblSpan_1 to _lblSpan_10, sit beside Label arrays of matching names, which
' are empty until code assigns their slots.
Partial Public Class CompDesign
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        ' InitializeComponent runs only while the shared Common.InitializeCompDesign flag is
        ' False. Its callers clear the flag before each New CompDesign, and FormClosing and the
        ' Back buttons clear it again, so each new form builds its controls.
        If Not Common.InitializeCompDesign Then
            InitializeComponent()
            ' Once this runs, a later New CompDesign made while the flag is still True skips
            ' InitializeComponent and leaves every WithEvents control field as Nothing.
            Common.InitializeCompDesign = True
        End If
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True for an explicit Dispose call and False from the finalizer. Only the
        ' explicit path touches components, because other managed objects may already be finalized
        ' by then.
        If Disposing Then
            ' The components container can be Nothing, so this check avoids calling Dispose on a
            ' null reference.
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        ' The base call runs on both paths, so the form's handle and child controls are released
        ' whether or not components existed.
        MyBase.Dispose(Disposing)
    End Sub

    ''' <summary>
    ''' WithEvents lets handlers bind to these fields through Handles clauses. Assigning a different
    ''' control to a field moves those handlers to the new control.
    ''' </summary>
    Public WithEvents txtInputInfo As System.Windows.Forms.TextBox
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents cmdCapture As System.Windows.Forms.Button
    Public WithEvents cmdPrintForm As System.Windows.Forms.Button
    Public WithEvents Picture1 As System.Windows.Forms.PictureBox
    Public WithEvents PictLogo As System.Windows.Forms.PictureBox
    Public WithEvents lblSecReo As System.Windows.Forms.Label
    Public WithEvents _lblPointLoadNo_11 As System.Windows.Forms.Label
    Public WithEvents _lblPointLoadNo_10 As System.Windows.Forms.Label
    Public WithEvents _lblPointLoadNo_9 As System.Windows.Forms.Label
    Public WithEvents _lblPointLoadNo_8 As System.Windows.Forms.Label
    Public WithEvents _lblPointLoadNo_7 As System.Windows.Forms.Label
    Public WithEvents _lblPointLoadNo_6 As System.Windows.Forms.Label
    Public WithEvents _lblPointLoadNo_5 As System.Windows.Forms.Label
    Public WithEvents _lblPointLoadNo_4 As System.Windows.Forms.Label
    Public WithEvents _lblPointLoadNo_3 As System.Windows.Forms.Label
    Public WithEvents _lblPointLoadNo_2 As System.Windows.Forms.Label
    Public WithEvents _lblPointLoadNo_1 As System.Windows.Forms.Label
    Public WithEvents lblPunchShearCap As System.Windows.Forms.Label
    Public WithEvents lblPunchShear As System.Windows.Forms.Label
    Public WithEvents lblBeamFlexCrack As System.Windows.Forms.Label
    Public WithEvents lblPosMomOK As System.Windows.Forms.Label
    Public WithEvents lblFireDesign As System.Windows.Forms.Label
    Public WithEvents lblSecondReo As System.Windows.Forms.Label
    Public WithEvents lblCompositeDefOK As System.Windows.Forms.Label
    Public WithEvents lblNegMomComposite As System.Windows.Forms.Label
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
    Public WithEvents lblSlabDepthTitle As System.Windows.Forms.Label
    Public WithEvents lblFireDesOK As System.Windows.Forms.Label
    Public WithEvents lblFERReqd As System.Windows.Forms.Label
    Public WithEvents _lblSpan_10 As System.Windows.Forms.Label
    Public WithEvents _lblSpan_9 As System.Windows.Forms.Label
    Public WithEvents _lblSpan_8 As System.Windows.Forms.Label
    Public WithEvents _lblSpan_7 As System.Windows.Forms.Label
    Public WithEvents _lblSpan_6 As System.Windows.Forms.Label
    Public WithEvents _lblSpan_5 As System.Windows.Forms.Label
    Public WithEvents _lblSpan_4 As System.Windows.Forms.Label
    Public WithEvents _lblSpan_3 As System.Windows.Forms.Label
    Public WithEvents _lblSpan_2 As System.Windows.Forms.Label
    Public WithEvents _lblSpan_1 As System.Windows.Forms.Label
    Public WithEvents lblSpanLength As System.Windows.Forms.Label
    Public WithEvents lblAsec As System.Windows.Forms.Label
    Public WithEvents lblPosMomCapDef As System.Windows.Forms.Label
    Public WithEvents lblShortTermMom As System.Windows.Forms.Label
    Public WithEvents lblMaxDef1 As System.Windows.Forms.Label
    Public WithEvents lblDef As System.Windows.Forms.Label
    Public WithEvents lblStageIIb As System.Windows.Forms.Label
    Public WithEvents lblSlabFlexCrack As System.Windows.Forms.Label
    Public WithEvents lblShearOK As System.Windows.Forms.Label
    Public WithEvents lblShearCap As System.Windows.Forms.Label
    Public WithEvents lblShear As System.Windows.Forms.Label
    Public WithEvents lblNegMomOK As System.Windows.Forms.Label
    Public WithEvents lblNegMomCap As System.Windows.Forms.Label
    Public WithEvents lblNegReo As System.Windows.Forms.Label
    Public WithEvents lblNegMom As System.Windows.Forms.Label
    Public WithEvents _lblSupportNo_11 As System.Windows.Forms.Label
    Public WithEvents _lblSupportNo_10 As System.Windows.Forms.Label
    Public WithEvents _lblSupportNo_9 As System.Windows.Forms.Label
    Public WithEvents _lblSupportNo_8 As System.Windows.Forms.Label
    Public WithEvents _lblSupportNo_7 As System.Windows.Forms.Label

    ''' <summary>
    ''' Each instance has its own IsPrinting, and it starts False. This differs from the shared
    ''' constructor flag, which outlives any single form.
    ''' </summary>
    Dim IsPrinting As Boolean = False

    ''' <summary>
    ''' Visual Basic array sizes are upper bounds, so lblSlabDepth(10) has 11 slots, indices 0
    ''' through 10, while the fields run _lblSlabDepth_1 to _lblSlabDepth_10. Every slot starts as
    ''' Nothing until it is assigned.
    ''' </summary>
    Dim lblSlabDepth(10) As Label
    Dim lblSpan(10) As Label
    Dim lblSupportNo(11) As Label
    ''' <summary>
    ''' lblPointLoadNo(12) gives 13 slots, indices 0 through 12, which is one above the highest
    ''' _lblPointLoadNo field suffix, 11.
    ''' </summary>
    Dim lblPointLoadNo(12) As Label
    Dim lblSpanNo(10) As Label
    Dim lblSpanDesignIIOK(10) As Label
    Dim txtCompositeDefOK(10) As Label
    Dim txtBeamFlexCrack(11) As Label
    Dim txtShear(11) As Label
    Dim txtShearCap(11) As Label
    Dim txtSlabFlexCrack(11) As Label
    Dim txtNegMom(11) As Label
    Dim txtNegReo(11) As Label
    Dim txtPosMom(10) As Label
    Dim txtPosMomCap(10) As Label

    Dim txtNegMomCap(11) As Label
    Dim txtNegMomOK(11) As Label
    Dim txtShearOK(11) As Label
    Dim txtPosMomCapDef(11) As Label
    Dim txtAsec(11) As Label
    Dim txtFERReqd(11) As Label
    Dim txtFireDesOK(11) As Label
    Dim txtNegMom2b(11) As Label
    Dim txtNegMomCap2b(11) As Label
    ''' <summary>
    ''' txtDef, txtMaxDef1, txtPosMomOK and several arrays above have bound 10, while many of their
    ''' neighbours have 11. So index 11 is valid for txtShear but throws IndexOutOfRangeException
    ''' for txtDef.
    ''' </summary>
    Dim txtDef(10) As Label
    Dim txtMaxDef1(10) As Label
    Dim txtReact2b(11) As Label
    Dim txtShortTermMom(11) As Label
    Dim txtShear2b(11) As Label
    Dim txtSecReo(11) As Label
    Dim txtPunchShear(11) As Label
    Dim txtPunchShearCap(11) As Label
    Dim txtPosMomOK(10) As Label
End Class
