<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CompAnalOutput
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        If Not Common.InitializeCompAnalOutput Then
            InitializeComponent()
            Common.InitializeCompAnalOutput = True
        End If
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As ToolTip
    Public WithEvents cmdCapture As Button
    Public WithEvents cmdPrintForm As Button
    Public WithEvents Picture1 As PictureBox
    Public WithEvents txtWait As TextBox
    Public WithEvents PictLogo As PictureBox
    Public WithEvents picStageI As PictureBox
    Public WithEvents picDeflection As PictureBox
    Public WithEvents lblProject As Label
    Public WithEvents lblProjectName As Label
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents panelCover As TextBox
    Friend WithEvents toolPrint As ToolStripDropDownButton
    Friend WithEvents toolCurrentForm As ToolStripMenuItem
    Friend WithEvents toolAudit As ToolStripMenuItem
    Friend WithEvents Panel1 As Panel
    Friend WithEvents labelFormworkMode As Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblCurrentSpan As Label
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents StatusLabelAnalOut As ToolStripStatusLabel
    Friend WithEvents LblDesignResult As Label
    Friend WithEvents ToolSummaryMenu As ToolStripMenuItem
    Friend WithEvents ToolSummaryInput As ToolStripMenuItem
    Friend WithEvents ToolSummaryNoInput As ToolStripMenuItem
    Friend WithEvents lblReport As Label
    Friend WithEvents lblDesOKOther As Label
    Friend WithEvents BacktoSpans As Button
    Friend WithEvents ChangePropPos As Button
    Friend WithEvents BacktoComp As Button
    Friend WithEvents CompDesignButton As Button
    Friend WithEvents TabResults As Button
    Friend WithEvents BacktoAnalysis As Button
    Friend WithEvents ZoomOne As Button
    Friend WithEvents ZoomAll As Button
    Friend WithEvents Help As ToolStripButton
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineDefShape As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineReaction As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LinePermSup1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LinePermSup3 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LinePermSup2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LinePermSup4 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineProp2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineProp1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents lineUDL As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents lineNegMom As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LinePosMom As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Line3kPa As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineBending As Microsoft.VisualBasic.PowerPacks.LineShape

    Private FntSize As Single
    Private formHeight As Integer
    Private formWidth As Integer
    Private TimerCounter As Integer = 0
    Public toolItemClosed As Boolean
    Private CompAnalOutputStarted As Boolean
    Private ThisFolderName As String
End Class
