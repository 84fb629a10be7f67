' Declares the designer-managed half of a Windows Forms window for entering slab span and support
' data. It holds a toolbar, a status strip, file, font, colour and print dialogs, combo boxes and
' a PowerPacks PrintForm. Arrays of labels and text boxes carry the per-span and per-support
' inputs. Form-scope fields beside them keep drawing scales, totals and previously entered values
' for as long as the form instance lives.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.PowerPacks
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SpanInformation
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' These dialogs are Public but not WithEvents, so their events cannot be bound with Handles
    ''' clauses and need AddHandler instead.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public CommonDialog1Open As System.Windows.Forms.OpenFileDialog
    Public CommonDialog1Save As System.Windows.Forms.SaveFileDialog
    Public CommonDialog1Font As System.Windows.Forms.FontDialog
    Public CommonDialog1Color As System.Windows.Forms.ColorDialog
    Public CommonDialog1Print As System.Windows.Forms.PrintDialog
    ''' <summary>
    ''' WithEvents lets event procedures bind to these controls through Handles clauses, and Friend
    ''' limits access to the same assembly.
    ''' </summary>
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents toolSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents statusLabel As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' PrintForm prints an image of a form as it is laid out on screen.
    ''' </summary>
    Friend WithEvents PrintInputForms As Microsoft.VisualBasic.PowerPacks.Printing.PrintForm
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lblSave As System.Windows.Forms.Label
    Friend WithEvents ToolFile As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolOpen1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolNew1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolSave1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolSaveAs1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents CompositeInput As System.Windows.Forms.Button
    Friend WithEvents FmwkInput As System.Windows.Forms.Button
    Friend WithEvents FrameTypeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents lblFrameType As System.Windows.Forms.Label
    Friend WithEvents cmbDeckThickness As System.Windows.Forms.ComboBox
    Friend WithEvents lblCHPThickness As System.Windows.Forms.Label
    Friend WithEvents lblFRR As System.Windows.Forms.Label
    Friend WithEvents cmbFRR As System.Windows.Forms.ComboBox
    Friend WithEvents cmbRibAttachment As System.Windows.Forms.ComboBox
    Friend WithEvents lblRibAttach As System.Windows.Forms.Label
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents ToolHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDrawInput As System.Windows.Forms.Button
    Friend WithEvents ToolPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintInputDataAsReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblStandard As System.Windows.Forms.Label

    Dim ThisFolderName As String
    'Variables for Drawing the Slab
    Dim ScaleDrawLength As Single 'Scale used for drawing the slab
    Dim ScaleDrawHeight As Single 'Scale used for drawing the slab
    Dim n As Short
    Dim TotalLength As Single
    Dim MaxSlabDepth As Single
    ''' <summary>
    ''' In VB.NET the As Single clause applies to both names, so StartX and StartY are both Single.
    ''' </summary>
    Dim StartX, StartY As Single 'Used for drawing slab
    Dim FormStart As Short
    Dim MaxLHOverhang As Single
    Dim MaxRHOverhang As Single
    ' The following are used for resize of form

    Dim LengthSlab As Single
    ''' <summary>
    ''' Short fields hold -32768 to 32767 and start at 0 when the form is created.
    ''' </summary>
    Dim NoSpanLengthChange As Short
    Dim NoSlabDepthChange As Short
    Dim NoSupportWidthChange As Short
    Dim NoBandBeamDepthChange As Short
    Dim OldNoofSpans As Short

    ' The following variable store the previously enter values, these
    '   value are required while deleting the second span

    Dim OldOverhang As Single
    ''' <summary>
    ''' Single fields default to 0 until assigned.
    ''' </summary>
    Dim OldValue As Single
    Dim TRY_Renamed As Short
    Dim FntSize As Single

    Dim WindowSize As Short
    Dim Num As Short
    Dim formHeight As Integer
    Dim formWidth As Integer
    ''' <summary>
    ''' Boolean fields default to False until set.
    ''' </summary>
    Dim LHSValid As Boolean
    Dim RHSValid As Boolean
    Dim m_Terminate_Called As Boolean
    ''' <summary>
    ''' These arrays are Nothing until they are sized or assigned, so indexing them before that
    ''' raises NullReferenceException.
    ''' </summary>
    Public LblSpanNo() As System.Windows.Forms.Label
    Public txtSpanLength() As System.Windows.Forms.TextBox
    Public txtSlabDepth() As System.Windows.Forms.TextBox
    Public lblSupportNo() As System.Windows.Forms.Label
    Public txtSupportWidth() As System.Windows.Forms.TextBox
    Public txtBandBeamDepth() As System.Windows.Forms.TextBox
    Public txtRHSDeckEnd() As System.Windows.Forms.TextBox
    Public lblIsCantilever() As System.Windows.Forms.Label
    Public txtLHSDeckOverhang() As System.Windows.Forms.TextBox
    Public txtRHSDeckOverhang() As System.Windows.Forms.TextBox

    'Announce relevant Windows messages as constants

    Private Const WM_LBUTTONUP As Short = &H202s 'Indicates that the left mouse button is released

End Class
