' Declares the controls and working state of a Windows Forms window. The constructor runs the
' designer's InitializeComponent only while the shared flag Common.InitializeChangePropPos is
' False, and sets that flag to True first, so only the first instance built while the flag is
' False gets its controls created. Dispose releases the designer's component container and then
' hands off to the base form.
Imports VB = Microsoft.VisualBasic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ChangePropPos
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        ' Once the flag is True, any later instance skips InitializeComponent, so its control
        ' fields stay Nothing unless other code resets the flag.
        If Common.InitializeChangePropPos = False Then
            Common.InitializeChangePropPos = True
            'This call is required by the Windows Form Designer.
            InitializeComponent()
        End If
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True only on an explicit Dispose call; from a finalizer it is False, and
        ' managed components must not be touched then.
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' The base form's cleanup runs whether or not Disposing is True.
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents _picProp_11 As System.Windows.Forms.PictureBox
    Public WithEvents _picProp_10 As System.Windows.Forms.PictureBox
    Public WithEvents _picProp_9 As System.Windows.Forms.PictureBox
    Public WithEvents _picProp_8 As System.Windows.Forms.PictureBox
    Public WithEvents _picProp_7 As System.Windows.Forms.PictureBox
    Public WithEvents _picProp_6 As System.Windows.Forms.PictureBox
    Public WithEvents _picProp_5 As System.Windows.Forms.PictureBox
    Public WithEvents _picProp_4 As System.Windows.Forms.PictureBox
    Public WithEvents _picProp_3 As System.Windows.Forms.PictureBox
    Public WithEvents _picProp_2 As System.Windows.Forms.PictureBox
    Public WithEvents _picProp_1 As System.Windows.Forms.PictureBox
    Public WithEvents _txtBlockSpan_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtBlockSpan_9 As System.Windows.Forms.TextBox
    Friend WithEvents PicPropDelete As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents PrevBlock As System.Windows.Forms.Button
    Friend WithEvents NextBlock As System.Windows.Forms.Button
    Friend WithEvents AddPropFrame As System.Windows.Forms.Button
    Friend WithEvents CancelChanges As System.Windows.Forms.Button
    Friend WithEvents cmdReAnalyse As System.Windows.Forms.Button
    Friend WithEvents Help As System.Windows.Forms.ToolStripButton
#End Region 

    Dim ChangeValue As Single
	''' <summary>
	''' In Visual Basic an array bound is the upper index, so OldValue(10) holds 11 values indexed 0
	''' to 10.
	''' </summary>
	Dim OldValue(10) As Single
	Dim ReDesign As Short
	Dim ScaleDrawLengthHidden As Double
    Dim FirstChange As Short
	Dim q As Single
	Dim p As Single
	Dim TotalLength As Single
	Dim LeftFrame As Short
	Dim DragX As Single
	Dim DragY As Single
	Dim DrgY As Single
	Dim PropBeingMoved As Short
	Dim Title As String
	Dim Num As Short
	Dim FntSize As Single
	Dim Button As Short
	Dim Shift As Short
	Dim Xcoord As Single
	Dim Ycoord As Single
	Dim Index As Short
	Dim widthfac As Double
	Dim heightfac As Double
	Dim OldXCoord As Single
	Dim OldYCoord As Single
	Dim CurrentX As Integer
    ''' <summary>
    ''' Holds 11 flags indexed 0 to 10, which matches the bounds of txtBlockSpan and lblBlockSpan.
    ''' </summary>
    Dim MustReanalyseBlock(10) As Boolean
    Dim dragging As Boolean
    Dim beginX, beginY As Integer
    Dim MustReAnalyse As Boolean = False
    Public lblBlockSpan(10) As System.Windows.Forms.Label

    Public txtBlockSpan(10) As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Holds 12 slots indexed 0 to 11, while the declared fields run only from _picProp_1 to
    ''' _picProp_11, so slot 0 has no matching field here.
    ''' </summary>
    Public picprop(11) As System.Windows.Forms.PictureBox
    Dim NewNoofSpans(10) As Short
    Dim AddingProp As Short
    Dim LeftLength As Single
End Class
