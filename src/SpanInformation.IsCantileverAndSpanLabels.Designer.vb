Partial Class SpanInformation
    Inherits System.Windows.Forms.Form

    Public WithEvents _lblIsCantilever_6 As Label
    Public WithEvents _lblIsCantilever_5 As Label
    Public WithEvents _lblIsCantilever_4 As Label
    Public WithEvents _lblIsCantilever_3 As Label
    Public WithEvents _lblIsCantilever_2 As Label
    Public WithEvents _lblIsCantilever_1 As Label
    Public WithEvents lblCantilever As Label
    Public WithEvents lblSupportWidth As Label
    Public WithEvents lblSlabDep As Label
    Public WithEvents lblMaxSpans As Label
    Public WithEvents lblSpan As Label
    Public WithEvents lblNoofSpans As Label
End Class
