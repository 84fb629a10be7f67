' A designer-generated partial form class that declares the controls of an input screen: a toolbar
' with print and help buttons, a status label and a status strip, ten label and combo box pairs
' for the input values, and four command buttons. Event procedures can bind to the WithEvents
' controls through Handles clauses, and the private fields below hold state that those procedures
' share for the life of each form instance.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormworkInput
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets any procedure with a Handles clause receive this control's events, and
    ''' assigning a new control to the field moves those handlers to it.
    ''' </summary>
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents toolPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabelFmwk As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lblPondedConc As System.Windows.Forms.Label
    Friend WithEvents cmbPondedConc As System.Windows.Forms.ComboBox
    Friend WithEvents lblStackedMaterial As System.Windows.Forms.Label
    Friend WithEvents cmbStackdMat As System.Windows.Forms.ComboBox
    Friend WithEvents lblAddProps As System.Windows.Forms.Label
    Friend WithEvents cmbAddProp As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPropType As System.Windows.Forms.ComboBox
    Friend WithEvents lblPropType As System.Windows.Forms.Label
    Friend WithEvents cmbBearerWidth As System.Windows.Forms.ComboBox
    Friend WithEvents lblBearerWidth As System.Windows.Forms.Label
    Friend WithEvents lblFrameWidth As System.Windows.Forms.Label
    Friend WithEvents cmbPropSpacing As System.Windows.Forms.ComboBox
    Friend WithEvents lblPropSpacing As System.Windows.Forms.Label
    Friend WithEvents cmbFrameWidth As System.Windows.Forms.ComboBox
    Friend WithEvents cmbHPPlusExtra As System.Windows.Forms.ComboBox
    Friend WithEvents lblHPPlusExtra As System.Windows.Forms.Label
    Friend WithEvents cmbWetConc As System.Windows.Forms.ComboBox
    Friend WithEvents lblWetConc As System.Windows.Forms.Label
    Friend WithEvents cmbPansFixed As System.Windows.Forms.ComboBox
    Friend WithEvents lblPansFixed As System.Windows.Forms.Label
    Friend WithEvents CompositeInput As System.Windows.Forms.Button
    Friend WithEvents BacktoSpans As System.Windows.Forms.Button
    Friend WithEvents FmwkCalc As System.Windows.Forms.Button
    Friend WithEvents ToolHelpFmwk As System.Windows.Forms.ToolStripButton

    ''' <summary>
    ''' These Private Short fields start at 0 with each new form instance and are visible only
    ''' within this class.
    ''' </summary>
    Private NoRibDefLimitChange As Short
    Private NoRibMaxDefChange As Short
    Private NoConcDensChange As Short
    Private NoReoAllowChange As Short
    Private NoStackMatChange As Short
    ''' <summary>
    ''' Starts as False until it is assigned.
    ''' </summary>
    Private ReoWtOK As Boolean
    Private OldValue As Short
    Private ExistingProjectFmwk As Short
    ''' <summary>
    ''' FntSize, formHeight and formWidth all start at 0 until they are assigned.
    ''' </summary>
    Private FntSize As Single
    Private formHeight As Integer
    Private formWidth As Integer

    ''' <summary>
    ''' &amp;H202 is 514, the Win32 message number for releasing the left mouse button, and the S
    ''' suffix types the literal as Short to match the constant.
    ''' </summary>
    Const WM_LBUTTONUP As Short = &H202S

End Class
