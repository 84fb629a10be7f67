Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ReoInput
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents BackToComposite As System.Windows.Forms.Button
    ''' <summary>
    ''' Inside this class the name Help means this button, not the System.Windows.Forms.Help class.
    ''' A call to that class needs the full System.Windows.Forms.Help name.
    ''' </summary>
    Friend WithEvents Help As System.Windows.Forms.ToolStripButton

    'The following variables count changes that are introduced as any content of the text boxes are
    'changed.  Compared with the original data read in from either the Text or Mdb file.
    Dim NoNegReoAreaChange As Short
    ''' <summary>
    ''' Each change counter is a Short, so it tops out at 32767. With VB's default overflow
    ''' checking, one more increment raises an OverflowException. A counter stays at zero while its
    ''' column still matches the loaded data.
    ''' </summary>
    Dim NoNegReoStrengthChange As Short
    Dim NoNegReoCentreChange As Short
    Dim NoNegReoDuctilityChange As Short
    Dim NoNegReoEffLHSChange As Short
    Dim NoNegReoEffRHSChange As Short
    Dim NoFERAreaChange As Short
    Dim NoFERStrengthChange As Short
    Dim NoPosReoAreaChange As Short
    Dim NoPosReoStrengthChange As Short
    Dim NoPosReoDuctilityChange As Short
    Dim NoPosReoEffDepthChange As Short
    Dim NoPosReoEffLHSChange As Short
    Dim NoPosReoEffRHSChange As Short
    ''' <summary>
    ''' The top deflection-control counters cover the per-span _txtTopDefReoArea and
    ''' _txtTopDefReoCentre boxes, suffixes 1 to 10.
    ''' </summary>
    Dim NoTopDefReoAreaChange As Short
    Dim NoTopDefReoCentreChange As Short
    'This variable is used to sort out problems with cancel attempts and getting the colour
    Dim nTime As Short
    'This variable is used in the mix of cancel attempts and loss of focus
    Dim OldValue As String
    'This variable determines which format to print the form in depending on whether any of the values on the
    'form were changed (TRUE) or not (FALSE).  It effects the flowchart shown at the end of reinforcement design.
    Dim ExistingProjectReo As Short
    'Used to maintain a consistent Font Size
    Dim FntSize As Single
    'Used to remember the original height and width of the form
    Dim formHeight As Integer
    Dim formWidth As Integer
    Dim toolItemClosed As Boolean


End Class
