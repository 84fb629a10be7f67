Partial Class FormPointload
    Inherits System.Windows.Forms.Form

    Public WithEvents _ibiload_2 As Label
    Public WithEvents _ibiload_3 As Label
    Public WithEvents _ibiload_4 As Label
    Public WithEvents _ibiload_5 As Label
    Public WithEvents _ibiload_6 As Label
    Public WithEvents _ibiload_7 As Label
    Public WithEvents _ibiload_8 As Label
    Public WithEvents ibiloadnumber As Label
    Public WithEvents ibinoofload As Label
End Class
