' Declares the controls of a Windows Forms dialog along with form-level working fields, and
' contains no methods. The controls are mostly labels and combo boxes, plus four group boxes, four
' buttons, a toolbar button and a tooltip. Controls declared WithEvents can have handlers attached
' through Handles clauses. The Short, String, Single, Integer and Boolean fields hold per-instance
' state that starts at its type's default value.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class CompositeInput
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Unlike the Friend controls, the tooltip is Public, so code outside the assembly can reach
    ''' it. It is not declared WithEvents, so its events cannot be bound with Handles clauses.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblBuildLocation As System.Windows.Forms.Label
    Friend WithEvents cmbBuildLocation As System.Windows.Forms.ComboBox
    Friend WithEvents cmbExposure As System.Windows.Forms.ComboBox
    Friend WithEvents lblExposure As System.Windows.Forms.Label
    Friend WithEvents cmbDeckFireReo As System.Windows.Forms.ComboBox
    Friend WithEvents lblDeckFireReo As System.Windows.Forms.Label
    Friend WithEvents cmbShrinkFireReo As System.Windows.Forms.ComboBox
    Friend WithEvents lblShrinkFireReo As System.Windows.Forms.Label
    Friend WithEvents frmShrinkReoFire As System.Windows.Forms.GroupBox
    Friend WithEvents cmbRedist As System.Windows.Forms.ComboBox
    Friend WithEvents lblRedist As System.Windows.Forms.Label
    Friend WithEvents lblShrinkRedist As System.Windows.Forms.Label
    Friend WithEvents cmbShrinkRedist As System.Windows.Forms.ComboBox
    Friend WithEvents lblFlexCrackControl As System.Windows.Forms.Label
    Friend WithEvents cmbFlexCrackControl As System.Windows.Forms.ComboBox
    Friend WithEvents lblRestraint As System.Windows.Forms.Label
    Friend WithEvents cmbRestraint As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDegCC As System.Windows.Forms.ComboBox
    Friend WithEvents lblDegCC As System.Windows.Forms.Label
    Friend WithEvents cmbCCPos As System.Windows.Forms.ComboBox
    Friend WithEvents lblCCPos As System.Windows.Forms.Label
    Friend WithEvents cmbMeshType As System.Windows.Forms.ComboBox
    Friend WithEvents lblMeshType As System.Windows.Forms.Label
    Friend WithEvents cmbMesh As System.Windows.Forms.ComboBox
    Friend WithEvents lblMesh As System.Windows.Forms.Label
    Friend WithEvents frmLocation As System.Windows.Forms.GroupBox
    Friend WithEvents frmFCC As System.Windows.Forms.GroupBox
    Friend WithEvents frmRedist As System.Windows.Forms.GroupBox
    Friend WithEvents BacktoSpans As System.Windows.Forms.Button
    Friend WithEvents BackToFmwk As System.Windows.Forms.Button
    Friend WithEvents ReoInput As System.Windows.Forms.Button
    Friend WithEvents lblNegReoCentreAll As System.Windows.Forms.Label
    Friend WithEvents cmbDefineReo As System.Windows.Forms.ComboBox
    Friend WithEvents lblDefineReo As System.Windows.Forms.Label
    Friend WithEvents ToolHelpFmwk As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbPointLine As System.Windows.Forms.ComboBox
    Friend WithEvents lblPointLine As System.Windows.Forms.Label
    Friend WithEvents CompositeCalc As System.Windows.Forms.Button
    Friend WithEvents lblvarsize As System.Windows.Forms.Label

    ''' <summary>
    ''' Dim at class level makes these fields Private to the form, and each Short starts at 0 for
    ''' every new instance.
    ''' </summary>
    Dim NoSuperDeadLoadChange As Short
    Dim NoImposedLoadChange As Short
    Dim NoConcStrengthChange As Short
    Dim NoSlabDefCriterionChange As Short
    Dim NoSlabDefLimitChange As Short
    Dim NoShortTermFacChange As Short
    Dim NoLongTermFacChange As Short
    Dim NokcsChange As Short
    Dim NoCombFacChange As Short
    Dim NoImpLdDefLimit2Change As Short
    ''' <summary>
    ''' Starts as Nothing until it is assigned.
    ''' </summary>
    Dim OldValue As String
    Dim ExistingProjectComp As Short
    ''' <summary>
    ''' FntSize, formHeight and formWidth each start at 0 for every new instance of the form.
    ''' </summary>
    Dim FntSize As Single
    Dim formHeight As Integer
    Dim formWidth As Integer
    ''' <summary>
    ''' Starts False for every new instance of the form.
    ''' </summary>
    Dim toolBarClicked As Boolean

    ''' <summary>
    ''' &amp;H202 is the Win32 code for releasing the left mouse button. It equals 514, which fits
    ''' well within a Short.
    ''' </summary>
    Private Const WM_LBUTTONUP As Short = &H202    'Message to simulate a left click of a mouse
End Class
