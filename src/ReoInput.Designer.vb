Partial Class ReoInput
    Inherits System.Windows.Forms.Form

    Public WithEvents _txtNegReoEffLHS_2 As System.Windows.Forms.TextBox
    Public WithEvents lblPosReoLHSDist As System.Windows.Forms.TextBox
    Public WithEvents lblNegReoEffLHS As System.Windows.Forms.TextBox
    Public WithEvents _txtNegReoCentre_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegReoCentre_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegReoCentre_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegReoCentre_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegReoCentre_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegReoCentre_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegReoCentre_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegReoCentre_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtNegReoCentre_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtDuctilityClass_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtDuctilityClass_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtDuctilityClass_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtDuctilityClass_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtDuctilityClass_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtDuctilityClass_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtDuctilityClass_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtDuctilityClass_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtDuctilityClass_2 As System.Windows.Forms.TextBox
    Public WithEvents PictLogo As System.Windows.Forms.PictureBox
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents txtInputInfo As System.Windows.Forms.TextBox
    Public WithEvents _txtPosReoEffRHS_10 As System.Windows.Forms.TextBox
End Class
