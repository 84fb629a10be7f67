' Declares the designer-made fields and construction of a Windows form that shows formwork
' analysis output: picture boxes for stages and deflection, project and result labels, navigation
' buttons, a print and summary drop-down on a tool strip, a status strip, a timer, a save dialog
' and PowerPacks line shapes. The constructor builds the controls only while a shared flag in
' Common is still False, then sets that flag. Dispose releases the designer's component container
' before handing off to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormworkAnalOutput
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets event handlers bind to these controls through Handles clauses; ToolTip1
    ''' above has no WithEvents, so it raises nothing that can be caught that way.
    ''' </summary>
    Public WithEvents cmdCapture As System.Windows.Forms.Button
    Public WithEvents cmdPrintForm As System.Windows.Forms.Button
    Public WithEvents Picture1 As System.Windows.Forms.PictureBox
    Public WithEvents txtWait As System.Windows.Forms.TextBox
    Public WithEvents PictLogo As System.Windows.Forms.PictureBox
    Public WithEvents picStageIIb As System.Windows.Forms.PictureBox
    Public WithEvents picStageIIa As System.Windows.Forms.PictureBox
    Public WithEvents picStageI As System.Windows.Forms.PictureBox
    Public WithEvents picDeflection As System.Windows.Forms.PictureBox
    Public WithEvents lblProject As System.Windows.Forms.Label
    Public WithEvents lblProjectName As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents panelCover As System.Windows.Forms.TextBox
    Friend WithEvents toolPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents toolCurrentForm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolAudit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents labelFormworkMode As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblCurrentSpan As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabelAnalOut As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents LblDesignResult As System.Windows.Forms.Label
    Friend WithEvents ToolSummaryMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolSummaryInput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolSummaryNoInput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblReport As System.Windows.Forms.Label
    Friend WithEvents lblDesOKOther As System.Windows.Forms.Label
    Friend WithEvents BackToFmwk As System.Windows.Forms.Button
    Friend WithEvents BacktoSpans As System.Windows.Forms.Button
    Friend WithEvents ChangePropPos As System.Windows.Forms.Button
    Friend WithEvents PreviousBlock As System.Windows.Forms.Button
    Friend WithEvents NextBlock As System.Windows.Forms.Button
    Friend WithEvents FmwkDesign As System.Windows.Forms.Button
    Friend WithEvents Help As System.Windows.Forms.ToolStripButton
    Friend WithEvents SavingResults As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' LineShape objects are drawn only inside a ShapeContainer, so every line shape below is
    ''' hosted by this container.
    ''' </summary>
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
    Friend WithEvents lblDeckEnds As System.Windows.Forms.Label

    ''' <summary>
    ''' Form-level working values kept between calls: a font size and the form's height and width.
    ''' </summary>
    Dim FntSize As Single

    Dim formHeight As Integer
    Dim formWidth As Integer

    ''' <summary>
    ''' Starts at zero each time an instance is made.
    ''' </summary>
    Dim TimerCounter As Integer = 0

    ''' <summary>
    ''' Public, so code outside the form can read or set whether a tool item was closed.
    ''' </summary>
    Public toolItemClosed As Boolean

    Dim FormworkAnalOutputStarted As Boolean

    Dim ThisFolderName As String

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' InitializeComponent runs only when Common.InitializeFormworkAnalOutput is False, so
        ' later constructions skip it.
        If Not Common.InitializeFormworkAnalOutput Then
            InitializeComponent()
            ' The flag is set only after InitializeComponent returns, so an exception while
            ' building the controls leaves it False and the next construction tries again.
            Common.InitializeFormworkAnalOutput = True
        End If
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True on an explicit Dispose call; on the finalizer path it is False, and
        ' managed objects such as the container must not be touched.
        If Disposing Then
            ' components is Nothing when the designer added no container-owned component, so the
            ' check avoids a null call.
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        ' Always reached, whatever the flag, so the base form still releases its window handle and
        ' child controls.
        MyBase.Dispose(Disposing)
    End Sub
End Class
