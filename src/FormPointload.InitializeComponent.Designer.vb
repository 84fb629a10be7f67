Partial Class FormPointload
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._txtLoadClassification_9 = New System.Windows.Forms.TextBox()
        Me._txtLoadClassification_8 = New System.Windows.Forms.TextBox()
        Me._txtLoadClassification_7 = New System.Windows.Forms.TextBox()
        Me._txtLoadClassification_6 = New System.Windows.Forms.TextBox()
        Me._txtLoadClassification_5 = New System.Windows.Forms.TextBox()
        Me._txtLoadClassification_4 = New System.Windows.Forms.TextBox()
        Me._txtLoadClassification_3 = New System.Windows.Forms.TextBox()
        Me._txtLoadClassification_2 = New System.Windows.Forms.TextBox()
        Me._txtLoadClassification_1 = New System.Windows.Forms.TextBox()
        Me._txtLoadClassification_0 = New System.Windows.Forms.TextBox()
        Me._txtWheelLength_9 = New System.Windows.Forms.TextBox()
        Me._txtWheelLength_8 = New System.Windows.Forms.TextBox()
        Me._txtWheelLength_7 = New System.Windows.Forms.TextBox()
        Me._txtWheelLength_6 = New System.Windows.Forms.TextBox()
        Me._txtWheelLength_5 = New System.Windows.Forms.TextBox()
        Me._txtWheelLength_4 = New System.Windows.Forms.TextBox()
        Me._txtWheelLength_3 = New System.Windows.Forms.TextBox()
        Me._txtWheelLength_2 = New System.Windows.Forms.TextBox()
        Me._txtWheelLength_1 = New System.Windows.Forms.TextBox()
        Me._txtWheelWidth_9 = New System.Windows.Forms.TextBox()
        Me._txtWheelWidth_8 = New System.Windows.Forms.TextBox()
        Me._txtWheelWidth_7 = New System.Windows.Forms.TextBox()
        Me._txtWheelWidth_6 = New System.Windows.Forms.TextBox()
        Me._txtWheelWidth_5 = New System.Windows.Forms.TextBox()
        Me._txtWheelWidth_4 = New System.Windows.Forms.TextBox()
        Me._txtWheelWidth_3 = New System.Windows.Forms.TextBox()
        Me._txtWheelWidth_2 = New System.Windows.Forms.TextBox()
        Me._txtWheelWidth_1 = New System.Windows.Forms.TextBox()
        Me._txtWheelLength_0 = New System.Windows.Forms.TextBox()
        Me._txtWheelWidth_0 = New System.Windows.Forms.TextBox()
        Me._txtanalpos_9 = New System.Windows.Forms.TextBox()
        Me._txtanalpos_8 = New System.Windows.Forms.TextBox()
        Me._txtanalpos_7 = New System.Windows.Forms.TextBox()
        Me._txtanalpos_6 = New System.Windows.Forms.TextBox()
        Me._txtanalpos_5 = New System.Windows.Forms.TextBox()
        Me._txtanalpos_4 = New System.Windows.Forms.TextBox()
        Me._txtanalpos_3 = New System.Windows.Forms.TextBox()
        Me._txtanalpos_2 = New System.Windows.Forms.TextBox()
        Me._txtanalpos_1 = New System.Windows.Forms.TextBox()
        Me._txtanalpos_0 = New System.Windows.Forms.TextBox()
        Me._txtendpoint_9 = New System.Windows.Forms.TextBox()
        Me._txtendpoint_8 = New System.Windows.Forms.TextBox()
        Me._txtendpoint_7 = New System.Windows.Forms.TextBox()
        Me._txtendpoint_6 = New System.Windows.Forms.TextBox()
        Me._txtendpoint_5 = New System.Windows.Forms.TextBox()
        Me._txtendpoint_4 = New System.Windows.Forms.TextBox()
        Me._txtendpoint_3 = New System.Windows.Forms.TextBox()
        Me._txtendpoint_2 = New System.Windows.Forms.TextBox()
        Me._txtendpoint_1 = New System.Windows.Forms.TextBox()
        Me._txtstartpoint_9 = New System.Windows.Forms.TextBox()
        Me._txtstartpoint_8 = New System.Windows.Forms.TextBox()
        Me._txtstartpoint_7 = New System.Windows.Forms.TextBox()
        Me._txtstartpoint_6 = New System.Windows.Forms.TextBox()
        Me._txtstartpoint_5 = New System.Windows.Forms.TextBox()
        Me._txtstartpoint_4 = New System.Windows.Forms.TextBox()
        Me._txtstartpoint_3 = New System.Windows.Forms.TextBox()
        Me._txtstartpoint_2 = New System.Windows.Forms.TextBox()
        Me._txtstartpoint_1 = New System.Windows.Forms.TextBox()
        Me._txtendpoint_0 = New System.Windows.Forms.TextBox()
        Me._txtstartpoint_0 = New System.Windows.Forms.TextBox()
        Me.lblWheelLength = New System.Windows.Forms.Label()
        Me.lblWheelWidth = New System.Windows.Forms.Label()
        Me.ibiAnalPos = New System.Windows.Forms.Label()
        Me.ibiendpoint = New System.Windows.Forms.Label()
        Me.ibistart = New System.Windows.Forms.Label()
        Me._txtlineloadwidth_9 = New System.Windows.Forms.TextBox()
        Me._txtlineloadwidth_8 = New System.Windows.Forms.TextBox()
        Me._txtlineloadwidth_7 = New System.Windows.Forms.TextBox()
        Me._txtlineloadwidth_6 = New System.Windows.Forms.TextBox()
        Me._txtlineloadwidth_5 = New System.Windows.Forms.TextBox()
        Me._txtlineloadwidth_4 = New System.Windows.Forms.TextBox()
        Me._txtlineloadwidth_3 = New System.Windows.Forms.TextBox()
        Me._txtlineloadwidth_2 = New System.Windows.Forms.TextBox()
        Me._txtlineloadwidth_1 = New System.Windows.Forms.TextBox()
        Me._txtlineloadwidth_0 = New System.Windows.Forms.TextBox()
        Me.ibilineloadwidth = New System.Windows.Forms.Label()
        Me._txtxcoordinate_9 = New System.Windows.Forms.TextBox()
        Me._txtxcoordinate_8 = New System.Windows.Forms.TextBox()
        Me._txtxcoordinate_7 = New System.Windows.Forms.TextBox()
        Me._txtxcoordinate_6 = New System.Windows.Forms.TextBox()
        Me._txtxcoordinate_5 = New System.Windows.Forms.TextBox()
        Me._txtxcoordinate_4 = New System.Windows.Forms.TextBox()
        Me._txtxcoordinate_3 = New System.Windows.Forms.TextBox()
        Me._txtxcoordinate_2 = New System.Windows.Forms.TextBox()
        Me._txtxcoordinate_1 = New System.Windows.Forms.TextBox()
        Me._txtxcoordinate_0 = New System.Windows.Forms.TextBox()
        Me._txtloadvalue_9 = New System.Windows.Forms.TextBox()
        Me._txtloadvalue_8 = New System.Windows.Forms.TextBox()
        Me._txtloadvalue_7 = New System.Windows.Forms.TextBox()
        Me._txtloadvalue_6 = New System.Windows.Forms.TextBox()
        Me._txtloadvalue_5 = New System.Windows.Forms.TextBox()
        Me._txtloadvalue_4 = New System.Windows.Forms.TextBox()
        Me._txtloadvalue_3 = New System.Windows.Forms.TextBox()
        Me._txtloadvalue_2 = New System.Windows.Forms.TextBox()
        Me._txtloadvalue_1 = New System.Windows.Forms.TextBox()
        Me._txtloadvalue_0 = New System.Windows.Forms.TextBox()
        Me.txtnoofload = New System.Windows.Forms.TextBox()
        Me.LblWheel = New System.Windows.Forms.Label()
        Me.lblLoadType = New System.Windows.Forms.Label()
        Me.ibiLoadClassification = New System.Windows.Forms.Label()
        Me.ibixcoordinate = New System.Windows.Forms.Label()
        Me.ibiloadvalue = New System.Windows.Forms.Label()
        Me.ibinoofload = New System.Windows.Forms.Label()
        Me.ibiloadwidth = New System.Windows.Forms.Label()
        Me.ibiloadLength = New System.Windows.Forms.Label()
        Me._txtloadwidth_0 = New System.Windows.Forms.TextBox()
        Me._txtloadwidth_1 = New System.Windows.Forms.TextBox()
        Me._txtloadwidth_2 = New System.Windows.Forms.TextBox()
        Me._txtloadwidth_3 = New System.Windows.Forms.TextBox()
        Me._txtloadwidth_4 = New System.Windows.Forms.TextBox()
        Me._txtloadwidth_5 = New System.Windows.Forms.TextBox()
        Me._txtloadwidth_6 = New System.Windows.Forms.TextBox()
        Me._txtloadwidth_7 = New System.Windows.Forms.TextBox()
        Me._txtloadwidth_8 = New System.Windows.Forms.TextBox()
        Me._txtloadwidth_9 = New System.Windows.Forms.TextBox()
        Me._txtloadlength_0 = New System.Windows.Forms.TextBox()
        Me._txtloadlength_1 = New System.Windows.Forms.TextBox()
        Me._txtloadlength_2 = New System.Windows.Forms.TextBox()
        Me._txtloadlength_3 = New System.Windows.Forms.TextBox()
        Me._txtloadlength_4 = New System.Windows.Forms.TextBox()
        Me._txtloadlength_5 = New System.Windows.Forms.TextBox()
        Me._txtloadlength_6 = New System.Windows.Forms.TextBox()
        Me._txtloadlength_7 = New System.Windows.Forms.TextBox()
        Me._txtloadlength_8 = New System.Windows.Forms.TextBox()
        Me._txtloadlength_9 = New System.Windows.Forms.TextBox()
        Me.BackToComposite = New System.Windows.Forms.Button()
        Me.DrawPointLine = New System.Windows.Forms.Button()
        Me.picDraw = New System.Windows.Forms.PictureBox()
        Me.PicLineWidth = New System.Windows.Forms.Panel()
        Me.PicStatic = New System.Windows.Forms.Panel()
        Me.PicLoadWidth = New System.Windows.Forms.Panel()
        Me.PicLoadLength = New System.Windows.Forms.Panel()
        Me.PicWheel = New System.Windows.Forms.Panel()
        Me.PictLogo = New System.Windows.Forms.PictureBox()
        Me.Picture1 = New System.Windows.Forms.PictureBox()
        Me.cmdCapture = New System.Windows.Forms.Button()
        Me.cmdPrintForm = New System.Windows.Forms.Button()
        Me.framovinglocation = New System.Windows.Forms.GroupBox()
        Me.fralineload = New System.Windows.Forms.GroupBox()
        Me.lblLoadInfo = New System.Windows.Forms.Label()
        Me._lblSpanLength_1 = New System.Windows.Forms.Label()
        Me._lblSpanLength_0 = New System.Windows.Forms.Label()
        Me._lblSlabDepth_0 = New System.Windows.Forms.Label()
        Me._lblSpanLength_2 = New System.Windows.Forms.Label()
        Me._lblSpanLength_3 = New System.Windows.Forms.Label()
        Me._lblSpanLength_4 = New System.Windows.Forms.Label()
        Me._lblSpanLength_5 = New System.Windows.Forms.Label()
        Me._lblSpanLength_6 = New System.Windows.Forms.Label()
        Me._lblSpanLength_7 = New System.Windows.Forms.Label()
        Me._lblSpanLength_8 = New System.Windows.Forms.Label()
        Me._lblSpanLength_9 = New System.Windows.Forms.Label()
        Me._lblSpanLength_10 = New System.Windows.Forms.Label()
        Me._lblSlabDepth_1 = New System.Windows.Forms.Label()
        Me._lblSlabDepth_2 = New System.Windows.Forms.Label()
        Me._lblSlabDepth_3 = New System.Windows.Forms.Label()
        Me._lblSlabDepth_4 = New System.Windows.Forms.Label()
        Me._lblSlabDepth_5 = New System.Windows.Forms.Label()
        Me._lblSlabDepth_6 = New System.Windows.Forms.Label()
        Me._lblSlabDepth_7 = New System.Windows.Forms.Label()
        Me._lblSlabDepth_8 = New System.Windows.Forms.Label()
        Me._lblSlabDepth_9 = New System.Windows.Forms.Label()
        Me._lblSlabDepth_10 = New System.Windows.Forms.Label()
        Me.lblProject = New System.Windows.Forms.Label()
        Me.lblProjectName = New System.Windows.Forms.Label()
        Me._lblSpanNo_1 = New System.Windows.Forms.Label()
        Me._lblSpanNo_2 = New System.Windows.Forms.Label()
        Me._lblSpanNo_3 = New System.Windows.Forms.Label()
        Me._lblSpanNo_4 = New System.Windows.Forms.Label()
        Me._lblSpanNo_5 = New System.Windows.Forms.Label()
        Me._lblSpanNo_6 = New System.Windows.Forms.Label()
        Me._lblSpanNo_7 = New System.Windows.Forms.Label()
        Me._lblSpanNo_8 = New System.Windows.Forms.Label()
        Me._lblSpanNo_9 = New System.Windows.Forms.Label()
        Me._lblSpanNo_10 = New System.Windows.Forms.Label()
        Me._lblSpanNo_0 = New System.Windows.Forms.Label()
        Me._ibiload_9 = New System.Windows.Forms.Label()
        Me._ibiload_0 = New System.Windows.Forms.Label()
        Me._ibiload_1 = New System.Windows.Forms.Label()
        Me._ibiload_2 = New System.Windows.Forms.Label()
        Me._ibiload_3 = New System.Windows.Forms.Label()
        Me._ibiload_4 = New System.Windows.Forms.Label()
        Me._ibiload_5 = New System.Windows.Forms.Label()
        Me._ibiload_6 = New System.Windows.Forms.Label()
        Me._ibiload_7 = New System.Windows.Forms.Label()
        Me._ibiload_8 = New System.Windows.Forms.Label()
        Me.ibiloadnumber = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.toolPrint = New System.Windows.Forms.ToolStripButton()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.Line1 = New System.Windows.Forms.Label()
        Me.PicStartEnd = New System.Windows.Forms.Panel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabelPtLd = New System.Windows.Forms.ToolStripStatusLabel()
        Me._cmbLoadType_0 = New System.Windows.Forms.ComboBox()
        Me._cmbLoadType_1 = New System.Windows.Forms.ComboBox()
        Me._cmbLoadType_2 = New System.Windows.Forms.ComboBox()
        Me._cmbLoadType_3 = New System.Windows.Forms.ComboBox()
        Me._cmbLoadType_4 = New System.Windows.Forms.ComboBox()
        Me._cmbLoadType_5 = New System.Windows.Forms.ComboBox()
        Me._cmbLoadType_6 = New System.Windows.Forms.ComboBox()
        Me._cmbLoadType_7 = New System.Windows.Forms.ComboBox()
        Me._cmbLoadType_8 = New System.Windows.Forms.ComboBox()
        Me._cmbLoadType_9 = New System.Windows.Forms.ComboBox()
        Me._cmbWheel_0 = New System.Windows.Forms.ComboBox()
        Me._cmbWheel_1 = New System.Windows.Forms.ComboBox()
        Me._cmbWheel_2 = New System.Windows.Forms.ComboBox()
        Me._cmbWheel_3 = New System.Windows.Forms.ComboBox()
        Me._cmbWheel_4 = New System.Windows.Forms.ComboBox()
        Me._cmbWheel_5 = New System.Windows.Forms.ComboBox()
        Me._cmbWheel_6 = New System.Windows.Forms.ComboBox()
        Me._cmbWheel_7 = New System.Windows.Forms.ComboBox()
        Me._cmbWheel_8 = New System.Windows.Forms.ComboBox()
        Me._cmbWheel_9 = New System.Windows.Forms.ComboBox()
        Me.frapointload = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Help = New System.Windows.Forms.ToolStripButton()
        CType(Me.picDraw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.framovinglocation.SuspendLayout()
        Me.fralineload.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.frapointload.SuspendLayout()
        Me.SuspendLayout()
        '
        '_txtLoadClassification_9
        '
        Me._txtLoadClassification_9.AcceptsReturn = True
        Me._txtLoadClassification_9.BackColor = System.Drawing.Color.White
        Me._txtLoadClassification_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLoadClassification_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtLoadClassification_9.Location = New System.Drawing.Point(723, 340)
        Me._txtLoadClassification_9.MaxLength = 0
        Me._txtLoadClassification_9.Multiline = True
        Me._txtLoadClassification_9.Name = "_txtLoadClassification_9"
        Me._txtLoadClassification_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLoadClassification_9.Size = New System.Drawing.Size(57, 19)
        Me._txtLoadClassification_9.TabIndex = 44
        Me._txtLoadClassification_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtLoadClassification_9, "Enter dead or live load depending on the load classification.")
        Me._txtLoadClassification_9.Visible = False
        '
        '_txtLoadClassification_8
        '
        Me._txtLoadClassification_8.AcceptsReturn = True
        Me._txtLoadClassification_8.BackColor = System.Drawing.Color.White
        Me._txtLoadClassification_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLoadClassification_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtLoadClassification_8.Location = New System.Drawing.Point(667, 340)
        Me._txtLoadClassification_8.MaxLength = 0
        Me._txtLoadClassification_8.Multiline = True
        Me._txtLoadClassification_8.Name = "_txtLoadClassification_8"
        Me._txtLoadClassification_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLoadClassification_8.Size = New System.Drawing.Size(57, 19)
        Me._txtLoadClassification_8.TabIndex = 43
        Me._txtLoadClassification_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtLoadClassification_8, "Enter dead or live load depending on the load classification.")
        Me._txtLoadClassification_8.Visible = False
        '
        '_txtLoadClassification_7
        '
        Me._txtLoadClassification_7.AcceptsReturn = True
        Me._txtLoadClassification_7.BackColor = System.Drawing.Color.White
        Me._txtLoadClassification_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLoadClassification_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtLoadClassification_7.Location = New System.Drawing.Point(611, 340)
        Me._txtLoadClassification_7.MaxLength = 0
        Me._txtLoadClassification_7.Multiline = True
        Me._txtLoadClassification_7.Name = "_txtLoadClassification_7"
        Me._txtLoadClassification_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLoadClassification_7.Size = New System.Drawing.Size(57, 19)
        Me._txtLoadClassification_7.TabIndex = 42
        Me._txtLoadClassification_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtLoadClassification_7, "Enter dead or live load depending on the load classification.")
        Me._txtLoadClassification_7.Visible = False
        '
        '_txtLoadClassification_6
        '
        Me._txtLoadClassification_6.AcceptsReturn = True
        Me._txtLoadClassification_6.BackColor = System.Drawing.Color.White
        Me._txtLoadClassification_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLoadClassification_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtLoadClassification_6.Location = New System.Drawing.Point(555, 340)
        Me._txtLoadClassification_6.MaxLength = 0
        Me._txtLoadClassification_6.Multiline = True
        Me._txtLoadClassification_6.Name = "_txtLoadClassification_6"
        Me._txtLoadClassification_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLoadClassification_6.Size = New System.Drawing.Size(57, 19)
        Me._txtLoadClassification_6.TabIndex = 41
        Me._txtLoadClassification_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtLoadClassification_6, "Enter dead or live load depending on the load classification.")
        Me._txtLoadClassification_6.Visible = False
        '
        '_txtLoadClassification_5
        '
        Me._txtLoadClassification_5.AcceptsReturn = True
        Me._txtLoadClassification_5.BackColor = System.Drawing.Color.White
        Me._txtLoadClassification_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLoadClassification_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtLoadClassification_5.Location = New System.Drawing.Point(499, 340)
        Me._txtLoadClassification_5.MaxLength = 0
        Me._txtLoadClassification_5.Multiline = True
        Me._txtLoadClassification_5.Name = "_txtLoadClassification_5"
        Me._txtLoadClassification_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLoadClassification_5.Size = New System.Drawing.Size(57, 19)
        Me._txtLoadClassification_5.TabIndex = 40
        Me._txtLoadClassification_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtLoadClassification_5, "Enter dead or live load depending on the load classification.")
        Me._txtLoadClassification_5.Visible = False
        '
        '_txtLoadClassification_4
        '
        Me._txtLoadClassification_4.AcceptsReturn = True
        Me._txtLoadClassification_4.BackColor = System.Drawing.Color.White
        Me._txtLoadClassification_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLoadClassification_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtLoadClassification_4.Location = New System.Drawing.Point(443, 340)
        Me._txtLoadClassification_4.MaxLength = 0
        Me._txtLoadClassification_4.Multiline = True
        Me._txtLoadClassification_4.Name = "_txtLoadClassification_4"
        Me._txtLoadClassification_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLoadClassification_4.Size = New System.Drawing.Size(57, 19)
        Me._txtLoadClassification_4.TabIndex = 39
        Me._txtLoadClassification_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtLoadClassification_4, "Enter dead or live load depending on the load classification.")
        Me._txtLoadClassification_4.Visible = False
        '
        '_txtLoadClassification_3
        '
        Me._txtLoadClassification_3.AcceptsReturn = True
        Me._txtLoadClassification_3.BackColor = System.Drawing.Color.White
        Me._txtLoadClassification_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLoadClassification_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtLoadClassification_3.Location = New System.Drawing.Point(387, 340)
        Me._txtLoadClassification_3.MaxLength = 0
        Me._txtLoadClassification_3.Multiline = True
        Me._txtLoadClassification_3.Name = "_txtLoadClassification_3"
        Me._txtLoadClassification_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLoadClassification_3.Size = New System.Drawing.Size(57, 19)
        Me._txtLoadClassification_3.TabIndex = 38
        Me._txtLoadClassification_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtLoadClassification_3, "Enter dead or live load depending on the load classification.")
        Me._txtLoadClassification_3.Visible = False
        '
        '_txtLoadClassification_2
        '
        Me._txtLoadClassification_2.AcceptsReturn = True
        Me._txtLoadClassification_2.BackColor = System.Drawing.Color.White
        Me._txtLoadClassification_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLoadClassification_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtLoadClassification_2.Location = New System.Drawing.Point(331, 340)
        Me._txtLoadClassification_2.MaxLength = 0
        Me._txtLoadClassification_2.Multiline = True
        Me._txtLoadClassification_2.Name = "_txtLoadClassification_2"
        Me._txtLoadClassification_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLoadClassification_2.Size = New System.Drawing.Size(57, 19)
        Me._txtLoadClassification_2.TabIndex = 37
        Me._txtLoadClassification_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtLoadClassification_2, "Enter dead or live load depending on the load classification.")
        Me._txtLoadClassification_2.Visible = False
        '
        '_txtLoadClassification_1
        '
        Me._txtLoadClassification_1.AcceptsReturn = True
        Me._txtLoadClassification_1.BackColor = System.Drawing.Color.White
        Me._txtLoadClassification_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLoadClassification_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtLoadClassification_1.Location = New System.Drawing.Point(275, 340)
        Me._txtLoadClassification_1.MaxLength = 0
        Me._txtLoadClassification_1.Multiline = True
        Me._txtLoadClassification_1.Name = "_txtLoadClassification_1"
        Me._txtLoadClassification_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLoadClassification_1.Size = New System.Drawing.Size(57, 19)
        Me._txtLoadClassification_1.TabIndex = 36
        Me._txtLoadClassification_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtLoadClassification_1, "Enter dead or live load depending on the load classification.")
        Me._txtLoadClassification_1.Visible = False
        '
        '_txtLoadClassification_0
        '
        Me._txtLoadClassification_0.AcceptsReturn = True
        Me._txtLoadClassification_0.BackColor = System.Drawing.Color.White
        Me._txtLoadClassification_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLoadClassification_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtLoadClassification_0.Location = New System.Drawing.Point(219, 340)
        Me._txtLoadClassification_0.MaxLength = 0
        Me._txtLoadClassification_0.Multiline = True
        Me._txtLoadClassification_0.Name = "_txtLoadClassification_0"
        Me._txtLoadClassification_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLoadClassification_0.Size = New System.Drawing.Size(57, 19)
        Me._txtLoadClassification_0.TabIndex = 35
        Me._txtLoadClassification_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtLoadClassification_0, "Enter dead or live load depending on the load classification.")
        Me._txtLoadClassification_0.Visible = False
        '
        '_txtWheelLength_9
        '
        Me._txtWheelLength_9.AcceptsReturn = True
        Me._txtWheelLength_9.BackColor = System.Drawing.Color.White
        Me._txtWheelLength_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtWheelLength_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtWheelLength_9.Location = New System.Drawing.Point(712, 115)
        Me._txtWheelLength_9.MaxLength = 0
        Me._txtWheelLength_9.Multiline = True
        Me._txtWheelLength_9.Name = "_txtWheelLength_9"
        Me._txtWheelLength_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtWheelLength_9.Size = New System.Drawing.Size(57, 19)
        Me._txtWheelLength_9.TabIndex = 114
        Me._txtWheelLength_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtWheelLength_9, "Enter the distance between the wheels of a vehicle, perpendicular to the span dir" & "ection.")
        Me._txtWheelLength_9.Visible = False
        '
        '_txtWheelLength_8
        '
        Me._txtWheelLength_8.AcceptsReturn = True
        Me._txtWheelLength_8.BackColor = System.Drawing.Color.White
        Me._txtWheelLength_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtWheelLength_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtWheelLength_8.Location = New System.Drawing.Point(656, 115)
        Me._txtWheelLength_8.MaxLength = 0
        Me._txtWheelLength_8.Multiline = True
        Me._txtWheelLength_8.Name = "_txtWheelLength_8"
        Me._txtWheelLength_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtWheelLength_8.Size = New System.Drawing.Size(57, 19)
        Me._txtWheelLength_8.TabIndex = 113
        Me._txtWheelLength_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtWheelLength_8, "Enter the distance between the wheels of a vehicle, perpendicular to the span dir" & "ection.")
        Me._txtWheelLength_8.Visible = False
        '
        '_txtWheelLength_7
        '
        Me._txtWheelLength_7.AcceptsReturn = True
        Me._txtWheelLength_7.BackColor = System.Drawing.Color.White
        Me._txtWheelLength_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtWheelLength_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtWheelLength_7.Location = New System.Drawing.Point(600, 115)
        Me._txtWheelLength_7.MaxLength = 0
        Me._txtWheelLength_7.Multiline = True
        Me._txtWheelLength_7.Name = "_txtWheelLength_7"
        Me._txtWheelLength_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtWheelLength_7.Size = New System.Drawing.Size(57, 19)
        Me._txtWheelLength_7.TabIndex = 112
        Me._txtWheelLength_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtWheelLength_7, "Enter the distance between the wheels of a vehicle, perpendicular to the span dir" & "ection.")
        Me._txtWheelLength_7.Visible = False
        '
        '_txtWheelLength_6
        '
        Me._txtWheelLength_6.AcceptsReturn = True
        Me._txtWheelLength_6.BackColor = System.Drawing.Color.White
        Me._txtWheelLength_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtWheelLength_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtWheelLength_6.Location = New System.Drawing.Point(544, 115)
        Me._txtWheelLength_6.MaxLength = 0
        Me._txtWheelLength_6.Multiline = True
        Me._txtWheelLength_6.Name = "_txtWheelLength_6"
        Me._txtWheelLength_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtWheelLength_6.Size = New System.Drawing.Size(57, 19)
        Me._txtWheelLength_6.TabIndex = 111
        Me._txtWheelLength_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtWheelLength_6, "Enter the distance between the wheels of a vehicle, perpendicular to the span dir" & "ection.")
        Me._txtWheelLength_6.Visible = False
        '
        '_txtWheelLength_5
        '
        Me._txtWheelLength_5.AcceptsReturn = True
        Me._txtWheelLength_5.BackColor = System.Drawing.Color.White
        Me._txtWheelLength_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtWheelLength_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtWheelLength_5.Location = New System.Drawing.Point(488, 115)
        Me._txtWheelLength_5.MaxLength = 0
        Me._txtWheelLength_5.Multiline = True
        Me._txtWheelLength_5.Name = "_txtWheelLength_5"
        Me._txtWheelLength_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtWheelLength_5.Size = New System.Drawing.Size(57, 19)
        Me._txtWheelLength_5.TabIndex = 110
        Me._txtWheelLength_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtWheelLength_5, "Enter the distance between the wheels of a vehicle, perpendicular to the span dir" & "ection.")
        Me._txtWheelLength_5.Visible = False
        '
        '_txtWheelLength_4
        '
        Me._txtWheelLength_4.AcceptsReturn = True
        Me._txtWheelLength_4.BackColor = System.Drawing.Color.White
        Me._txtWheelLength_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtWheelLength_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtWheelLength_4.Location = New System.Drawing.Point(432, 115)
        Me._txtWheelLength_4.MaxLength = 0
        Me._txtWheelLength_4.Multiline = True
        Me._txtWheelLength_4.Name = "_txtWheelLength_4"
        Me._txtWheelLength_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtWheelLength_4.Size = New System.Drawing.Size(57, 19)
        Me._txtWheelLength_4.TabIndex = 109
        Me._txtWheelLength_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtWheelLength_4, "Enter the distance between the wheels of a vehicle, perpendicular to the span dir" & "ection.")
        Me._txtWheelLength_4.Visible = False
        '
        '_txtWheelLength_3
        '
        Me._txtWheelLength_3.AcceptsReturn = True
        Me._txtWheelLength_3.BackColor = System.Drawing.Color.White
        Me._txtWheelLength_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtWheelLength_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtWheelLength_3.Location = New System.Drawing.Point(376, 115)
        Me._txtWheelLength_3.MaxLength = 0
        Me._txtWheelLength_3.Multiline = True
        Me._txtWheelLength_3.Name = "_txtWheelLength_3"
        Me._txtWheelLength_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtWheelLength_3.Size = New System.Drawing.Size(57, 19)
        Me._txtWheelLength_3.TabIndex = 108
        Me._txtWheelLength_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtWheelLength_3, "Enter the distance between the wheels of a vehicle, perpendicular to the span dir" & "ection.")
        Me._txtWheelLength_3.Visible = False
        '
        '_txtWheelLength_2
        '
        Me._txtWheelLength_2.AcceptsReturn = True
        Me._txtWheelLength_2.BackColor = System.Drawing.Color.White
        Me._txtWheelLength_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtWheelLength_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtWheelLength_2.Location = New System.Drawing.Point(320, 115)
        Me._txtWheelLength_2.MaxLength = 0
        Me._txtWheelLength_2.Multiline = True
        Me._txtWheelLength_2.Name = "_txtWheelLength_2"
        Me._txtWheelLength_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtWheelLength_2.Size = New System.Drawing.Size(57, 19)
        Me._txtWheelLength_2.TabIndex = 107
        Me._txtWheelLength_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtWheelLength_2, "Enter the distance between the wheels of a vehicle, perpendicular to the span dir" & "ection.")
        Me._txtWheelLength_2.Visible = False
        '
        '_txtWheelLength_1
        '
        Me._txtWheelLength_1.AcceptsReturn = True
        Me._txtWheelLength_1.BackColor = System.Drawing.Color.White
        Me._txtWheelLength_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtWheelLength_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtWheelLength_1.Location = New System.Drawing.Point(264, 115)
        Me._txtWheelLength_1.MaxLength = 0
        Me._txtWheelLength_1.Multiline = True
        Me._txtWheelLength_1.Name = "_txtWheelLength_1"
        Me._txtWheelLength_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtWheelLength_1.Size = New System.Drawing.Size(57, 19)
        Me._txtWheelLength_1.TabIndex = 106
        Me._txtWheelLength_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtWheelLength_1, "Enter the distance between the wheels of a vehicle, perpendicular to the span dir" & "ection.")
        Me._txtWheelLength_1.Visible = False
        '
        '_txtWheelWidth_9
        '
        Me._txtWheelWidth_9.AcceptsReturn = True
        Me._txtWheelWidth_9.BackColor = System.Drawing.Color.White
        Me._txtWheelWidth_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtWheelWidth_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtWheelWidth_9.Location = New System.Drawing.Point(712, 91)
        Me._txtWheelWidth_9.MaxLength = 0
        Me._txtWheelWidth_9.Multiline = True
        Me._txtWheelWidth_9.Name = "_txtWheelWidth_9"
        Me._txtWheelWidth_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtWheelWidth_9.Size = New System.Drawing.Size(57, 19)
        Me._txtWheelWidth_9.TabIndex = 104
        Me._txtWheelWidth_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtWheelWidth_9, "Enter the distance between the wheels of a vehicle, along the span direction.")
        Me._txtWheelWidth_9.Visible = False
        '
        '_txtWheelWidth_8
        '
        Me._txtWheelWidth_8.AcceptsReturn = True
        Me._txtWheelWidth_8.BackColor = System.Drawing.Color.White
        Me._txtWheelWidth_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtWheelWidth_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtWheelWidth_8.Location = New System.Drawing.Point(656, 91)
        Me._txtWheelWidth_8.MaxLength = 0
        Me._txtWheelWidth_8.Multiline = True
        Me._txtWheelWidth_8.Name = "_txtWheelWidth_8"
        Me._txtWheelWidth_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtWheelWidth_8.Size = New System.Drawing.Size(57, 19)
        Me._txtWheelWidth_8.TabIndex = 103
        Me._txtWheelWidth_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtWheelWidth_8, "Enter the distance between the wheels of a vehicle, along the span direction.")
        Me._txtWheelWidth_8.Visible = False
        '
        '_txtWheelWidth_7
        '
        Me._txtWheelWidth_7.AcceptsReturn = True
        Me._txtWheelWidth_7.BackColor = System.Drawing.Color.White
        Me._txtWheelWidth_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtWheelWidth_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtWheelWidth_7.Location = New System.Drawing.Point(600, 91)
        Me._txtWheelWidth_7.MaxLength = 0
        Me._txtWheelWidth_7.Multiline = True
        Me._txtWheelWidth_7.Name = "_txtWheelWidth_7"
        Me._txtWheelWidth_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtWheelWidth_7.Size = New System.Drawing.Size(57, 19)
        Me._txtWheelWidth_7.TabIndex = 102
        Me._txtWheelWidth_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtWheelWidth_7, "Enter the distance between the wheels of a vehicle, along the span direction.")
        Me._txtWheelWidth_7.Visible = False
        '
        '_txtWheelWidth_6
        '
        Me._txtWheelWidth_6.AcceptsReturn = True
        Me._txtWheelWidth_6.BackColor = System.Drawing.Color.White
        Me._txtWheelWidth_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtWheelWidth_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtWheelWidth_6.Location = New System.Drawing.Point(544, 91)
        Me._txtWheelWidth_6.MaxLength = 0
        Me._txtWheelWidth_6.Multiline = True
        Me._txtWheelWidth_6.Name = "_txtWheelWidth_6"
        Me._txtWheelWidth_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtWheelWidth_6.Size = New System.Drawing.Size(57, 19)
        Me._txtWheelWidth_6.TabIndex = 101
        Me._txtWheelWidth_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtWheelWidth_6, "Enter the distance between the wheels of a vehicle, along the span direction.")
        Me._txtWheelWidth_6.Visible = False
        '
        '_txtWheelWidth_5
        '
        Me._txtWheelWidth_5.AcceptsReturn = True
        Me._txtWheelWidth_5.BackColor = System.Drawing.Color.White
        Me._txtWheelWidth_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtWheelWidth_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtWheelWidth_5.Location = New System.Drawing.Point(488, 91)
        Me._txtWheelWidth_5.MaxLength = 0
        Me._txtWheelWidth_5.Multiline = True
        Me._txtWheelWidth_5.Name = "_txtWheelWidth_5"
        Me._txtWheelWidth_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtWheelWidth_5.Size = New System.Drawing.Size(57, 19)
        Me._txtWheelWidth_5.TabIndex = 100
        Me._txtWheelWidth_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtWheelWidth_5, "Enter the distance between the wheels of a vehicle, along the span direction.")
        Me._txtWheelWidth_5.Visible = False
        '
        '_txtWheelWidth_4
        '
        Me._txtWheelWidth_4.AcceptsReturn = True
        Me._txtWheelWidth_4.BackColor = System.Drawing.Color.White
        Me._txtWheelWidth_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtWheelWidth_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtWheelWidth_4.Location = New System.Drawing.Point(432, 91)
        Me._txtWheelWidth_4.MaxLength = 0
        Me._txtWheelWidth_4.Multiline = True
        Me._txtWheelWidth_4.Name = "_txtWheelWidth_4"
        Me._txtWheelWidth_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtWheelWidth_4.Size = New System.Drawing.Size(57, 19)
        Me._txtWheelWidth_4.TabIndex = 99
        Me._txtWheelWidth_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtWheelWidth_4, "Enter the distance between the wheels of a vehicle, along the span direction.")
        Me._txtWheelWidth_4.Visible = False
        '
        '_txtWheelWidth_3
        '
        Me._txtWheelWidth_3.AcceptsReturn = True
        Me._txtWheelWidth_3.BackColor = System.Drawing.Color.White
        Me._txtWheelWidth_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtWheelWidth_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtWheelWidth_3.Location = New System.Drawing.Point(376, 91)
        Me._txtWheelWidth_3.MaxLength = 0
        Me._txtWheelWidth_3.Multiline = True
        Me._txtWheelWidth_3.Name = "_txtWheelWidth_3"
        Me._txtWheelWidth_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtWheelWidth_3.Size = New System.Drawing.Size(57, 19)
        Me._txtWheelWidth_3.TabIndex = 98
        Me._txtWheelWidth_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtWheelWidth_3, "Enter the distance between the wheels of a vehicle, along the span direction.")
        Me._txtWheelWidth_3.Visible = False
        '
        '_txtWheelWidth_2
        '
        Me._txtWheelWidth_2.AcceptsReturn = True
        Me._txtWheelWidth_2.BackColor = System.Drawing.Color.White
        Me._txtWheelWidth_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtWheelWidth_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtWheelWidth_2.Location = New System.Drawing.Point(320, 91)
        Me._txtWheelWidth_2.MaxLength = 0
        Me._txtWheelWidth_2.Multiline = True
        Me._txtWheelWidth_2.Name = "_txtWheelWidth_2"
        Me._txtWheelWidth_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtWheelWidth_2.Size = New System.Drawing.Size(57, 19)
        Me._txtWheelWidth_2.TabIndex = 97
        Me._txtWheelWidth_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtWheelWidth_2, "Enter the distance between the wheels of a vehicle, along the span direction.")
        Me._txtWheelWidth_2.Visible = False
        '
        '_txtWheelWidth_1
        '
        Me._txtWheelWidth_1.AcceptsReturn = True
        Me._txtWheelWidth_1.BackColor = System.Drawing.Color.White
        Me._txtWheelWidth_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtWheelWidth_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtWheelWidth_1.Location = New System.Drawing.Point(264, 91)
        Me._txtWheelWidth_1.MaxLength = 0
        Me._txtWheelWidth_1.Multiline = True
        Me._txtWheelWidth_1.Name = "_txtWheelWidth_1"
        Me._txtWheelWidth_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtWheelWidth_1.Size = New System.Drawing.Size(57, 19)
        Me._txtWheelWidth_1.TabIndex = 96
        Me._txtWheelWidth_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtWheelWidth_1, "Enter the distance between the wheels of a vehicle, along the span direction.")
        Me._txtWheelWidth_1.Visible = False
        '
        '_txtWheelLength_0
        '
        Me._txtWheelLength_0.AcceptsReturn = True
        Me._txtWheelLength_0.BackColor = System.Drawing.Color.White
        Me._txtWheelLength_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtWheelLength_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtWheelLength_0.Location = New System.Drawing.Point(208, 115)
        Me._txtWheelLength_0.MaxLength = 0
        Me._txtWheelLength_0.Multiline = True
        Me._txtWheelLength_0.Name = "_txtWheelLength_0"
        Me._txtWheelLength_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtWheelLength_0.Size = New System.Drawing.Size(57, 19)
        Me._txtWheelLength_0.TabIndex = 105
        Me._txtWheelLength_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtWheelLength_0, "Enter the distance between the wheels of a vehicle, perpendicular to the span dir" & "ection.")
        Me._txtWheelLength_0.Visible = False
        '
        '_txtWheelWidth_0
        '
        Me._txtWheelWidth_0.AcceptsReturn = True
        Me._txtWheelWidth_0.BackColor = System.Drawing.Color.White
        Me._txtWheelWidth_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtWheelWidth_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtWheelWidth_0.Location = New System.Drawing.Point(208, 91)
        Me._txtWheelWidth_0.MaxLength = 0
        Me._txtWheelWidth_0.Multiline = True
        Me._txtWheelWidth_0.Name = "_txtWheelWidth_0"
        Me._txtWheelWidth_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtWheelWidth_0.Size = New System.Drawing.Size(57, 19)
        Me._txtWheelWidth_0.TabIndex = 95
        Me._txtWheelWidth_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtWheelWidth_0, "Enter the distance between the wheels of a vehicle, along the span direction.")
        Me._txtWheelWidth_0.Visible = False
        '
        '_txtanalpos_9
        '
        Me._txtanalpos_9.AcceptsReturn = True
        Me._txtanalpos_9.BackColor = System.Drawing.Color.White
        Me._txtanalpos_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtanalpos_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtanalpos_9.Location = New System.Drawing.Point(712, 67)
        Me._txtanalpos_9.MaxLength = 0
        Me._txtanalpos_9.Multiline = True
        Me._txtanalpos_9.Name = "_txtanalpos_9"
        Me._txtanalpos_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtanalpos_9.Size = New System.Drawing.Size(57, 19)
        Me._txtanalpos_9.TabIndex = 94
        Me._txtanalpos_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtanalpos_9, "Enter the number of positions at which the moving load should be analysed.")
        Me._txtanalpos_9.Visible = False
        '
        '_txtanalpos_8
        '
        Me._txtanalpos_8.AcceptsReturn = True
        Me._txtanalpos_8.BackColor = System.Drawing.Color.White
        Me._txtanalpos_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtanalpos_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtanalpos_8.Location = New System.Drawing.Point(656, 67)
        Me._txtanalpos_8.MaxLength = 0
        Me._txtanalpos_8.Multiline = True
        Me._txtanalpos_8.Name = "_txtanalpos_8"
        Me._txtanalpos_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtanalpos_8.Size = New System.Drawing.Size(57, 19)
        Me._txtanalpos_8.TabIndex = 93
        Me._txtanalpos_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtanalpos_8, "Enter the number of positions at which the moving load should be analysed.")
        Me._txtanalpos_8.Visible = False
        '
        '_txtanalpos_7
        '
        Me._txtanalpos_7.AcceptsReturn = True
        Me._txtanalpos_7.BackColor = System.Drawing.Color.White
        Me._txtanalpos_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtanalpos_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtanalpos_7.Location = New System.Drawing.Point(600, 67)
        Me._txtanalpos_7.MaxLength = 0
        Me._txtanalpos_7.Multiline = True
        Me._txtanalpos_7.Name = "_txtanalpos_7"
        Me._txtanalpos_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtanalpos_7.Size = New System.Drawing.Size(57, 19)
        Me._txtanalpos_7.TabIndex = 92
        Me._txtanalpos_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtanalpos_7, "Enter the number of positions at which the moving load should be analysed.")
        Me._txtanalpos_7.Visible = False
        '
        '_txtanalpos_6
        '
        Me._txtanalpos_6.AcceptsReturn = True
        Me._txtanalpos_6.BackColor = System.Drawing.Color.White
        Me._txtanalpos_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtanalpos_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtanalpos_6.Location = New System.Drawing.Point(544, 67)
        Me._txtanalpos_6.MaxLength = 0
        Me._txtanalpos_6.Multiline = True
        Me._txtanalpos_6.Name = "_txtanalpos_6"
        Me._txtanalpos_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtanalpos_6.Size = New System.Drawing.Size(57, 19)
        Me._txtanalpos_6.TabIndex = 91
        Me._txtanalpos_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtanalpos_6, "Enter the number of positions at which the moving load should be analysed.")
        Me._txtanalpos_6.Visible = False
        '
        '_txtanalpos_5
        '
        Me._txtanalpos_5.AcceptsReturn = True
        Me._txtanalpos_5.BackColor = System.Drawing.Color.White
        Me._txtanalpos_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtanalpos_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtanalpos_5.Location = New System.Drawing.Point(488, 67)
        Me._txtanalpos_5.MaxLength = 0
        Me._txtanalpos_5.Multiline = True
        Me._txtanalpos_5.Name = "_txtanalpos_5"
        Me._txtanalpos_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtanalpos_5.Size = New System.Drawing.Size(57, 19)
        Me._txtanalpos_5.TabIndex = 90
        Me._txtanalpos_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtanalpos_5, "Enter the number of positions at which the moving load should be analysed.")
        Me._txtanalpos_5.Visible = False
        '
        '_txtanalpos_4
        '
        Me._txtanalpos_4.AcceptsReturn = True
        Me._txtanalpos_4.BackColor = System.Drawing.Color.White
        Me._txtanalpos_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtanalpos_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtanalpos_4.Location = New System.Drawing.Point(432, 67)
        Me._txtanalpos_4.MaxLength = 0
        Me._txtanalpos_4.Multiline = True
        Me._txtanalpos_4.Name = "_txtanalpos_4"
        Me._txtanalpos_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtanalpos_4.Size = New System.Drawing.Size(57, 19)
        Me._txtanalpos_4.TabIndex = 89
        Me._txtanalpos_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtanalpos_4, "Enter the number of positions at which the moving load should be analysed.")
        Me._txtanalpos_4.Visible = False
        '
        '_txtanalpos_3
        '
        Me._txtanalpos_3.AcceptsReturn = True
        Me._txtanalpos_3.BackColor = System.Drawing.Color.White
        Me._txtanalpos_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtanalpos_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtanalpos_3.Location = New System.Drawing.Point(376, 67)
        Me._txtanalpos_3.MaxLength = 0
        Me._txtanalpos_3.Multiline = True
        Me._txtanalpos_3.Name = "_txtanalpos_3"
        Me._txtanalpos_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtanalpos_3.Size = New System.Drawing.Size(57, 19)
        Me._txtanalpos_3.TabIndex = 88
        Me._txtanalpos_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtanalpos_3, "Enter the number of positions at which the moving load should be analysed.")
        Me._txtanalpos_3.Visible = False
        '
        '_txtanalpos_2
        '
        Me._txtanalpos_2.AcceptsReturn = True
        Me._txtanalpos_2.BackColor = System.Drawing.Color.White
        Me._txtanalpos_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtanalpos_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtanalpos_2.Location = New System.Drawing.Point(320, 67)
        Me._txtanalpos_2.MaxLength = 0
        Me._txtanalpos_2.Multiline = True
        Me._txtanalpos_2.Name = "_txtanalpos_2"
        Me._txtanalpos_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtanalpos_2.Size = New System.Drawing.Size(57, 19)
        Me._txtanalpos_2.TabIndex = 87
        Me._txtanalpos_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtanalpos_2, "Enter the number of positions at which the moving load should be analysed.")
        Me._txtanalpos_2.Visible = False
        '
        '_txtanalpos_1
        '
        Me._txtanalpos_1.AcceptsReturn = True
        Me._txtanalpos_1.BackColor = System.Drawing.Color.White
        Me._txtanalpos_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtanalpos_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtanalpos_1.Location = New System.Drawing.Point(264, 67)
        Me._txtanalpos_1.MaxLength = 0
        Me._txtanalpos_1.Multiline = True
        Me._txtanalpos_1.Name = "_txtanalpos_1"
        Me._txtanalpos_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtanalpos_1.Size = New System.Drawing.Size(57, 19)
        Me._txtanalpos_1.TabIndex = 86
        Me._txtanalpos_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtanalpos_1, "Enter the number of positions at which the moving load should be analysed.")
        Me._txtanalpos_1.Visible = False
        '
        '_txtanalpos_0
        '
        Me._txtanalpos_0.AcceptsReturn = True
        Me._txtanalpos_0.BackColor = System.Drawing.Color.White
        Me._txtanalpos_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtanalpos_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtanalpos_0.Location = New System.Drawing.Point(208, 67)
        Me._txtanalpos_0.MaxLength = 0
        Me._txtanalpos_0.Multiline = True
        Me._txtanalpos_0.Name = "_txtanalpos_0"
        Me._txtanalpos_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtanalpos_0.Size = New System.Drawing.Size(57, 19)
        Me._txtanalpos_0.TabIndex = 85
        Me._txtanalpos_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtanalpos_0, "Enter the number of positions at which the moving load should be analysed.")
        Me._txtanalpos_0.Visible = False
        '
        '_txtendpoint_9
        '
        Me._txtendpoint_9.AcceptsReturn = True
        Me._txtendpoint_9.BackColor = System.Drawing.Color.White
        Me._txtendpoint_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtendpoint_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtendpoint_9.Location = New System.Drawing.Point(712, 43)
        Me._txtendpoint_9.MaxLength = 0
        Me._txtendpoint_9.Multiline = True
        Me._txtendpoint_9.Name = "_txtendpoint_9"
        Me._txtendpoint_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtendpoint_9.Size = New System.Drawing.Size(57, 19)
        Me._txtendpoint_9.TabIndex = 84
        Me._txtendpoint_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtendpoint_9, "Enter the coordinate from the leftmost support where the moving load can begin to" & " act.")
        Me._txtendpoint_9.Visible = False
        '
        '_txtendpoint_8
        '
        Me._txtendpoint_8.AcceptsReturn = True
        Me._txtendpoint_8.BackColor = System.Drawing.Color.White
        Me._txtendpoint_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtendpoint_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtendpoint_8.Location = New System.Drawing.Point(656, 43)
        Me._txtendpoint_8.MaxLength = 0
        Me._txtendpoint_8.Multiline = True
        Me._txtendpoint_8.Name = "_txtendpoint_8"
        Me._txtendpoint_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtendpoint_8.Size = New System.Drawing.Size(57, 19)
        Me._txtendpoint_8.TabIndex = 83
        Me._txtendpoint_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtendpoint_8, "Enter the coordinate from the leftmost support where the moving load can begin to" & " act.")
        Me._txtendpoint_8.Visible = False
        '
        '_txtendpoint_7
        '
        Me._txtendpoint_7.AcceptsReturn = True
        Me._txtendpoint_7.BackColor = System.Drawing.Color.White
        Me._txtendpoint_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtendpoint_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtendpoint_7.Location = New System.Drawing.Point(600, 43)
        Me._txtendpoint_7.MaxLength = 0
        Me._txtendpoint_7.Multiline = True
        Me._txtendpoint_7.Name = "_txtendpoint_7"
        Me._txtendpoint_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtendpoint_7.Size = New System.Drawing.Size(57, 19)
        Me._txtendpoint_7.TabIndex = 82
        Me._txtendpoint_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtendpoint_7, "Enter the coordinate from the leftmost support where the moving load can begin to" & " act.")
        Me._txtendpoint_7.Visible = False
        '
        '_txtendpoint_6
        '
        Me._txtendpoint_6.AcceptsReturn = True
        Me._txtendpoint_6.BackColor = System.Drawing.Color.White
        Me._txtendpoint_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtendpoint_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtendpoint_6.Location = New System.Drawing.Point(544, 43)
        Me._txtendpoint_6.MaxLength = 0
        Me._txtendpoint_6.Multiline = True
        Me._txtendpoint_6.Name = "_txtendpoint_6"
        Me._txtendpoint_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtendpoint_6.Size = New System.Drawing.Size(57, 19)
        Me._txtendpoint_6.TabIndex = 81
        Me._txtendpoint_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtendpoint_6, "Enter the coordinate from the leftmost support where the moving load can begin to" & " act.")
        Me._txtendpoint_6.Visible = False
        '
        '_txtendpoint_5
        '
        Me._txtendpoint_5.AcceptsReturn = True
        Me._txtendpoint_5.BackColor = System.Drawing.Color.White
        Me._txtendpoint_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtendpoint_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtendpoint_5.Location = New System.Drawing.Point(488, 43)
        Me._txtendpoint_5.MaxLength = 0
        Me._txtendpoint_5.Multiline = True
        Me._txtendpoint_5.Name = "_txtendpoint_5"
        Me._txtendpoint_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtendpoint_5.Size = New System.Drawing.Size(57, 19)
        Me._txtendpoint_5.TabIndex = 80
        Me._txtendpoint_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtendpoint_5, "Enter the coordinate from the leftmost support where the moving load can begin to" & " act.")
        Me._txtendpoint_5.Visible = False
        '
        '_txtendpoint_4
        '
        Me._txtendpoint_4.AcceptsReturn = True
        Me._txtendpoint_4.BackColor = System.Drawing.Color.White
        Me._txtendpoint_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtendpoint_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtendpoint_4.Location = New System.Drawing.Point(432, 43)
        Me._txtendpoint_4.MaxLength = 0
        Me._txtendpoint_4.Multiline = True
        Me._txtendpoint_4.Name = "_txtendpoint_4"
        Me._txtendpoint_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtendpoint_4.Size = New System.Drawing.Size(57, 19)
        Me._txtendpoint_4.TabIndex = 79
        Me._txtendpoint_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtendpoint_4, "Enter the coordinate from the leftmost support where the moving load can begin to" & " act.")
        Me._txtendpoint_4.Visible = False
        '
        '_txtendpoint_3
        '
        Me._txtendpoint_3.AcceptsReturn = True
        Me._txtendpoint_3.BackColor = System.Drawing.Color.White
        Me._txtendpoint_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtendpoint_3.ForeColor = System.Drawing.SystemColors.WindowText
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub
End Class
