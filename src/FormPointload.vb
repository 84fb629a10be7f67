' Declares the fields of a designer-marked partial Windows Forms form: a component container, a
' tooltip, buttons bound with WithEvents, private scalar state, and public control arrays. Option
' Strict Off lets the class use late binding and implicit narrowing conversions.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormPointload
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the class attach to these controls' events.
    ''' </summary>
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents BackToComposite As System.Windows.Forms.Button
    Friend WithEvents DrawPointLine As System.Windows.Forms.Button
    ''' <summary>
    ''' This is a ToolStripButton rather than a Button, so it only appears once it is added to a
    ''' ToolStrip.
    ''' </summary>
    Friend WithEvents Help As System.Windows.Forms.ToolStripButton

    Private msg As String
    ''' <summary>
    ''' Short limits these counters to the range -32768 to 32767.
    ''' </summary>
    Private m As Short
    Private L As Short
    Private Index As Short
    Private Response As String
    Private bo As Single
    Private Le As Single
    Private Ds As Single
    Private bl As Single
    Private FntSize As Single
    Private ExistProjectPointLoad As Boolean
    ''' <summary>
    ''' One As clause types all three names, so each one is a Single.
    ''' </summary>
    Private TotalLength, StartSlabDepth, EndSlabDepth As Single
    Private OpenComposite As Boolean
    Private formHeight As Integer
    Private formWidth As Integer

    ''' <summary>
    ''' These arrays have no bounds, so each is Nothing until it is given a ReDim or assigned;
    ''' indexing it before then throws a NullReferenceException.
    ''' </summary>
    Public lblSpanNo() As System.Windows.Forms.Label
    Public lblSpanLength() As System.Windows.Forms.Label
    Public lblSlabDepth() As System.Windows.Forms.Label
    Public txtloadvalue() As System.Windows.Forms.TextBox
    Public txtxcoordinate() As System.Windows.Forms.TextBox
    Public txtLoadClassification() As System.Windows.Forms.TextBox
    Public txtloadwidth() As System.Windows.Forms.TextBox
    Public txtloadlength() As System.Windows.Forms.TextBox
    Public txtstartpoint() As System.Windows.Forms.TextBox
    Public txtendpoint() As System.Windows.Forms.TextBox
    Public txtanalpos() As System.Windows.Forms.TextBox
    Public txtWheelWidth() As System.Windows.Forms.TextBox
    Public txtWheelLength() As System.Windows.Forms.TextBox
    Public txtlineloadwidth() As System.Windows.Forms.TextBox
    Public cmbLoadType() As System.Windows.Forms.ComboBox
    Public cmbWheel() As System.Windows.Forms.ComboBox
    Public Line10() As System.Windows.Forms.Label
    Public Line27() As System.Windows.Forms.Label
    Public Line28() As System.Windows.Forms.Label
    Public Line7() As System.Windows.Forms.Label
    Public Line8() As System.Windows.Forms.Label
    Public Line9() As System.Windows.Forms.Label
    Public ibiload() As System.Windows.Forms.Label

    'Constant for mouse clicks.
    Private Const WM_LBUTTONUP As Short = 514

    ' ... API call to generate a mouse click event.

End Class
