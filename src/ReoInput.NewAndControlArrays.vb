' Constructs and disposes the ReoInput form and declares its repeated controls. The constructor
' runs InitializeComponent only while the InitializeReoInput flag is False, then sets the flag, so
' the designer layout is skipped on later constructions while the flag stays True. Dispose
' releases the designer component container before handing off to the base form. Repeated controls
' are reachable in two ways: as individually named WithEvents fields, and through indexable lists
' that start out filled with empty slots so code can address a control by number.
Option Strict Off
Option Explicit On
Partial Public Class ReoInput
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code"
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		' The base form must be constructed before InitializeComponent creates child controls and
		' places them on it.
		MyBase.New()
		'This call is required by the Windows Form Designer.
        If Not InitializeReoInput Then
            InitializeComponent()
            ' The flag is set only after the call returns, so if InitializeComponent throws, the
            ' flag stays False and the next construction tries the layout again.
            InitializeReoInput = True
        End If
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Child components are released only on an explicit Dispose; a finalizer-driven call, with
		' Disposing False, must not touch other managed objects.
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' The base call runs on both paths, so the form's own resources are freed whether or not
		' Disposing is True.
		MyBase.Dispose(Disposing)
	End Sub
    Private msgshown As Boolean = False
    ''' <summary>
    ''' VB array bounds are inclusive, so Label(40) yields 41 Nothing entries. Count starts at 41
    ''' with indices 0 through 40, and items can be replaced by index without calling Add.
    ''' </summary>
    Public lblSpanNo As New List(Of System.Windows.Forms.Label)(New System.Windows.Forms.Label(40) {})
    Public lblSpanLength As New List(Of System.Windows.Forms.Label)(New System.Windows.Forms.Label(10) {})
    Public lblSlabDepth As New List(Of System.Windows.Forms.Label)(New System.Windows.Forms.Label(10) {})
    Public lblSupportNo As New List(Of System.Windows.Forms.Label)(New System.Windows.Forms.Label(10) {})
    ''' <summary>
    ''' Each (10) list starts with 11 empty slots, indices 0 to 10. Assigning at index 11 throws
    ''' ArgumentOutOfRangeException, so any later entry must be appended with Add.
    ''' </summary>
    Public txtNegReoArea As New List(Of System.Windows.Forms.TextBox)(New System.Windows.Forms.TextBox(10) {})
    Public txtNegReoStrength As New List(Of System.Windows.Forms.TextBox)(New System.Windows.Forms.TextBox(10) {})
    Public txtDuctilityClass As New List(Of System.Windows.Forms.TextBox)(New System.Windows.Forms.TextBox(10) {})
    Public txtNegReoCentre As New List(Of System.Windows.Forms.TextBox)(New System.Windows.Forms.TextBox(10) {})
    Public txtNegReoEffLHS As New List(Of System.Windows.Forms.TextBox)(New System.Windows.Forms.TextBox(10) {})
    Public txtNegReoEffRHS As New List(Of System.Windows.Forms.TextBox)(New System.Windows.Forms.TextBox(10) {})
    Public txtTopDefReoArea As New List(Of System.Windows.Forms.TextBox)(New System.Windows.Forms.TextBox(10) {})
    Public txtTopDefReoCentre As New List(Of System.Windows.Forms.TextBox)(New System.Windows.Forms.TextBox(10) {})
    Public txtFERArea As New List(Of System.Windows.Forms.TextBox)(New System.Windows.Forms.TextBox(10) {})
    Public txtFERStrength As New List(Of System.Windows.Forms.TextBox)(New System.Windows.Forms.TextBox(10) {})
    Public txtPosReoArea As New List(Of System.Windows.Forms.TextBox)(New System.Windows.Forms.TextBox(10) {})
    Public txtPosReoStrength As New List(Of System.Windows.Forms.TextBox)(New System.Windows.Forms.TextBox(10) {})
    Public txtPosReoDuctility As New List(Of System.Windows.Forms.TextBox)(New System.Windows.Forms.TextBox(10) {})
    Public txtPosReoEffDepth As New List(Of System.Windows.Forms.TextBox)(New System.Windows.Forms.TextBox(10) {})
    Public txtPosReoEffLHS As New List(Of System.Windows.Forms.TextBox)(New System.Windows.Forms.TextBox(10) {})
    Public txtPosReoEffRHS As New List(Of System.Windows.Forms.TextBox)(New System.Windows.Forms.TextBox(10) {})
    Public WithEvents Picture1 As PictureBox
    Public WithEvents cmdCapture As System.Windows.Forms.Button
    Public WithEvents cmdPrintForm As System.Windows.Forms.Button
    ''' <summary>
    ''' WithEvents lets event handlers bind to each of these individually named boxes through
    ''' Handles clauses.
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
