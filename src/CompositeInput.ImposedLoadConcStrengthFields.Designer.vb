Partial Class CompositeInput
    Inherits System.Windows.Forms.Form

    Public WithEvents _txtImposedLoad_6 As TextBox
    Public WithEvents _txtImposedLoad_4 As TextBox
    Public WithEvents _txtImposedLoad_3 As TextBox
    Public WithEvents _txtImposedLoad_2 As TextBox
    Public WithEvents _txtImposedLoad_1 As TextBox
    Public WithEvents _txtImposedLoad_5 As TextBox
    Public WithEvents _txtImposedLoad_9 As TextBox
    Public WithEvents _txtConcStrength_10 As TextBox
    Public WithEvents _txtConcStrength_9 As TextBox
    Public WithEvents _txtConcStrength_8 As TextBox
    Public WithEvents _txtConcStrength_7 As TextBox
    Public WithEvents _txtConcStrength_6 As TextBox
    Public WithEvents _txtConcStrength_5 As TextBox
    Public WithEvents _txtConcStrength_4 As TextBox
    Public WithEvents _txtConcStrength_3 As TextBox
    Public WithEvents _txtConcStrength_2 As TextBox
    Public WithEvents _txtConcStrength_1 As TextBox
    Public WithEvents _txtCombFac_10 As TextBox
    Public WithEvents _txtCombFac_9 As TextBox
    Public WithEvents _txtCombFac_8 As TextBox
    Public WithEvents _txtCombFac_7 As TextBox
    Public WithEvents _txtCombFac_6 As TextBox
End Class
