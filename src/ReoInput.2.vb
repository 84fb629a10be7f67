Option Strict Off
Option Explicit On
Partial Public Class ReoInput
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code"
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
        If Not InitializeReoInput Then
            InitializeComponent()
            ' Once this flag is set, a later instance skips InitializeComponent, so its designer
            ' controls are not created again.
            InitializeReoInput = True
        End If
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Disposing is False when called from the finalizer; other managed objects must not be
		' touched then.
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' The base form must release its own handle on both paths, so this call stays outside the
		' If.
		MyBase.Dispose(Disposing)
	End Sub
    Private msgshown As Boolean = False
    ''' <summary>
    ''' A VB array size is its upper bound, so this holds 41 labels (0 to 40) and each (10) array
    ''' below holds 11 (0 to 10).
    ''' </summary>
    Public lblSpanNo(40) As System.Windows.Forms.Label
    Public lblSpanLength(10) As System.Windows.Forms.Label
    Public lblSlabDepth(10) As System.Windows.Forms.Label
    Public lblSupportNo(10) As System.Windows.Forms.Label
    Public txtNegReoArea(10) As System.Windows.Forms.TextBox
    Public txtNegReoStrength(10) As System.Windows.Forms.TextBox
    Public txtDuctilityClass(10) As System.Windows.Forms.TextBox
    Public txtNegReoCentre(10) As System.Windows.Forms.TextBox
    Public txtNegReoEffLHS(10) As System.Windows.Forms.TextBox
    Public txtNegReoEffRHS(10) As System.Windows.Forms.TextBox
    Public txtTopDefReoArea(10) As System.Windows.Forms.TextBox
    Public txtTopDefReoCentre(10) As System.Windows.Forms.TextBox
    Public txtFERArea(10) As System.Windows.Forms.TextBox
    Public txtFERStrength(10) As System.Windows.Forms.TextBox
    Public txtPosReoArea(10) As System.Windows.Forms.TextBox
    Public txtPosReoStrength(10) As System.Windows.Forms.TextBox
    Public txtPosReoDuctility(10) As System.Windows.Forms.TextBox
    Public txtPosReoEffDepth(10) As System.Windows.Forms.TextBox
    Public txtPosReoEffLHS(10) As System.Windows.Forms.TextBox
    Public txtPosReoEffRHS(10) As System.Windows.Forms.TextBox
    Public WithEvents Picture1 As PictureBox
    Public WithEvents cmdCapture As System.Windows.Forms.Button
    Public WithEvents cmdPrintForm As System.Windows.Forms.Button
    ''' <summary>
    ''' The arrays above are not WithEvents, so control events can only be handled through these
    ''' named fields, numbered 1 to 10.
    ''' </summary>
    Public WithEvents _txtPosReoDuctility_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtPosReoDuctility_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtPosReoDuctility_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtPosReoDuctility_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtPosReoDuctility_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtPosReoDuctility_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtPosReoDuctility_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtPosReoDuctility_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtPosReoDuctility_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtPosReoDuctility_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegReoEffLHS_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegReoEffLHS_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegReoEffLHS_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegReoEffLHS_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegReoEffLHS_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegReoEffLHS_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegReoEffLHS_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegReoEffLHS_3 As System.Windows.Forms.TextBox
#End Region
End Class
