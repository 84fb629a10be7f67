Partial Class FormPointload
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents toolPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents Line1 As System.Windows.Forms.Label
    Public WithEvents PicStartEnd As System.Windows.Forms.Panel
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabelPtLd As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents _cmbLoadType_0 As System.Windows.Forms.ComboBox
    Friend WithEvents _cmbLoadType_1 As System.Windows.Forms.ComboBox
    Friend WithEvents _cmbLoadType_2 As System.Windows.Forms.ComboBox
    Friend WithEvents _cmbLoadType_3 As System.Windows.Forms.ComboBox
    Friend WithEvents _cmbLoadType_4 As System.Windows.Forms.ComboBox
    Friend WithEvents _cmbLoadType_5 As System.Windows.Forms.ComboBox
    Friend WithEvents _cmbLoadType_6 As System.Windows.Forms.ComboBox
    Friend WithEvents _cmbLoadType_7 As System.Windows.Forms.ComboBox
    Friend WithEvents _cmbLoadType_8 As System.Windows.Forms.ComboBox
    Friend WithEvents _cmbLoadType_9 As System.Windows.Forms.ComboBox
    Friend WithEvents _cmbWheel_0 As System.Windows.Forms.ComboBox
    Friend WithEvents _cmbWheel_1 As System.Windows.Forms.ComboBox
    Friend WithEvents _cmbWheel_2 As System.Windows.Forms.ComboBox
    Friend WithEvents _cmbWheel_3 As System.Windows.Forms.ComboBox
    Friend WithEvents _cmbWheel_4 As System.Windows.Forms.ComboBox
    Friend WithEvents _cmbWheel_5 As System.Windows.Forms.ComboBox
    Friend WithEvents _cmbWheel_6 As System.Windows.Forms.ComboBox
    Friend WithEvents _cmbWheel_7 As System.Windows.Forms.ComboBox
    Friend WithEvents _cmbWheel_8 As System.Windows.Forms.ComboBox
    Friend WithEvents _cmbWheel_9 As System.Windows.Forms.ComboBox
    Public WithEvents ibiloadwidth As System.Windows.Forms.Label
    Public WithEvents ibiloadLength As System.Windows.Forms.Label
    Public WithEvents _txtloadwidth_0 As System.Windows.Forms.TextBox
    Public WithEvents _txtloadwidth_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtloadwidth_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtloadwidth_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtloadwidth_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtloadwidth_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtloadwidth_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtloadwidth_7 As System.Windows.Forms.TextBox

End Class
