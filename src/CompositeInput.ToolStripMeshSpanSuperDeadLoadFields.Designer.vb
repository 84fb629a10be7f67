Partial Class CompositeInput
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents PointLoadEdit As System.Windows.Forms.Button
    Friend WithEvents toolPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabelComp As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cmbMeshSize As System.Windows.Forms.ComboBox
    Public WithEvents lblMeshSize As System.Windows.Forms.Label
    Friend WithEvents _cmbMeshSpan_1 As System.Windows.Forms.ComboBox
    Friend WithEvents _cmbMeshSpan_2 As System.Windows.Forms.ComboBox
    Friend WithEvents _cmbMeshSpan_3 As System.Windows.Forms.ComboBox
    Friend WithEvents _cmbMeshSpan_4 As System.Windows.Forms.ComboBox
    Friend WithEvents _cmbMeshSpan_5 As System.Windows.Forms.ComboBox
    Friend WithEvents _cmbMeshSpan_6 As System.Windows.Forms.ComboBox
    Friend WithEvents _cmbMeshSpan_7 As System.Windows.Forms.ComboBox
    Friend WithEvents _cmbMeshSpan_8 As System.Windows.Forms.ComboBox
    Friend WithEvents _cmbMeshSpan_9 As System.Windows.Forms.ComboBox
    Friend WithEvents _cmbMeshSpan_10 As System.Windows.Forms.ComboBox
    Public WithEvents _txtSuperDeadLoad_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtSuperDeadLoad_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtSuperDeadLoad_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtSuperDeadLoad_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtSuperDeadLoad_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtSuperDeadLoad_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtSuperDeadLoad_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtSuperDeadLoad_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtSuperDeadLoad_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtSuperDeadLoad_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtImposedLoad_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtImposedLoad_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtImposedLoad_7 As System.Windows.Forms.TextBox
End Class
