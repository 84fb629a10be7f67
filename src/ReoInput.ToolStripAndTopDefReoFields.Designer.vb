Partial Class ReoInput
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents toolPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents PicReoNegLHS As System.Windows.Forms.Panel
    Friend WithEvents PicReoNegRHS As System.Windows.Forms.Panel
    Friend WithEvents PicReoPosLHS As System.Windows.Forms.Panel
    Friend WithEvents PicReoPosRHS As System.Windows.Forms.Panel
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabelReoInp As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents lblDefControlTopReo As System.Windows.Forms.Label
    Public WithEvents lblTopDefReoArea As System.Windows.Forms.Label
    Public WithEvents lblTopDefReoCentre As System.Windows.Forms.Label
    Public WithEvents lblSpanNo4 As System.Windows.Forms.Label
    Public WithEvents _lblSpanNo_31 As System.Windows.Forms.Label
    Public WithEvents _lblSpanNo_40 As System.Windows.Forms.Label
    Public WithEvents _lblSpanNo_39 As System.Windows.Forms.Label
    Public WithEvents _lblSpanNo_38 As System.Windows.Forms.Label
    Public WithEvents _lblSpanNo_37 As System.Windows.Forms.Label
    Public WithEvents _lblSpanNo_36 As System.Windows.Forms.Label
    Public WithEvents _lblSpanNo_35 As System.Windows.Forms.Label
    Public WithEvents _lblSpanNo_34 As System.Windows.Forms.Label
    Public WithEvents _lblSpanNo_33 As System.Windows.Forms.Label
    Public WithEvents _lblSpanNo_32 As System.Windows.Forms.Label
    Public WithEvents _txtTopDefReoArea_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtTopDefReoCentre_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtTopDefReoArea_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtTopDefReoArea_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtTopDefReoArea_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtTopDefReoArea_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtTopDefReoArea_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtTopDefReoArea_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtTopDefReoArea_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtTopDefReoArea_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtTopDefReoArea_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtTopDefReoCentre_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtTopDefReoCentre_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtTopDefReoCentre_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtTopDefReoCentre_5 As System.Windows.Forms.TextBox

End Class
