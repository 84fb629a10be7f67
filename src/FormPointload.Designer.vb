Partial Class FormPointload
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        OpenComposite = True
        lblSpanNo = New System.Windows.Forms.Label(10) {}
        lblSpanLength = New System.Windows.Forms.Label(10) {}
        lblSlabDepth = New System.Windows.Forms.Label(10) {}
        txtloadvalue = New System.Windows.Forms.TextBox(10) {}
        txtxcoordinate = New System.Windows.Forms.TextBox(10) {}
        txtLoadClassification = New System.Windows.Forms.TextBox(10) {}
        txtloadwidth = New System.Windows.Forms.TextBox(10) {}
        txtloadlength = New System.Windows.Forms.TextBox(10) {}
        txtstartpoint = New System.Windows.Forms.TextBox(10) {}
        txtendpoint = New System.Windows.Forms.TextBox(10) {}
        txtanalpos = New System.Windows.Forms.TextBox(10) {}
        txtWheelWidth = New System.Windows.Forms.TextBox(10) {}
        txtWheelLength = New System.Windows.Forms.TextBox(10) {}
        txtlineloadwidth = New System.Windows.Forms.TextBox(10) {}
        cmbLoadType = New System.Windows.Forms.ComboBox(10) {}
        cmbWheel = New System.Windows.Forms.ComboBox(10) {}
        Line10 = New System.Windows.Forms.Label(10) {}
        Line27 = New System.Windows.Forms.Label(10) {}
        Line28 = New System.Windows.Forms.Label(10) {}
        Line7 = New System.Windows.Forms.Label(10) {}
        Line8 = New System.Windows.Forms.Label(10) {}
        Line9 = New System.Windows.Forms.Label(10) {}
        ibiload = New System.Windows.Forms.Label(10) {}
        If Not Common.InitializeFormPointload Then
            InitializeComponent()
            Common.InitializeFormPointload = True
        End If
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Public WithEvents picDraw As System.Windows.Forms.PictureBox
    Public WithEvents PicLineWidth As System.Windows.Forms.Panel
    Public WithEvents PicStatic As System.Windows.Forms.Panel
    Public WithEvents PicLoadWidth As System.Windows.Forms.Panel
    Public WithEvents PicLoadLength As System.Windows.Forms.Panel
    Public WithEvents PicWheel As System.Windows.Forms.Panel
    Public WithEvents PictLogo As System.Windows.Forms.PictureBox
    Public WithEvents Picture1 As System.Windows.Forms.PictureBox
    Public WithEvents cmdCapture As System.Windows.Forms.Button
    Public WithEvents cmdPrintForm As System.Windows.Forms.Button
    Public WithEvents _txtLoadClassification_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtLoadClassification_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtLoadClassification_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtLoadClassification_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtLoadClassification_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtLoadClassification_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtLoadClassification_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtLoadClassification_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtLoadClassification_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtLoadClassification_0 As System.Windows.Forms.TextBox
    Public WithEvents _txtWheelLength_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtWheelLength_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtWheelLength_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtWheelLength_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtWheelLength_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtWheelLength_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtWheelLength_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtWheelLength_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtWheelLength_1 As System.Windows.Forms.TextBox
End Class
